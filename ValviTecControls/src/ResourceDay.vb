' Draws one resource's occupancy for one date as a vertical gradient bar with a percentage label,
' and reports clicks on it. The value set in PercentageOccupied decides the look. At 100 or more
' the whole cell is red, below that a green bar fills a proportional share of the height from the
' top, and at zero or less nothing is drawn. Click and double-click raise events carrying Resource
' and InnerDate. A double-click on a cell whose percentage is not 0 also opens a ShowTasks dialog
' listing the Tasks entries.
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic

Friend Class ResourceDay
    Private _dayMode As common.ViewMode
    Private _pctocc As Integer
    ''' <summary>
    ''' Set only by the PercentageOccupied setter; when true, Paint fills the entire cell red
    ''' instead of drawing a proportional bar.
    ''' </summary>
    Private BoundaryCrossed As Boolean
    Public Event ResourceDayClick(ByVal resname As String, ByVal dtClicked As DateTime)
    Public Event ResourceDayDblClick(ByVal resname As String, ByVal dtClicked As DateTime)
    Public Structure TaskInfo
        Public LTID As Integer
        Public SUMMARY As String
        Public Hours As Single
        Public STATUS As String
        Public MODLE As String
    End Structure

    Public InnerDate As DateTime
    Public Resource As String
    ''' <summary>
    ''' Tasks returns this same list, so entries added through the property are what the
    ''' double-click dialog shows; changing it does not repaint.
    ''' </summary>
    Private _tasks As New List(Of TaskInfo)
    Public Property DayMode() As common.ViewMode
        Get
            Return _dayMode
        End Get
        Set(ByVal value As common.ViewMode)
            _dayMode = value
        End Set
    End Property
    Public ReadOnly Property Tasks() As List(Of TaskInfo)
        Get
            Return _tasks
        End Get
    End Property
    Public Property PercentageOccupied() As Integer
        Get
            Return _pctocc
        End Get
        Set(ByVal value As Integer)
            _pctocc = value
            If _pctocc >= 100 Then
                BoundaryCrossed = True
            Else
                BoundaryCrossed = False
            End If
            ' Repaints so a new value shows at once; for example 120 sets BoundaryCrossed and the
            ' next paint fills the whole cell red.
            Invalidate()
        End Set
    End Property
    Private Sub ResourceDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        RaiseEvent ResourceDayClick(Resource, InnerDate)
    End Sub
    Private Sub ResourceDay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Zero or negative values leave the default background with no bar and no label.
        If _pctocc <= 0 Then exit sub
        dim gradBrush As LinearGradientBrush
        Dim F As New Font("Verdana", 6, FontStyle.Bold, GraphicsUnit.Point)
        if boundarycrossed then
            gradBrush = New LinearGradientBrush(Me.ClientRectangle, _
            Color.Red, _
            Color.Pink, _
            LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(gradBrush, Me.ClientRectangle)
            ' The label sits at the left edge, halfway down the cell, in both branches.
            e.Graphics.DrawString(_pctocc & "%", F, Brushes.Black, 0, (Me.ClientRectangle.Height) / 2)
        else
            Dim rect As Rectangle = Me.ClientRectangle
            ' Bar height scales with the control, e.g. 50 percent of a 230-pixel cell gives 115
            ' pixels, and is at least one pixel.
            rect.Height = Math.Max(1, _pctocc / 100 * Me.Height)
            gradBrush = New LinearGradientBrush(rect, _
                Color.Green, _
                Color.White, _
                LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(gradBrush, rect)
            e.Graphics.DrawString(_pctocc & "%", F, Brushes.Black, 0, (Me.ClientRectangle.Height) / 2)
        End If
        gradBrush.Dispose()
        F.Dispose()
    End Sub

    Private Sub ResourceDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub ResourceDay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Paint reads Height each time to size the bar, so a resize must repaint.
        Invalidate()
    End Sub

    Private Sub ResourceDay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' The event fires even for an empty cell; the dialog is skipped only when the percentage
        ' is exactly 0.
        RaiseEvent ResourceDayDblClick(Resource, InnerDate)
        If _pctocc = 0 Then
            Exit Sub
        End If
        Dim frm As New ShowTasks

        ' Rows go into a new, empty ListView, so Items(i) is the row just added; the columns are
        ' LTID, MODLE, SUMMARY, Hours and STATUS.
        For i = 0 To _tasks.Count - 1
            With frm.ListView1
                .Items.Add(_tasks(i).LTID)
                .Items(i).SubItems.Add(_tasks(i).MODLE)
                .Items(i).SubItems.Add(_tasks(i).SUMMARY)
                .Items(i).SubItems.Add(_tasks(i).Hours)
                .Items(i).SubItems.Add(_tasks(i).STATUS)
            End With

        Next
        ' ShowDialog blocks until the dialog closes, and the form is then disposed here.
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
