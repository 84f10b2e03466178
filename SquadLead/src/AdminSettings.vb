Imports ValviTec.Libraries

''' <summary>
''' The SuperAdmin's window: users, projects with their administrator and SMTP setting, the
''' project resources with their roles, and each project's task types.
''' </summary>
Friend Class AdminSettings

    ''' <summary>
    ''' Selecting a project later sets cboAdministrator.SelectedItem, and that only matches a name
    ''' once LoadUsers has filled the combo.
    ''' </summary>
    Private Sub AdminSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUsers()
        LoadProjects()
    End Sub

#Region "Users"
    ''' <summary>
    ''' Fills the user list and the user choices of the other tabs.
    ''' </summary>
    Private Sub LoadUsers()
        Try
            S(StatusMessage.Refreshing_users)
            ' All three lists are emptied together, so a reload after an add, modify or delete
            ' never duplicates rows. The two combos lose their current selection.
            lsvUsers.Items.Clear()
            cboAdministrator.Items.Clear()
            cboResUser.Items.Clear()
            ' The command object is reused by every method in this form, so its parameters are
            ' cleared first. Otherwise values left by an earlier insert or update would ride
            ' along.
            CMD.CommandText = "SELECT USERID,EMAIL,ENABLED,ENABLEMAIL FROM FACTUALDATA.USERS ORDER BY USERID"
            CMD.Parameters.Clear()
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            While RDR.Read
                Dim user As String = RDR(0).ToString.Trim
                ' The trimmed USERID serves as both key and text. Sub-items 1 to 3 hold the
                ' e-mail, the enabled flag and the mail flag, and lsvUsers_SelectedIndexChanged
                ' reads them back by those indexes.
                With lsvUsers.Items.Add(user, user, 0).SubItems
                    .Add(RDR(1).ToString.Trim)
                    .Add(RDR(2).ToString.Trim)
                    .Add(RDR(3).ToString.Trim)
                End With
                cboAdministrator.Items.Add(user)
                cboResUser.Items.Add(user)
            End While
            ' The reader is closed before any other command runs on the same connection.
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub lsvUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvUsers.SelectedIndexChanged
        ' The event also fires when the selection is cleared, for example while LoadUsers empties
        ' the list. That case is skipped and the edit fields keep their contents.
        If lsvUsers.SelectedItems.Count = 0 Then Exit Sub
        With lsvUsers.SelectedItems(0)
            txtUserID.Text = .Text
            txtEmail.Text = .SubItems(1).Text
            ' Flags are stored as "Y" or "N". Any other stored value shows as unchecked.
            chkEnabled.Checked = (.SubItems(2).Text = "Y")
            chkEnableMail.Checked = (.SubItems(3).Text = "Y")
        End With
        ' The password box is emptied, so a Modify keeps the stored password unless a new one is
        ' typed.
        txtUserPassword.Clear()
    End Sub

    Private Sub AddUserFields()
        CMD.Parameters.AddWithValue("@email", txtEmail.Text.Trim)
        ' Check boxes are written as "Y" or "N", the same values the list reads back.
        CMD.Parameters.AddWithValue("@enabled", If(chkEnabled.Checked, "Y", "N"))
        CMD.Parameters.AddWithValue("@enablemail", If(chkEnableMail.Checked, "Y", "N"))
        ' Login decrypts the stored password with the same key.
        CMD.Parameters.AddWithValue("@password", New Encryptor().EncryptTripleDES(txtUserPassword.Text, UserKey))
    End Sub

    Private Sub butAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddUser.Click
        Try
            ' An ID and a password are required. The e-mail may be empty.
            If EY(txtUserID) Or EY(txtUserPassword) Then Exit Sub
            S(StatusMessage.Adding_new_user)
            CMD.CommandText = "INSERT INTO FACTUALDATA.USERS(USERID,UPASSWORD,EMAIL,ENABLED,ENABLEMAIL) VALUES(@userid,@password,@email,@enabled,@enablemail)"
            CMD.Parameters.Clear()
            ' The ID is trimmed here. Modify and delete key on the list text, which LoadUsers also
            ' trimmed, so the values match.
            CMD.Parameters.AddWithValue("@userid", txtUserID.Text.Trim)
            AddUserFields()
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' The boxes are cleared only after the insert succeeds. If it throws, the typed values
            ' stay for another try.
            txtUserID.Clear()
            txtUserPassword.Clear()
            txtEmail.Clear()
            ' Reloading makes the new user appear in the list and in both user combos.
            LoadUsers()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the selected user's e-mail and flags, and the password only when one is typed.
    ''' </summary>
    Private Sub butModifyUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModifyUser.Click
        Try
            ' The row changed is the one selected in the list, not the one named in txtUserID.
            ' Editing the ID box therefore does not rename a user.
            If lsvUsers.SelectedItems.Count = 0 Then Exit Sub
            S(StatusMessage.Modifying_user)
            ' The password column is appended only when the box has text. With an empty box the
            ' statement ends "ENABLEMAIL=@enablemail WHERE USERID=@userid", and the @password
            ' parameter that AddUserFields adds is simply not referenced.
            CMD.CommandText = "UPDATE FACTUALDATA.USERS SET EMAIL=@email,ENABLED=@enabled,ENABLEMAIL=@enablemail" & _
                If(EY(txtUserPassword), "", ",UPASSWORD=@password") & " WHERE USERID=@userid"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@userid", lsvUsers.SelectedItems(0).Text)
            AddUserFields()
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            txtUserPassword.Clear()
            LoadUsers()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteUser.Click
        Try
            If lsvUsers.SelectedItems.Count = 0 Then Exit Sub
            ' Nothing is deleted unless ConfirmDelete returns True.
            If ConfirmDelete(ItemType.UserID) = False Then Exit Sub
            S(StatusMessage.Deleting_user)
            ' This statement touches only USERS. Any PROJRES rows or project ADMINISTRATOR values
            ' that name the user are left as they are by this code.
            CMD.CommandText = "DELETE FROM FACTUALDATA.USERS WHERE USERID=@userid"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@userid", lsvUsers.SelectedItems(0).Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' The ID and e-mail boxes are cleared. The password box and the check boxes keep their
            ' state.
            txtUserID.Clear()
            txtEmail.Clear()
            LoadUsers()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
#End Region

#Region "Projects"
    ''' <summary>
    ''' Fills the project list and the project choices of the resource and task type tabs.
    ''' </summary>
    Private Sub LoadProjects()
        Try
            S(StatusMessage.Getting_projects)
            ' The resource and type lists are cleared as well, because their project combos are
            ' refilled without a selection and the rows shown would belong to no selected project.
            lsvProjects.Items.Clear()
            cboResProject.Items.Clear()
            cboTypeProject.Items.Clear()
            lsvResources.Items.Clear()
            lstTypes.Items.Clear()
            ' SMTP is read as one string and shown unchanged in the third column.
            CMD.CommandText = "SELECT PROJECTID,ADMINISTRATOR,SMTP FROM FACTUALDATA.PROJECTS ORDER BY PROJECTID"
            CMD.Parameters.Clear()
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            While RDR.Read
                Dim project As String = RDR(0).ToString.Trim
                With lsvProjects.Items.Add(project, project, 0).SubItems
                    .Add(RDR(1).ToString.Trim)
                    .Add(RDR(2).ToString.Trim)
                End With
                cboResProject.Items.Add(project)
                cboTypeProject.Items.Add(project)
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub lsvProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvProjects.SelectedIndexChanged
        If lsvProjects.SelectedItems.Count = 0 Then Exit Sub
        With lsvProjects.SelectedItems(0)
            txtProjectID.Text = .Text
            ' The administrator name is matched against the user names that LoadUsers put in the
            ' combo.
            cboAdministrator.SelectedItem = .SubItems(1).Text
            txtSMTP.Text = .SubItems(2).Text
        End With
    End Sub

    Private Sub AddProjectFields()
        ' With no administrator chosen, an empty string is stored rather than a null.
        CMD.Parameters.AddWithValue("@administrator", If(cboAdministrator.SelectedItem, "").ToString)
        ' The main window later splits this text on commas as host, SSL flag and port. For
        ' example, "host,Y,465" means SSL on port 465, and anything other than three fields falls
        ' back to SSL off on port 25.
        CMD.Parameters.AddWithValue("@smtp", txtSMTP.Text.Trim)
    End Sub

    Private Sub butAddProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddProject.Click
        Try
            ' Only the project ID is required. The administrator and SMTP may be empty.
            If EY(txtProjectID) Then Exit Sub
            S(StatusMessage.Adding_new_project)
            CMD.CommandText = "INSERT INTO FACTUALDATA.PROJECTS(PROJECTID,ADMINISTRATOR,SMTP) VALUES(@project,@administrator,@smtp)"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", txtProjectID.Text.Trim)
            AddProjectFields()
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            txtProjectID.Clear()
            txtSMTP.Clear()
            LoadProjects()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butModifyProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModifyProject.Click
        Try
            ' As with users, the key comes from the selected list row, so a project ID cannot be
            ' renamed here.
            If lsvProjects.SelectedItems.Count = 0 Then Exit Sub
            S(StatusMessage.Modifying_project)
            CMD.CommandText = "UPDATE FACTUALDATA.PROJECTS SET ADMINISTRATOR=@administrator,SMTP=@smtp WHERE PROJECTID=@project"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", lsvProjects.SelectedItems(0).Text)
            AddProjectFields()
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            LoadProjects()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDeleteProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteProject.Click
        Try
            If lsvProjects.SelectedItems.Count = 0 Then Exit Sub
            ' The delete goes ahead only when ConfirmDelete returns True.
            If ConfirmDelete(ItemType.Project) = False Then Exit Sub
            S(StatusMessage.Deleting_project)
            CMD.CommandText = "DELETE FROM FACTUALDATA.PROJECTS WHERE PROJECTID=@project"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", lsvProjects.SelectedItems(0).Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            txtProjectID.Clear()
            txtSMTP.Clear()
            LoadProjects()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
#End Region

#Region "Project resources"
    Private Sub LoadResources()
        Try
            lsvResources.Items.Clear()
            ' With no project picked, for example right after LoadProjects refills the combo, the
            ' list stays empty.
            If cboResProject.SelectedItem Is Nothing Then Exit Sub
            S(StatusMessage.Getting_resources)
            CMD.CommandText = "SELECT USERID,PROJROLE FROM FACTUALDATA.PROJRES WHERE PROJECTID=@project ORDER BY USERID"
            CMD.Parameters.Clear()
            ' The combo's Text is the name of the selected project.
            CMD.Parameters.AddWithValue("@project", cboResProject.Text)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            While RDR.Read
                ' Each row holds the user as its text and the role code as its sub-item.
                lsvResources.Items.Add(RDR(0).ToString.Trim).SubItems.Add(RDR(1).ToString.Trim)
            End While
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub cboResProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResProject.SelectedIndexChanged
        LoadResources()
    End Sub

    Private Sub butAddResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddResource.Click
        Try
            ' Or evaluates all three tests, and all three choices are needed. The main window maps
            ' the role codes MADM, LEAD, PUSR and USER to roles, and any other code leaves the
            ' member with an undefined role.
            If cboResProject.SelectedItem Is Nothing Or cboResUser.SelectedItem Is Nothing Or cboRole.SelectedItem Is Nothing Then Exit Sub
            S(StatusMessage.Adding_resources_to_project)
            CMD.CommandText = "INSERT INTO FACTUALDATA.PROJRES(PROJECTID,USERID,PROJROLE) VALUES(@project,@userid,@role)"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", cboResProject.Text)
            CMD.Parameters.AddWithValue("@userid", cboResUser.Text)
            CMD.Parameters.AddWithValue("@role", cboRole.Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            LoadResources()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDeleteResource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteResource.Click
        Try
            If lsvResources.SelectedItems.Count = 0 Then Exit Sub
            If ConfirmDelete(ItemType.Project_user) = False Then Exit Sub
            S(StatusMessage.Deleting_resources_from_project)
            ' The project comes from the combo and the user from the selected row. Together they
            ' identify a single membership.
            CMD.CommandText = "DELETE FROM FACTUALDATA.PROJRES WHERE PROJECTID=@project AND USERID=@userid"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", cboResProject.Text)
            CMD.Parameters.AddWithValue("@userid", lsvResources.SelectedItems(0).Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            LoadResources()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
#End Region

#Region "Task types"
    Private Sub LoadTypes()
        Try
            lstTypes.Items.Clear()
            If cboTypeProject.SelectedItem Is Nothing Then Exit Sub
            S(StatusMessage.Getting_task_types)
            ' Only types with ISBUG = 'N' are listed. Bug types are neither shown nor managed
            ' here.
            CMD.CommandText = "SELECT TYPEID FROM FACTUALDATA.TYPES WHERE PROJECT=@project AND ISBUG='N' ORDER BY TYPEID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", cboTypeProject.Text)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            While RDR.Read
                lstTypes.Items.Add(RDR(0).ToString.Trim)
            End While
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub cboTypeProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTypeProject.SelectedIndexChanged
        LoadTypes()
    End Sub

    Private Sub butAddType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddType.Click
        Try
            If cboTypeProject.SelectedItem Is Nothing Or EY(txtTypeID) Then Exit Sub
            S(StatusMessage.Adding_tasktypes_to_project)
            ' New types are always inserted with ISBUG 'N', which matches the filter in LoadTypes,
            ' so they appear after the reload.
            CMD.CommandText = "INSERT INTO FACTUALDATA.TYPES(TYPEID,PROJECT,ISBUG) VALUES(@typeid,@project,'N')"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@typeid", txtTypeID.Text.Trim)
            CMD.Parameters.AddWithValue("@project", cboTypeProject.Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            txtTypeID.Clear()
            LoadTypes()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDeleteType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteType.Click
        Try
            ' For a ListBox, lstTypes.Text returns the selected type's text, which is used below.
            If lstTypes.SelectedItem Is Nothing Then Exit Sub
            If ConfirmDelete(ItemType.Project_task_type) = False Then Exit Sub
            S(StatusMessage.Deleting_tasktypes_from_project)
            ' The match also uses the project, so a type with the same ID in another project is
            ' not removed.
            CMD.CommandText = "DELETE FROM FACTUALDATA.TYPES WHERE TYPEID=@typeid AND PROJECT=@project"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@typeid", lstTypes.Text)
            CMD.Parameters.AddWithValue("@project", cboTypeProject.Text)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            LoadTypes()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
#End Region

End Class
