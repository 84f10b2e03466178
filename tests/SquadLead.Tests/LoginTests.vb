Imports ValviTec.Libraries
Imports Xunit

''' <summary>Database setup, logins and their refusals, and the password resets (jobs 2 to 4).</summary>
Public Class LoginTests

    <Fact>
    Public Sub SetupCleanupAndSetupAgain()
        UI.Run(Sub()
                   ' Clean up refused by the server is reported.
                   Dim frm As Login = Db.LogOut()
                   frm.chkExpand.Checked = True
                   frm.chkIsPGSQLAdmin.Checked = True
                   frm.txtUser.Text = Db.AdminUser
                   ' The wrong password makes the server refuse the connection, and its error
                   ' appears in the message.
                   frm.txtPassword.Text = "not the password"
                   frm.butCleanup.PerformClick()
                   Assert.Contains("password authentication failed", Messages.Last)
                   frm.Close()
                   Db.SetupDatabase()
                   Messages.Clear()
                   ' The second setup first cleans up the first one, and it reports exactly these
                   ' two messages.
                   Db.SetupDatabase()
                   ' The setups wiped Prepare's users, so the next Prepare must build them again.
                   Db.Prepared = False
                   Assert.Equal({"Cleaned up successfully", "Completed successfully"}, Messages.ToArray)
                   ' A fresh setup creates 26 tables in the factualdata schema.
                   Assert.Equal(26L, Db.Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema='factualdata'"))
                   ' Setup leaves the data-access password empty until SetPassword stores one.
                   Assert.Equal("", Db.Scalar("SELECT ""password"" FROM REFERENCE.CONNECTION WHERE CONNECTID='sluser'"))
                   ' A setup that stops half way, here on CREATE DATABASE while another session holds
                   ' template1, leaves roles and casts behind that Clean up removes.
                   Using held As Npgsql.NpgsqlConnection = Db.AdminConnection()
                       held.Open()
                       Db.SetupDatabase()
                   End Using
                   ' The error names the CREATE DATABASE step, and no database is left behind.
                   Assert.Contains(Messages, Function(m) m.StartsWith("Errored on") AndAlso m.Contains("CREATE DATABASE"))
                   Assert.False(Db.DatabaseExists())
                   Messages.Clear()
                   Db.SetupDatabase()
                   ' The next setup cleans up what the failed one left and completes.
                   Assert.Equal({"Cleaned up successfully", "Completed successfully"}, Messages.ToArray)
               End Sub)
    End Sub

    <Fact>
    Public Sub SladminLogsInToAdminWork()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("sladmin", Db.SladminPassword)
                   ' sladmin logs in as SuperAdmin with no project, so the label reads "Admin
                   ' work" and task work is disabled.
                   Assert.Equal(UserType.SuperAdmin, UserIs)
                   Assert.Equal("Admin work", newMain.lblProjSelected.Text)
                   Assert.True(newMain.ProjectsAndUsersToolStripMenuItem.Enabled)
                   Assert.False(newMain.NewTaskToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SluserResetIsWhatAUserLoginConnectsWith()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("sladmin", Db.SladminPassword)
                   Db.SetPassword("SLUSER", "second-pw")
                   Dim stored As String = CStr(Db.Scalar("SELECT ""password"" FROM REFERENCE.CONNECTION WHERE CONNECTID='sluser'"))
                   ' The data-access password is stored encrypted with SLKey, not in plain text.
                   Assert.Equal("second-pw", New Encryptor().DecryptTripleDES(stored, SLKey))
                   ' bob's login still connects after the change, so a user login reads the newly
                   ' stored password.
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Assert.Equal(UserType.ProjectLead, UserIs)
                   Assert.Equal("Apollo", newMain.lblProjSelected.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PasswordMismatchIsRefused()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   Dim frm As New ChangePassword
                   frm.Show()
                   frm.txtNewpwd.Text = "one"
                   frm.txtConfirmpwd.Text = "two"
                   ' The OK answers the mismatch message.
                   Reply(DialogResult.OK)
                   frm.butOk.PerformClick()
                   Assert.Equal("Passwords mismatch, try again", Messages.Last)
                   frm.txtConfirmpwd.Text = "one"
                   ' SetPassword picks an account only when the admin list is visible, so carol
                   ' changes her own password here.
                   Db.SetPassword("", "carol-new")
                   Db.LoginAs("carol", "carol-new", "Apollo")
                   Assert.Equal(UserType.ProjectUser, UserIs)
                   ' Resets carol's password so that other tests can log her in with "carol-pw".
                   Db.SetPassword("", "carol-pw")
               End Sub)
    End Sub

    ''' <summary>Each refusal of Login's OK, and that an enabled user logs in after them.</summary>
    <Fact>
    Public Sub LoginRefusals()
        UI.Run(Sub()
                   Db.Prepare()
                   ' Each call opens a fresh login window, clears messages, answers the refusal
                   ' with OK, and returns the first message or Nothing.
                   Dim refused = Function(user As String, password As String) As String
                                     Dim frm As Login = Db.LogOut()
                                     Messages.Clear()
                                     Reply(DialogResult.OK)
                                     Db.LoginAs(user, password, frm:=frm)
                                     frm.Close()
                                     Return Messages.FirstOrDefault
                                 End Function
                   Assert.Equal("User Password is Wrong", refused("bob", "nope"))
                   Assert.Equal("No Such User Exists", refused("nobody", "x"))
                   Db.Scalar("UPDATE FACTUALDATA.USERS SET ENABLED='N' WHERE USERID='dave'")
                   Assert.Equal("User Not Enabled in Project", refused("dave", "dave-pw"))
                   Db.Scalar("UPDATE FACTUALDATA.USERS SET ENABLED='Y' WHERE USERID='dave'")
                   ' The stored value is kept so that the row can be restored after the two
                   ' refusals below.
                   Dim stored As Object = Db.Scalar("SELECT ""password"" FROM REFERENCE.CONNECTION WHERE CONNECTID='sluser'")
                   ' A value that the encryptor did not produce cannot be decrypted, and the login
                   ' reports it as corrupt.
                   Db.Scalar("UPDATE REFERENCE.CONNECTION SET ""password""='not-made-by-the-encryptor'")
                   Assert.Equal("Data Access User Password Corrupt", refused("bob", "bob-pw"))
                   Db.Scalar("DELETE FROM REFERENCE.CONNECTION")
                   Assert.Equal("No Entry For Data Access User", refused("bob", "bob-pw"))
                   ' The original row goes back as parameter p0, so later logins connect again.
                   Db.Scalar("INSERT INTO REFERENCE.CONNECTION VALUES('sluser', @p0)", stored)
                   Messages.Clear()
                   Db.LoginAs("dave", "dave-pw", "Apollo")
                   ' dave is PUSR in Apollo, which the program treats as a privileged user.
                   Assert.Equal(UserType.PrivilegedUser, UserIs)
               End Sub)
    End Sub

    <Fact>
    Public Sub RememberPasswordFillsTheNextLogin()
        UI.Run(Sub()
                   Db.Prepare()
                   Reply(DialogResult.Cancel)
                   Db.LoginAs("carol", "carol-pw", remember:=True)
                   With Global.SquadLead.My.MySettings.Default
                       Assert.True(.Remember)
                       Assert.Equal("carol", .User)
                       ' The remembered password is not kept as plain text.
                       Assert.NotEqual("carol-pw", .Password)
                   End With
                   ' With no user given, the window keeps the user and password that it filled in
                   ' from the settings.
                   Dim nextLogin As Login = Db.LoginAs(Nothing, Nothing, "Apollo")
                   Assert.Equal("carol", nextLogin.txtUser.Text)
                   Assert.Equal("Apollo", newMain.lblProjSelected.Text)
                   ' LoginAs leaves Remember unchecked by default, so this login turns the setting
                   ' off.
                   Assert.False(Global.SquadLead.My.MySettings.Default.Remember)
               End Sub)
    End Sub

End Class
