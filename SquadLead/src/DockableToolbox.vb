''' <summary>
''' A side panel with a title bar over one inner control. The title bar's button collapses the
''' panel to a narrow strip (Minimized) and expands it back to its width (Maximized).
''' </summary>
Friend Class DockableToolbox

    Public Event Maximized()
    Public Event Minimized()
    Private _inner As Control
    Private ExpandedWidth As Integer

    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The control shown under the title bar; setting it moves it into the panel.
    ''' </summary>
    Public Property InnerControl() As Control
        Get
            Return _inner
        End Get
        Set(ByVal value As Control)
            If _inner IsNot Nothing Then pnlInner.Controls.Remove(_inner)
            _inner = value
            If _inner IsNot Nothing Then pnlInner.Controls.Add(_inner)
        End Set
    End Property

    Private Sub chkCollapse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCollapse.CheckedChanged
        pnlInner.Visible = Not chkCollapse.Checked
        lblTitle.Visible = Not chkCollapse.Checked
        DockableToolbox_DockChanged(sender, e)
        If chkCollapse.Checked Then
            ExpandedWidth = Width
            Width = chkCollapse.Width
            RaiseEvent Minimized()
        Else
            Width = ExpandedWidth
            RaiseEvent Maximized()
        End If
    End Sub

    ''' <summary>
    ''' The arrow points the way the panel moves: towards its edge to collapse, away to expand.
    ''' </summary>
    Private Sub DockableToolbox_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DockChanged
        chkCollapse.Text = If(Dock = DockStyle.Right Xor chkCollapse.Checked, ">", "<")
    End Sub

End Class
