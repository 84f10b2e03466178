''' <summary>
''' Modal task list that ResourceDay fills on double-click; Escape, when the form receives KeyDown,
''' closes and disposes it.
''' </summary>
Friend Class ShowTasks

    Private Sub ShowTasks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
