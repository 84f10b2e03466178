Imports ValviTec.Libraries
Partial Friend Class Login
    ''' <summary>
    ''' Shows or hides the database setup and cleanup buttons together, so both are available only
    ''' while this box is ticked.
    ''' </summary>
    Private Sub chkIsPGSQLAdmin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsPGSQLAdmin.CheckedChanged
        If chkIsPGSQLAdmin.Checked = True Then
            btnSetupdb.Visible = True
            butCleanup.Visible = True
        Else
            btnSetupdb.Visible = False
            butCleanup.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Expands the form to 270 pixels or collapses it to 162. Image index 1 marks the expanded
    ''' state and index 0 the collapsed one.
    ''' </summary>
    Private Sub chkExpand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpand.CheckedChanged
        If chkExpand.Checked = True Then
            Me.Height = 270
            chkExpand.ImageIndex = 1
        Else
            Me.Height = 162
            chkExpand.ImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Logs in one of two ways. The name "sladmin" connects directly with the typed password. Any
    ''' other name connects first, then reads its USERS row and compares the decrypted stored
    ''' password with the typed one. On success it fills the user globals, saves or clears the
    ''' remembered login, shows newMain and closes this form. On failure the form stays open.
    ''' </summary>
    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Dim ENC As Encryptor
        ENC = New Encryptor
        Dim pwString As String
        ' Recorded before any check, so it holds the typed name even when the login then fails.
        WHOLOGGEDIN = txtUser.Text.Trim
        Try
            SERVER = txtConfiguredb.Text
            If txtUser.Text.Trim = "sladmin" Then
                If GetSLConnectPWAndConnect(True, txtPassword.Text.Trim) Then
                    UserIs = UserType.SuperAdmin
                    newMain.Show()
                    ResetforReconnect()
                    If chkRemeberPW.Checked Then
                        SaveuserPW()
                    Else
                        SaveuserPW(True)
                    End If
                    Me.Close()
                    Exit Sub
                End If
            Else
                'Me is a normal user
                If GetSLConnectPWAndConnect(False, "") Then
                    ' The column order matters: items 1 to 5 below are read by position as
                    ' UPASSWORD, ROLE, ENABLED, ENABLEMAIL and EMAIL.
                    CMD.CommandText = "SELECT USERID,UPASSWORD,ROLE,ENABLED,ENABLEMAIL,EMAIL FROM FACTUALDATA.USERS WHERE USERID=@USERID"
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("@USERID", txtUser.Text.Trim)
                    CMD.Connection = CON
                    RDR = CMD.ExecuteReader()
                    ' Clears the parameters right after execution, so the next use of the shared
                    ' CMD starts without @USERID.
                    CMD.Parameters.Clear()
                    If RDR.Read Then
                        ' Uses the same UserKey with which SaveuserPW encrypts and Login_Load
                        ' decrypts.
                        pwString = ENC.DecryptTripleDES(RDR.Item(1), UserKey)
                        If pwString = txtPassword.Text Then
                            ROLE = RDR.Item(2)
                            ' Only "N" or "n" disables the user. Any other value, including an
                            ' empty one, counts as enabled.
                            ENABLEDUSER = RDR.Item(3).ToString.ToUpper <> "N"
                            ' A disabled user gets an error, the reader and connection are closed,
                            ' and the form stays open.
                            If ENABLEDUSER = False Then RaiseError(EvtCode.User_Not_Enabled_in_Project) : RDR.Close() : CON.Close() : Exit Sub
                            ENABLEMAIL = RDR.Item(4).ToString.ToUpper <> "N"
                            MYEMAIL = RDR.Item(5)
                            ' With the box unticked, SaveuserPW(True) wipes the stored user and
                            ' password but still keeps the server location.
                            If chkRemeberPW.Checked Then
                                SaveuserPW()
                            Else
                                SaveuserPW(True)
                            End If
                            newMain.Show()
                            ResetforReconnect()
                            Me.Close()
                            RDR.Close()
                            RDR.Dispose()

                            Exit Sub
                        Else
                            RaiseError(EvtCode.User_Password_is_Wrong)
                            RDR.Close()
                            RDR.Dispose()

                            CON.Close()
                        End If
                    Else
                        RaiseError(EvtCode.No_Such_User_Exists)
                        RDR.Close()
                        RDR.Dispose()

                        CON.Close()
                    End If
                End If
            End If
            ' Reached only when a login attempt did not succeed, because every successful path
            ' exits earlier.
            RDR.Close()
            RDR.Dispose()

            CON.Close()
        Catch ex As Exception
            ' Any exception leaves the form open and closes the shared connection.
            DE(ex)

            CON.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form's login fields into My.Settings. The password is stored TripleDES-encrypted
    ''' with UserKey. In clear mode the user, password and Remember flag are emptied while DBLOC is
    ''' kept.
    ''' </summary>
    Private Sub SaveuserPW(Optional ByVal clear As Boolean = False)
        Dim ENC As Encryptor
        ENC = New Encryptor
        Try
            If Not clear Then
                With My.Settings
                    .DBLOC = txtConfiguredb.Text
                    .Password = ENC.EncryptTripleDES(txtPassword.Text, UserKey)
                    .User = txtUser.Text
                    .Remember = chkRemeberPW.Checked
                End With
            Else
                With My.Settings
                    .DBLOC = txtConfiguredb.Text
                    .Password = ""
                    .User = ""
                    .Remember = False
                End With
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Sends Enter and Escape through the same handlers as the OK and Cancel buttons, so the
    ''' keyboard and the buttons behave the same.
    ''' </summary>
    Private Sub Login_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            butOk_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            butCancel_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Runs LoadTheFeatures first. Only when Remember was saved as true does it refill the user,
    ''' the decrypted password and the server location. Any error is shown in a message box.
    ''' </summary>
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim ENC As Encryptor
            ENC = New Encryptor
            LoadTheFeatures()
            chkRemeberPW.Checked = My.Settings.Remember
            If chkRemeberPW.Checked = True Then
                With My.Settings
                    txtUser.Text = .User
                    txtPassword.Text = ENC.DecryptTripleDES(.Password, UserKey)
                    txtConfiguredb.Text = .DBLOC
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSetupdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetupdb.Click
        Dim cmds() As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim t As String = ""
        Try
            ' Splitting on ";" drops the separators, so each piece gets its semicolon back before
            ' it runs.
            cmds = txtCreate.TextAsIs.Split(";")
            ' Setup starts on the template1 database, using the credentials typed on the form.
            CON.ConnectionString = "SERVER=" & txtConfiguredb.Text & ";Port=5432;User Id=" & txtUser.Text & ";Password=" & txtPassword.Text & ";Database=template1;"
            CON.Open()
            pgbStatus.Visible = True
            j = cmds.GetUpperBound(0)

            For i = 0 To cmds.GetUpperBound(0)
                CMD.CommandText = cmds(i) & ";"

                ' This switch is one way: from the first marked statement on, that statement and
                ' all later ones run as sladmin on the squadlead database.
                If CMD.CommandText.Contains("--Run as sladmin") Then
                    CON.Close()
                    CON.ConnectionString = "SERVER=" & txtConfiguredb.Text & ";Port=5432;User Id=sladmin;Password=SLADMIN_PASSWORD;Database=squadlead;"
                    CON.Open()
                End If

                ' Keeps the current statement so the error message can show which one failed.
                t = CMD.CommandText
                CMD.Connection = CON

                CMD.ExecuteNonQuery()
                ' The value is a percentage of the last index. With five pieces, j is 4, so i = 2
                ' gives Int(200 / 4) = 50.
                pgbStatus.Value() = Int((i * 100) / j)
            Next
            CON.Close()
            MsgBox("Completed successfully", MsgBoxStyle.Exclamation)
            pgbStatus.Visible = False
            ' Greys out cleanup once setup has completed.
            butCleanup.Enabled = False
        Catch ex As Exception
            DE(ex)
            ' The connection is closed only if it is still open, because the failure may have
            ' happened before it opened or after it closed.
            MsgBox("Errored on " & t)
            pgbStatus.Visible = False
            If CON.State = ConnectionState.Open Then
                CON.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the cleanup script piece by piece, the same way as setup. There is no switch to
    ''' sladmin: every statement runs on template1 with the typed credentials.
    ''' </summary>
    Private Sub butCleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCleanup.Click
        Dim cmds() As String
        Dim i As Integer = 0
        Dim j As Integer = 0
        Try
            cmds = txtCleanup.TextAsIs.Split(";")
            ' Pooled connections of an earlier setup would point at the dropped database when setup
            ' runs again in this session.
            Npgsql.NpgsqlConnection.ClearAllPools()
            CON.ConnectionString = "SERVER=" & txtConfiguredb.Text & ";Port=5432;User Id=" & txtUser.Text & ";Password=" & txtPassword.Text & ";Database=template1;"
            CON.Open()
            pgbStatus.Visible = True
            j = cmds.GetUpperBound(0)

            For i = 0 To cmds.GetUpperBound(0)
                CMD.CommandText = cmds(i) & ";"
                CMD.Connection = CON
                CMD.ExecuteNonQuery()
                ' Uses the same percentage formula as setup: piece i of a script whose last index
                ' is j.
                pgbStatus.Value() = Int((i * 100) / j)
            Next
            CON.Close()
            MsgBox("Cleaned up successfully", MsgBoxStyle.Exclamation)
            pgbStatus.Visible = False
        Catch ex As Exception
            DE(ex)
            pgbStatus.Visible = False
            If CON.State = ConnectionState.Open Then
                CON.Close()
            End If
        End Try
    End Sub
End Class
