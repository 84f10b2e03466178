''' <summary>
''' Stores the typed SMTP password in the shared SMTPPW value and closes the dialog with an OK
''' result, whether the button is clicked or Enter is pressed.
''' </summary>
Friend Class SMTPPassword

    Private Sub txtSMTPpwd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMTPpwd.TextChanged

    End Sub

    Private Sub btnSMTPpwdclick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMTPpwdclick.Click
        ' The text is stored exactly as typed, including when it is blank.
        SMTPPW = Me.txtSMTPpwd.Text
        If Me.txtSMTPpwd.Text.Trim <> "" Then
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SMTPPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the button handler, so both ways of confirming behave
            ' identically.
            btnSMTPpwdclick_Click(sender, e)
        End If
    End Sub

    Private Sub SMTPPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
