Imports Npgsql

''' <summary>
''' The database the tests share: made once per run through Login's own setup (after its cleanup),
''' with the data-access password, users and projects entered through the SuperAdmin's windows; and
''' logins as the program's users.
''' </summary>
Friend Module Db
    Friend ReadOnly AdminUser As String = If(Environment.GetEnvironmentVariable("PGADMIN_USER"), "postgres")
    Friend ReadOnly AdminPassword As String = If(Environment.GetEnvironmentVariable("PGADMIN_PASSWORD"), "postgres")
    Friend Const SladminPassword As String = "SLADMIN_PASSWORD"
    Friend Const DataAccessPassword As String = "data-access-1"
    Friend Prepared As Boolean

    ''' <summary>One value read through a connection of the test's own, as sladmin.</summary>
    Friend Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using c As New NpgsqlConnection("Server=127.0.0.1;Port=5432;User Id=sladmin;Password=" & SladminPassword & ";Database=squadlead;Pooling=false")
            c.Open()
            Using q As New NpgsqlCommand(sql, c)
                For i As Integer = 0 To values.Length - 1
                    q.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return q.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A connection of the test's own to template1, as the PostgreSQL admin.</summary>
    Friend Function AdminConnection() As NpgsqlConnection
        Return New NpgsqlConnection("Server=127.0.0.1;Port=5432;User Id=" & AdminUser & ";Password=" & AdminPassword & ";Database=template1;Pooling=false")
    End Function

    Friend Function DatabaseExists() As Boolean
        Using c As NpgsqlConnection = AdminConnection()
            c.Open()
            Using q As New NpgsqlCommand("SELECT COUNT(*) FROM pg_database WHERE datname='squadlead'", c)
                Return CLng(q.ExecuteScalar()) = 1
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Login's Setup Database as the PostgreSQL admin, after its Clean up of what an earlier run left.
    ''' </summary>
    Friend Sub SetupDatabase()
        Dim frm As Login = LogOut()
        frm.chkExpand.Checked = True
        frm.chkIsPGSQLAdmin.Checked = True
        frm.txtUser.Text = AdminUser
        frm.txtPassword.Text = AdminPassword
        Reply(DialogResult.OK)
        frm.butCleanup.PerformClick()
        Reply(DialogResult.OK)
        frm.btnSetupdb.PerformClick()
        frm.Close()
    End Sub

    ''' <summary>File > Connect another when someone is logged in: the Login window to use next.</summary>
    Friend Function LogOut() As Login
        If CON.State <> ConnectionState.Open Then
            Dim frm As New Login
            frm.Show()
            Return frm
        End If
        Reply(DialogResult.Yes)
        newMain.ConnectAnotherToolStripMenuItem.PerformClick()
        Messages.Clear()
        Return Global.SquadLead.My.MyProject.Forms.Login
    End Function

    ''' <summary>Logs in through the Login window; a project user then picks the project.</summary>
    Friend Function LoginAs(ByVal user As String, ByVal password As String, Optional ByVal project As String = Nothing, _
                            Optional ByVal remember As Boolean = False, Optional ByVal frm As Login = Nothing) As Login
        If frm Is Nothing Then frm = LogOut()
        ' Nothing keeps what the window filled in from a remembered password.
        If user IsNot Nothing Then
            frm.txtUser.Text = user
            frm.txtPassword.Text = password
        End If
        frm.chkRemeberPW.Checked = remember
        If project IsNot Nothing Then
            OnDialog(Sub(f)
                         If Not TypeOf f Is ProjectSelector Then
                             ' A refusal instead of the selector: the test fails on what follows.
                             f.DialogResult = DialogResult.Cancel
                             Return
                         End If
                         CType(f, ProjectSelector).lstProjects.SelectedItem = project
                         Click(f, "OK_Button")
                     End Sub)
        End If
        frm.butOk.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' The database with the data-access password set, and users, projects, resources and task
    ''' types entered through the SuperAdmin's windows: Apollo administered by alice, with bob as
    ''' LEAD, carol as USER and dave as PUSR, and its modules Core and UI entered by alice.
    ''' </summary>
    Friend Sub Prepare()
        If Prepared Then Return
        SetupDatabase()
        LoginAs("sladmin", SladminPassword)
        SetPassword("SLUSER", DataAccessPassword)
        Dim a As New AdminSettings
        a.MdiParent = newMain
        a.Show()
        For Each u As String In {"alice", "bob", "carol", "dave"}
            AddUser(a, u)
        Next
        AddProject(a, "Apollo", "alice", "127.0.0.1,N,25")
        AddProject(a, "Zeus", "bob", "")
        For Each r As String() In {({"alice", "MADM"}), ({"bob", "LEAD"}), ({"carol", "USER"}), ({"dave", "PUSR"})}
            AddResource(a, "Apollo", r(0), r(1))
        Next
        a.tabMain.SelectedTab = a.tbpTypes
        a.cboTypeProject.SelectedItem = "Apollo"
        a.txtTypeID.Text = "Development"
        Click(a, "butAddType")
        a.Close()
        LoginAs("alice", "alice-pw", "Apollo")
        Dim m As New Modules
        m.Show()
        For Each name As String In {"Core", "UI"}
            m.txtNewmodule.Text = name
            Click(m, "butAddmodule")
        Next
        m.Close()
        Prepared = True
    End Sub

    Friend Sub SetPassword(ByVal account As String, ByVal password As String)
        Dim frm As New ChangePassword
        frm.Show()
        If frm.cboAdmins.Visible Then frm.cboAdmins.SelectedItem = account
        frm.txtNewpwd.Text = password
        frm.txtConfirmpwd.Text = password
        Reply(DialogResult.OK)
        frm.butOk.PerformClick()
    End Sub

    Friend Sub AddUser(ByVal a As AdminSettings, ByVal user As String)
        a.tabMain.SelectedTab = a.tbpUsers
        a.txtUserID.Text = user
        a.txtUserPassword.Text = user & "-pw"
        a.txtEmail.Text = user & "@example.com"
        Click(a, "butAddUser")
    End Sub

    Friend Sub AddProject(ByVal a As AdminSettings, ByVal project As String, ByVal administrator As String, ByVal smtp As String)
        a.tabMain.SelectedTab = a.tbpProjects
        a.txtProjectID.Text = project
        a.cboAdministrator.SelectedItem = administrator
        a.txtSMTP.Text = smtp
        Click(a, "butAddProject")
    End Sub

    Friend Sub AddResource(ByVal a As AdminSettings, ByVal project As String, ByVal user As String, ByVal role As String)
        a.tabMain.SelectedTab = a.tbpResources
        a.cboResProject.SelectedItem = project
        a.cboResUser.SelectedItem = user
        a.cboRole.SelectedItem = role
        Click(a, "butAddResource")
    End Sub
End Module
