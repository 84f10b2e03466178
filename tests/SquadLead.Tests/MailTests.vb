Imports System.IO
Imports Xunit

''' <summary>Mail of a saved task and a reminder through the project's SMTP server (job 11).</summary>
Public Class MailTests

    ''' <summary>Debian's aiosmtpd on a free loopback port, storing what it receives in a maildir.</summary>
    Private Shared Function StartSmtpServer(ByVal maildir As String, ByRef port As Integer) As Process
        ' A listener bound to port 0 gets a free loopback port from the system; it is stopped
        ' right away so that the SMTP server can bind the same number.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' aiosmtpd's Mailbox handler writes each received message as a file into the maildir,
        ' where Mails later reads it.
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & maildir) With {.UseShellExecute = False})
        ' A ByRef parameter cannot be used inside a lambda in Visual Basic, so its value is copied
        ' to a local first.
        Dim p As Integer = port
        ' WaitFor polls until a TCP connection succeeds, so the process is returned only once the
        ' server accepts connections; a refused connection raises SocketException and counts as
        ' not ready yet.
        WaitFor(Function()
                    Try
                        Using c As New Net.Sockets.TcpClient("127.0.0.1", p)
                            Return True
                        End Using
                    Catch ex As Net.Sockets.SocketException
                        Return False
                    End Try
                End Function)
        Return server
    End Function

    ''' <summary>
    ''' Returns the text of every message delivered so far, or an empty array while the maildir's
    ''' "new" folder does not exist yet, that is, before the first mail arrives. File order comes
    ''' from Directory.GetFiles, so callers pick messages by content rather than by index.
    ''' </summary>
    Private Shared Function Mails(ByVal maildir As String) As String()
        Dim box As String = Path.Combine(maildir, "new")
        If Not Directory.Exists(box) Then Return {}
        Return Directory.GetFiles(box).Select(Function(f) File.ReadAllText(f)).ToArray
    End Function

    <Fact>
    Public Sub SavedTaskAndReminderAreMailed()
        UI.Run(Sub()
                   Db.Prepare()
                   ' A GUID-named maildir for each run keeps messages from earlier runs out of the
                   ' counts below.
                   Dim maildir As String = Path.Combine(Path.GetTempPath, "squadlead-mail-" & Guid.NewGuid.ToString)
                   Dim port As Integer
                   Dim server As Process = StartSmtpServer(maildir, port)
                   Try
                       ' The field holds host, SSL flag and port separated by commas (see
                       ' SmtpSettingOfTheChosenProject), so the program mails this local server on
                       ' its free port without SSL.
                       Db.Scalar("UPDATE FACTUALDATA.PROJECTS SET SMTP=@p0 WHERE PROJECTID='Apollo'", "127.0.0.1,N," & port)
                       Db.LoginAs("alice", "alice-pw", "Apollo")
                       newMain.NewTaskToolStripMenuItem.PerformClick()
                       Dim t As TaskEntry = newMain.MdiChildren.OfType(Of TaskEntry).Last
                       t.cboModules.SelectedItem = "Core"
                       t.txtSummary.Text = "Mail this task"
                       t.lstAvailableUsers.SelectedItem = "bob"
                       t.butAdd.PerformClick()
                       ' Two Yes answers are queued for the message boxes the save raises; the
                       ' handler below answers the MultiSelect dialog with carol, whose address
                       ' the mail must then carry.
                       Reply(DialogResult.Yes, DialogResult.Yes)
                       OnDialog(Sub(f)
                                    CType(f, MultiSelect).lstValues.SelectedItem = "carol"
                                    Click(f, "OK_Button")
                                End Sub)
                       t.butMakeentry.PerformClick()
                       ' Completion is awaited through the main window's mail status label rather
                       ' than the maildir.
                       WaitFor(Function() newMain.tlstpMailStatus.Text.StartsWith("Mail sent successfully"))
                       ' Single fails unless the save produced exactly one message.
                       Dim mail As String = Mails(maildir).Single
                       Assert.Contains("To: bob@example.com", mail)
                       Assert.Contains("carol@example.com", mail)
                       Assert.Contains("Mail this task", mail)
                       Assert.Contains("Subject: Task New/Modify [", mail)
                       ' The lead's reminder goes to the task's creator; Cancel adds nobody else.
                       Dim id As Integer = CInt(Db.Scalar("SELECT MAX(TASKID) FROM FACTUALDATA.TASKS"))
                       Db.LoginAs("bob", "bob-pw", "Apollo")
                       ' bob, the assignee, finds the task under module Core in the "asstome"
                       ' branch of the tree.
                       TaskTests.Tree.trvItems.SelectedNode = TaskTests.Node("Core", "asstome", id)
                       Reply(DialogResult.Yes)
                       OnDialog(Sub(f) Click(f, "Cancel_Button"))
                       TaskTests.TaskMenu(TaskTests.Tree.tlstpSendReminder)
                       ' The reminder is awaited by polling until a second file appears.
                       WaitFor(Function() Mails(maildir).Length = 2)
                       ' The reminder is told apart from the first mail by its sender.
                       Dim reminder As String = Mails(maildir).Single(Function(m) m.Contains("From: bob@example.com"))
                       Assert.Contains("To: alice@example.com", reminder)
                       ' The line feed right after the address shows that the Cc line holds bob
                       ' alone.
                       Assert.Contains("Cc: bob@example.com" & vbLf, reminder)
                       ' With the server gone, the status says the mail was not sent.
                       server.Kill()
                       ' Waiting for the exit makes sure the port is closed before the next
                       ' reminder tries it.
                       server.WaitForExit()
                       TaskTests.Tree.trvItems.SelectedNode = TaskTests.Node("Core", "asstome", id)
                       Reply(DialogResult.Yes)
                       OnDialog(Sub(f) Click(f, "Cancel_Button"))
                       TaskTests.TaskMenu(TaskTests.Tree.tlstpSendReminder)
                       WaitFor(Function() newMain.tlstpMailStatus.Text.StartsWith("Mail not sent"))
                       ' A reminder on a task deleted meanwhile fails, and the program reads on.
                       Db.Scalar("DELETE FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id)
                       ' A No answer is queued for the message box this reminder raises.
                       Reply(DialogResult.No)
                       TaskTests.TaskMenu(TaskTests.Tree.tlstpSendReminder)
                       newMain.RefreshTasks()
                       ' The refreshed tree still lists module Core, showing the failed reminder
                       ' left the main window working.
                       Assert.True(TaskTests.Tree.lsvModules.Items.ContainsKey("Core"))
                   Finally
                       ' The server may already have been killed above, so it is killed only while
                       ' still running; the SMTP field is reset to its usual value for later
                       ' tests.
                       If Not server.HasExited Then server.Kill()
                       Db.Scalar("UPDATE FACTUALDATA.PROJECTS SET SMTP='127.0.0.1,N,25' WHERE PROJECTID='Apollo'")
                   End Try
               End Sub)
    End Sub

    ''' <summary>The project's SMTP field: three fields, else plain SMTP on 25; any case of Y is SSL.</summary>
    <Fact>
    Public Sub SmtpSettingOfTheChosenProject()
        UI.Run(Sub()
                   Db.Prepare()
                   Try
                       ' Each row gives the stored field, then the expected host, SSL flag and
                       ' port. A lowercase "y" still means SSL, a field with only two parts falls
                       ' back to no SSL on 25 despite its Y, and a third part sets the port.
                       For Each c As String() In {({"mail.example.com,y,465", "mail.example.com", "True", "465"}),
                                                  ({"mail.example.com,Y", "mail.example.com", "False", "25"}),
                                                  ({"relay.example.com,N,2525", "relay.example.com", "False", "2525"})}
                           Db.Scalar("UPDATE FACTUALDATA.PROJECTS SET SMTP=@p0 WHERE PROJECTID='Apollo'", c(0))
                           ' Logging in reads the chosen project's field into the globals SMTP,
                           ' ISSSL and SMTPPORT.
                           Db.LoginAs("alice", "alice-pw", "Apollo")
                           ' Joining the three values into one string makes a failing row show all
                           ' of them at once.
                           Assert.Equal(c(1) & "|" & c(2) & "|" & c(3), SMTP & "|" & ISSSL & "|" & SMTPPORT)
                       Next
                   Finally
                       Db.Scalar("UPDATE FACTUALDATA.PROJECTS SET SMTP='127.0.0.1,N,25' WHERE PROJECTID='Apollo'")
                   End Try
               End Sub)
    End Sub

End Class
