''' <summary>
''' Changes a database password from a dialog whose admin picker is shown only to the superadmin. On
''' OK, it checks that the superadmin has picked a target and that both password boxes match. A
''' superadmin then runs ALTER USER with the plain password for the picked account, while any other
''' user has their USERS row set to the password encrypted under UserKey. Both statements go through
''' the shared ComFun command and connection. When the superadmin picks SLUSER, the stored
''' connection password is also rewritten, encrypted under SLKey.
''' </summary>
Friend Class ChangePassword
    Private Sub ResetPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case ComFun.UserIs
            Case ComFun.UserType.SUPERADMIN
                Me.cboAdmins.Visible() = True
            Case Else
                Me.cboAdmins.Visible() = False
        End Select
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Try
            ' And evaluates both sides, and the message appears only for a superadmin with nothing
            ' selected.
            If ComFun.UserIs = ComFun.UserType.SUPERADMIN And Me.cboAdmins.SelectedItem Is Nothing Then
                MsgBox("Select the user to be changed for", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Me.txtConfirmpwd.Text <> Me.txtNewpwd.Text Then
                MsgBox("Passwords mismatch, try again", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim sqlstr As String = ""
            Dim encryptor As New ValviTec.Libraries.Encryptor
            If ComFun.UserIs = ComFun.UserType.SUPERADMIN Then
                sqlstr = "ALTER USER " & Me.cboAdmins.Text.ToLower & " password '{0}'"
                ' Single quotes are doubled so the password stays inside the SQL string literal.
                sqlstr = String.Format(sqlstr, Replace(Me.txtConfirmpwd.Text, "'", "''"))
            Else
                sqlstr = "UPDATE FACTUALDATA.USERS SET UPASSWORD='{0}' WHERE USERID='{1}'"
                sqlstr = String.Format(sqlstr, Replace(encryptor.EncryptTripleDES(Me.txtConfirmpwd.Text, ComFun.UserKey), "'", "''"), Replace(ComFun.WHOLOGGEDIN, "'", "''"))
            End If
            ComFun.S(ComFun.StatusMessage.Resetting_password)
            ComFun.CMD.CommandText = sqlstr
            ComFun.CMD.Connection = ComFun.CON

            ComFun.CMD.ExecuteNonQuery()

            ' This test matches the combo text exactly, while the statements use its lower-cased
            ' form.
            If ComFun.UserIs = ComFun.UserType.SUPERADMIN And Me.cboAdmins.Text = "SLUSER" Then ' so superadmin is reseting the user password

                sqlstr = "UPDATE REFERENCE.CONNECTION SET ""password""='{0}' WHERE CONNECTID='{1}'"
                ' The connection row is keyed by the lower-cased name, so SLUSER becomes sluser.
                sqlstr = String.Format(sqlstr, Replace(encryptor.EncryptTripleDES(Me.txtConfirmpwd.Text, ComFun.SLKey), "'", "''"), Me.cboAdmins.Text.ToLower)
                ComFun.CMD.CommandText = sqlstr
                ComFun.CMD.Connection = ComFun.CON
                ComFun.CMD.ExecuteNonQuery()
            End If
            MsgBox("Successfully changed", MsgBoxStyle.Exclamation)
            ComFun.S(ComFun.StatusMessage.Ready_sir)
            Me.Close()
        Catch ex As Exception
            ComFun.DE(ex)
        End Try
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub
End Class
