' Stand-in for the third-party Silver.UI toolbox control, which no package registry serves. It
' holds what SquadLead calls: the properties its designer sets, AddTab and the default indexer.
' Each tab is a header label stacked at the top; the selected tab's Control fills the rest.

Public Class ToolBoxTab
    Friend ReadOnly Header As New Label
    Private _control As Control
    Private ReadOnly Owner As ToolBox

    Friend Sub New(ByVal box As ToolBox, ByVal caption As String)
        Owner = box
        Header.Text = caption
        Header.Dock = DockStyle.Top
        Header.BorderStyle = BorderStyle.FixedSingle
        Header.TextAlign = ContentAlignment.MiddleLeft
    End Sub

    ''' <summary>
    ''' The control shown under the tab's header while the tab is selected.
    ''' </summary>
    Public Property Control() As Control
        Get
            Return _control
        End Get
        Set(ByVal value As Control)
            If _control IsNot Nothing Then Owner.Controls.Remove(_control)
            _control = value
            Owner.ShowSelected()
        End Set
    End Property
End Class

Public Class ToolBox
    Inherits UserControl

    Private ReadOnly Tabs As New List(Of ToolBoxTab)
    Private _selected As Integer = -1

    Public Property AllowSwappingByDragDrop As Boolean
    Public Property InitialScrollDelay As Integer
    Public Property ItemBackgroundColor As Color
    Public Property ItemBorderColor As Color
    Public Property ItemHeight As Integer
    Public Property ItemHoverColor As Color
    Public Property ItemHoverTextColor As Color
    Public Property ItemNormalColor As Color
    Public Property ItemNormalTextColor As Color
    Public Property ItemSelectedColor As Color
    Public Property ItemSelectedTextColor As Color
    Public Property ItemSpacing As Integer
    Public Property LargeItemSize As Size
    Public Property LayoutDelay As Integer
    Public Property ScrollDelay As Integer
    Public Property SelectAllTextWhileRenaming As Boolean
    Public Property ShowOnlyOneItemPerRow As Boolean
    Public Property SmallImageList As ImageList
    Public Property SmallItemSize As Size
    Public Property TabHeight As Integer = 18
    Public Property TabHoverTextColor As Color
    Public Property TabNormalTextColor As Color
    Public Property TabSelectedTextColor As Color
    Public Property TabSpacing As Integer
    Public Property UseItemColorInRename As Boolean

    Public Property SelectedTabIndex() As Integer
        Get
            Return _selected
        End Get
        Set(ByVal value As Integer)
            _selected = value
            ShowSelected()
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As ToolBoxTab
        Get
            Return Tabs(index)
        End Get
    End Property

    ''' <summary>
    ''' Adds a tab with its header image from SmallImageList; the first tab added is selected.
    ''' </summary>
    Public Function AddTab(ByVal caption As String, ByVal imageIndex As Integer) As ToolBoxTab
        Dim tab As New ToolBoxTab(Me, caption)
        tab.Header.Height = TabHeight
        tab.Header.ImageList = SmallImageList
        tab.Header.ImageIndex = imageIndex
        tab.Header.ImageAlign = ContentAlignment.MiddleRight
        AddHandler tab.Header.Click, Sub() SelectedTabIndex = Tabs.IndexOf(tab)
        Tabs.Add(tab)
        If _selected < 0 Then _selected = 0
        ShowSelected()
        Return tab
    End Function

    ''' <summary>
    ''' Headers up to the selected one sit on top, the rest at the bottom, and the selected tab's
    ''' control fills the space between.
    ''' </summary>
    Friend Sub ShowSelected()
        SuspendLayout()
        Controls.Clear()
        For i As Integer = 0 To Tabs.Count - 1
            Tabs(i).Header.Dock = If(i <= _selected, DockStyle.Top, DockStyle.Bottom)
        Next
        If _selected >= 0 AndAlso _selected < Tabs.Count AndAlso Tabs(_selected).Control IsNot Nothing Then
            Tabs(_selected).Control.Dock = DockStyle.Fill
            Controls.Add(Tabs(_selected).Control)
        End If
        ' Docking lays out the last added control first, so headers are added in reverse.
        For i As Integer = Tabs.Count - 1 To 0 Step -1
            Controls.Add(Tabs(i).Header)
        Next
        ResumeLayout()
    End Sub
End Class
