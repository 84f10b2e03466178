''' <summary>
''' Main MDI window of the program: while loading it shows a splash screen, builds the task tree in
''' the left toolbox, and after that the user picks a project through ProjectSelector (in
''' LoadProjects or butProjects_Click). Picking a project runs ProjectChanged. It reads the
''' project's administrator and mail settings, works out the user's role into UserIs, and then
''' EnableDisable switches menu and toolbar items for that role before tasks, documents, notes,
''' meetings and custom labels are reloaded. Most buttons and menu items open a child form, reusing
''' an open one (matched by type or caption) where the handler looks for it. State is shared through
''' globals such as Selected_project, UserIs, CMD, RDR and CON, so database reads run one after
''' another on the same command and reader.
''' </summary>
Friend Class SquadLeadMain

    ''' <summary>
    ''' Declared WithEvents so that tvwTasks_NewItemClicked receives NewItemClicked from the tree.
    ''' It is created only in CustomizebasedonFeaturesAvailable, during Load, so RefreshModules can
    ''' be called on it only after Load has reached that step.
    ''' </summary>
    Private WithEvents tvwTasks As FilterItems
    ''' <summary>
    ''' True from construction until the end of SquadLead_Load. While it is set,
    ''' butClock_CheckStateChanged does not write My.Settings.Clock and tlbLeft_TabSelectionChanged
    ''' skips its refresh, so setup steps neither overwrite the stored preference nor reload the
    ''' tree early.
    ''' </summary>
    Dim Init As Boolean = True
#Region "Generic functions"

    ''' <summary>
    ''' Reloads the module/task tree held in the first toolbox tab; ProjectChanged calls it through
    ''' CheckBasedonFeature after the role is known.
    ''' </summary>
    Friend Sub RefreshTasks()
        tvwTasks.RefreshModules()
    End Sub

    ''' <summary>
    ''' The three loaders below do nothing unless FH.DocumentsAndMeetings is true, so the document
    ''' panel is left untouched in that case.
    ''' </summary>
    Friend Sub RefreshDocs()
        If FH.DocumentsAndMeetings Then
            DocumentList1.LoadDocuments()
        End If
    End Sub

    Friend Sub RefreshNotes()
        If FH.DocumentsAndMeetings Then
            DocumentList1.LoadNotes()
        End If
    End Sub

    Friend Sub RefreshMeetings()
        If FH.DocumentsAndMeetings Then
            DocumentList1.LoadTodaysMeetings()
        End If
    End Sub
#End Region

#Region "Enable_disable"
    ''' <summary>
    ''' Each of the role routines below sets a fixed on/off pattern over the same menu items,
    ''' toolbar buttons and task-view controls. Items that a routine does not set keep whatever the
    ''' previous call left, so switching roles depends on which routine ran before. This one leaves
    ''' butBackup and UserInformationToolStripMenuItem as they were, and keeps project setup and
    ''' backup turned off.
    ''' </summary>
    Private Sub AdminPermissions()
        '*** Menu
        NewTaskToolStripMenuItem.Enabled = True
        ReportOnTasksToolStripMenuItem.Enabled = True
        ModulesToolStripMenuItem.Enabled = True
        DeleteSelectedtasksToolStripMenuItem.Enabled = True
        ScheduleAMeetingToolStripMenuItem.Enabled = True
        CalendarToolStripMenuItem.Enabled = True
        VariablesToolStripMenuItem.Enabled = True
        QueryToolStripMenuItem.Enabled = True
        ProjectsAndUsersToolStripMenuItem.Enabled = False
        BackupRestoreToolStripMenuItem.Enabled = False
        DocumentTypesToolStripMenuItem.Enabled = True
        ResetPasswordToolStripMenuItem.Enabled = True
        CustomMenuItemsToolStripMenuItem.Enabled = True
        Dockabletoolbar2.Enabled = True
        '*** Toolbar
        butChangepwd.Enabled = True
        butDocTypes.Enabled = True
        butgraphs.Enabled = True
        butMeeting.Enabled = True
        butModules.Enabled = True
        butRefresh.Enabled = True
        butSettings.Enabled = False
        butTask.Enabled = True
        butView.Enabled = True
        butWorkDist.Enabled = True
        '****  Task view
        tlbLeft.Enabled = True
        butClock.Enabled = True
        butVariables.Enabled = True
    End Sub
    ''' <summary>
    ''' Same as the project admin pattern, except that modules and document types are turned off and
    ''' backup and user information are set explicitly.
    ''' </summary>
    Private Sub LeadPermissions()
        '*** Menu
        NewTaskToolStripMenuItem.Enabled = True
        ReportOnTasksToolStripMenuItem.Enabled = True
        ModulesToolStripMenuItem.Enabled = False
        DeleteSelectedtasksToolStripMenuItem.Enabled = True
        ScheduleAMeetingToolStripMenuItem.Enabled = True
        CalendarToolStripMenuItem.Enabled = True
        VariablesToolStripMenuItem.Enabled = True
        QueryToolStripMenuItem.Enabled = True
        ProjectsAndUsersToolStripMenuItem.Enabled = False
        BackupRestoreToolStripMenuItem.Enabled = False
        DocumentTypesToolStripMenuItem.Enabled = False
        ResetPasswordToolStripMenuItem.Enabled = True
        UserInformationToolStripMenuItem.Enabled = True
        CustomMenuItemsToolStripMenuItem.Enabled = True
        Dockabletoolbar2.Enabled = True
        '*** Toolbar
        butBackup.Enabled = False
        butChangepwd.Enabled = True
        butDocTypes.Enabled = False
        butgraphs.Enabled = True
        butMeeting.Enabled = True
        butModules.Enabled = False
        butRefresh.Enabled = True
        butSettings.Enabled = False
        butTask.Enabled = True
        butView.Enabled = True
        butWorkDist.Enabled = True
        '****  Task view
        tlbLeft.Enabled = True
        butClock.Enabled = True
        butVariables.Enabled = True
    End Sub
    ''' <summary>
    ''' Compared with the lead pattern, this also turns off reporting, task deletion, variables,
    ''' graphs and work distribution, but keeps new task, meetings and query.
    ''' </summary>
    Private Sub PrivilegedPermissions()
        '*** Menu
        NewTaskToolStripMenuItem.Enabled = True
        ReportOnTasksToolStripMenuItem.Enabled = False
        ModulesToolStripMenuItem.Enabled = False
        DeleteSelectedtasksToolStripMenuItem.Enabled = False
        ScheduleAMeetingToolStripMenuItem.Enabled = True
        CalendarToolStripMenuItem.Enabled = True
        VariablesToolStripMenuItem.Enabled = False
        QueryToolStripMenuItem.Enabled = True
        ProjectsAndUsersToolStripMenuItem.Enabled = False
        BackupRestoreToolStripMenuItem.Enabled = False
        DocumentTypesToolStripMenuItem.Enabled = False
        ResetPasswordToolStripMenuItem.Enabled = True
        UserInformationToolStripMenuItem.Enabled = True
        CustomMenuItemsToolStripMenuItem.Enabled = True
        Dockabletoolbar2.Enabled = True
        '*** Toolbar
        butBackup.Enabled = False
        butChangepwd.Enabled = True
        butDocTypes.Enabled = False
        butgraphs.Enabled = False
        butMeeting.Enabled = True
        butModules.Enabled = False
        butRefresh.Enabled = True
        butSettings.Enabled = False
        butTask.Enabled = True
        butView.Enabled = True
        butWorkDist.Enabled = False
        '****  Task view
        tlbLeft.Enabled = True
        butClock.Enabled = True
        butVariables.Enabled = False
    End Sub
    ''' <summary>
    ''' Compared with the privileged pattern, this also turns off new task (menu and button) and
    ''' query. Meetings, calendar, password reset, user information and viewing stay on.
    ''' </summary>
    Private Sub UserPermissions()
        '*** Menu
        NewTaskToolStripMenuItem.Enabled = False
        ReportOnTasksToolStripMenuItem.Enabled = False
        ModulesToolStripMenuItem.Enabled = False
        DeleteSelectedtasksToolStripMenuItem.Enabled = False
        ScheduleAMeetingToolStripMenuItem.Enabled = True
        CalendarToolStripMenuItem.Enabled = True
        VariablesToolStripMenuItem.Enabled = False
        QueryToolStripMenuItem.Enabled = False
        ProjectsAndUsersToolStripMenuItem.Enabled = False
        BackupRestoreToolStripMenuItem.Enabled = False
        DocumentTypesToolStripMenuItem.Enabled = False
        ResetPasswordToolStripMenuItem.Enabled = True
        UserInformationToolStripMenuItem.Enabled = True
        CustomMenuItemsToolStripMenuItem.Enabled = True
        Dockabletoolbar2.Enabled = True
        '*** Toolbar
        butBackup.Enabled = False
        butChangepwd.Enabled = True
        butDocTypes.Enabled = False
        butgraphs.Enabled = False
        butMeeting.Enabled = True
        butModules.Enabled = False
        butRefresh.Enabled = True
        butSettings.Enabled = False
        butTask.Enabled = False
        butView.Enabled = True
        butWorkDist.Enabled = False
        '****  Task view
        tlbLeft.Enabled = True
        butClock.Enabled = True
        butVariables.Enabled = False
    End Sub
    ''' <summary>
    ''' The super admin pattern is the reverse of the project roles: every project item is off,
    ''' including the task toolbox and the second toolbar. Only project and user setup,
    ''' backup/restore, settings, password reset and user information are on.
    ''' </summary>
    Private Sub SuperAdminPermissions()
        '*** Menu
        NewTaskToolStripMenuItem.Enabled = False
        ReportOnTasksToolStripMenuItem.Enabled = False
        ModulesToolStripMenuItem.Enabled = False
        DeleteSelectedtasksToolStripMenuItem.Enabled = False
        ScheduleAMeetingToolStripMenuItem.Enabled = False
        CalendarToolStripMenuItem.Enabled = False
        VariablesToolStripMenuItem.Enabled = False
        QueryToolStripMenuItem.Enabled = False
        ProjectsAndUsersToolStripMenuItem.Enabled = True
        BackupRestoreToolStripMenuItem.Enabled = True
        DocumentTypesToolStripMenuItem.Enabled = False
        ResetPasswordToolStripMenuItem.Enabled = True
        UserInformationToolStripMenuItem.Enabled = True
        CustomMenuItemsToolStripMenuItem.Enabled = False
        Dockabletoolbar2.Enabled = False
        '*** Toolbar
        butBackup.Enabled = True
        butChangepwd.Enabled = True
        butDocTypes.Enabled = False
        butgraphs.Enabled = False
        butMeeting.Enabled = False
        butModules.Enabled = False
        butRefresh.Enabled = False
        butSettings.Enabled = True
        butTask.Enabled = False
        butView.Enabled = False
        butWorkDist.Enabled = False
        '****  Task view
        tlbLeft.Enabled = False
        butClock.Enabled = False
        butVariables.Enabled = False
    End Sub
    ''' <summary>
    ''' Turns every listed control off and resets the project caption. It is the state used when no
    ''' project is chosen or the user has no role in it.
    ''' </summary>
    Private Sub UndefinedPermissions()
        NewTaskToolStripMenuItem.Enabled = False
        ReportOnTasksToolStripMenuItem.Enabled = False
        ModulesToolStripMenuItem.Enabled = False
        DeleteSelectedtasksToolStripMenuItem.Enabled = False
        ScheduleAMeetingToolStripMenuItem.Enabled = False
        CalendarToolStripMenuItem.Enabled = False
        VariablesToolStripMenuItem.Enabled = False
        QueryToolStripMenuItem.Enabled = False
        ProjectsAndUsersToolStripMenuItem.Enabled = False
        BackupRestoreToolStripMenuItem.Enabled = False
        DocumentTypesToolStripMenuItem.Enabled = False
        ResetPasswordToolStripMenuItem.Enabled = False
        UserInformationToolStripMenuItem.Enabled = False
        CustomMenuItemsToolStripMenuItem.Enabled = False
        Dockabletoolbar2.Enabled = False
        '*** Toolbar
        butBackup.Enabled = False
        butChangepwd.Enabled = False
        butDocTypes.Enabled = False
        butgraphs.Enabled = False
        butMeeting.Enabled = False
        butModules.Enabled = False
        butRefresh.Enabled = False
        butSettings.Enabled = False
        butTask.Enabled = False
        butView.Enabled = False
        butWorkDist.Enabled = False
        '****  Task view
        tlbLeft.Enabled = False
        butClock.Enabled = False
        butVariables.Enabled = False
        lblProjSelected.Text = "No Project Selected"
    End Sub

    ''' <summary>
    ''' Dispatches on the global UserIs to one of the six pattern routines. A value outside these
    ''' six cases changes nothing, so the controls keep their previous state.
    ''' </summary>
    Private Sub EnableDisable()
        Select Case UserIs
            Case UserType.ProjectAdmin
                AdminPermissions()
            Case UserType.ProjectLead
                LeadPermissions()
            Case UserType.ProjectUser
                UserPermissions()
            Case UserType.PrivilegedUser
                PrivilegedPermissions()
            Case UserType.SuperAdmin
                SuperAdminPermissions()
            Case UserType.Undefined
                UndefinedPermissions()
        End Select
    End Sub
#End Region

    Private Sub butTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTask.Click
        ' With errors ignored, an empty module list makes SelectedItems(0) throw. Then only the
        ' Modle assignment is skipped, and the task form still opens without a module preset.
        On Error Resume Next
        Dim NewChild As New TaskEntry
        NewChild.MdiParent = Me
        NewChild.Modle = tvwTasks.lsvModules.SelectedItems(0).Text
        NewChild.Show()
        NewChild.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub butView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butView.Click
        ' Only one ViewTasks child is kept, matched by type. If one is open it is brought forward
        ' and no new one is built.
        For Each xfrm As Form In Me.MdiChildren
            If TypeOf xfrm Is ViewTasks Then
                xfrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New ViewTasks
        NewChild.MdiParent = Me
        ' The contents are loaded for the current project before the form is shown. ProjectChanged
        ' calls the same RefreshContents on an open instance when the project changes.
        NewChild.RefreshContents(Selected_project)
        NewChild.Show()
        NewChild.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub butModules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModules.Click
        ' Matched by caption, not by type, so this reuse works only while the Modules form keeps
        ' the exact caption "Modules".
        For Each xfrm As Form In Me.MdiChildren
            If xfrm.Text = "Modules" Then
                xfrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New Modules
        NewChild.MdiParent = Me
        NewChild.Show()
    End Sub

    Private Sub butSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSettings.Click
        For Each xfrm As Form In Me.MdiChildren
            ' Matched by the caption "Settings", while the form created is AdminSettings, so reuse
            ' depends on that form carrying this exact caption.
            If xfrm.Text = "Settings" Then
                xfrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New AdminSettings
        NewChild.MdiParent = Me
        NewChild.Show()
        NewChild.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub butChangepwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butChangepwd.Click
        For Each xfrm As Form In Me.MdiChildren
            ' Reuse depends on ChangePassword carrying the caption "Reset Password".
            If xfrm.Text = "Reset Password" Then
                xfrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New ChangePassword
        NewChild.MdiParent = Me
        NewChild.Show()
    End Sub

    Private Sub SquadLead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Temporary files are removed and settings (clock and toolbar dock) are saved before the
        ' Login form, which this window depends on, is closed and disposed.
        ClearTempDir()
        My.Settings.Save()
        Login.Close()
        Login.Dispose()
    End Sub

    ''' <summary>
    ''' Makes every feature control visible and then builds the task tree into tab 0 of tlbLeft. It
    ''' runs only once, from Load, because each call would add another "Tasks" tab and a new tree.
    ''' </summary>
    Private Sub CustomizebasedonFeaturesAvailable()
        butBackup.Visible = True
        BackupRestoreToolStripMenuItem.Visible = True
        DeleteSelectedtasksToolStripMenuItem.Visible = True
        DocumentList1.Visible = True
        Dockabletoolbar2.Visible = True
        DocumentTypesToolStripMenuItem.Visible = True
        butDocTypes.Visible = True
        MeetingsToolStripMenuItem.Visible = True
        butMeeting.Visible = True
        butClock.Visible = True
        Dockabletoolbar2.Visible = True
        Splitter1.Visible = True
        QueryToolStripMenuItem.Visible = True
        butVariables.Visible = True
        ReportOnTasksToolStripMenuItem.Visible = True
        TasksToolStripMenuItem.Visible = True
        butTask.Visible = True
        butModules.Visible = True

        tlbLeft.AddTab("Tasks", 0)
        tvwTasks = New FilterItems(ControlType.Tasks)
        tvwTasks.BorderStyle = BorderStyle.FixedSingle
        tvwTasks.Dock = DockStyle.Fill
        tlbLeft(0).Control = tvwTasks
        ' CreateDirectory does nothing if the folder already exists. This ensures TEMP_DIR_PATH is
        ' present for ClearTempDir and for any code that writes there.
        IO.Directory.CreateDirectory(TEMP_DIR_PATH)
    End Sub

    Private Sub SquadLead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The splash is owned by this form and repainted at once, because the 2000 ms sleep below
        ' blocks the UI thread and no further paint messages would be handled until it ends.
        SplashScreen.Show(Me)
        SplashScreen.Refresh()
        Me.Hide()
        If FH.DocumentsAndMeetings Then
            ' Restores the stored clock choice and applies it directly by calling the handler.
            ' Init is still True here, so the handler does not write the same value back to
            ' settings.
            butClock.Checked = My.Settings.Clock
            butClock_CheckStateChanged(Nothing, Nothing)
        End If

        System.Threading.Thread.Sleep(2000)

        ' The second toolbar and its splitter are put on the side opposite the first toolbar,
        ' matching the pairing that ToggleToolboxAlignToolStripMenuItem_Click keeps.
        If Dockabletoolbar1.Dock = DockStyle.Left Then
            Dockabletoolbar2.Dock = DockStyle.Right
            Splitter1.Dock = DockStyle.Right
        Else
            Dockabletoolbar2.Dock = DockStyle.Left
            Splitter1.Dock = DockStyle.Left
        End If

        CustomizebasedonFeaturesAvailable()
        SplashScreen.Close()
        Show()
        ' Clearing Init here starts saving clock changes and allows tab-change refreshes.
        Init = False
    End Sub

#Region "project selection"

    ''' <summary>
    ''' Fills CustomValCollection with the label texts available in the current project. The
    ''' collection is cleared first, so for a super admin or an undefined role it stays empty.
    ''' </summary>
    Friend Sub LoadCustomValues()
        CustomValCollection.Clear()
        If UserIs = UserType.SuperAdmin Or UserIs = UserType.Undefined Then Exit Sub

        Try
            S(StatusMessage.Getting_custom_values)
            Dim str As String
            ' Returns the user's own labels together with the project's generic labels. A label
            ' that matches both conditions comes back once, because the two are OR-ed in a single
            ' WHERE clause.
            str = "SELECT LABEL " & _
                " FROM FACTUALDATA.CUSTOMTEXT WHERE USERID=@userid" & _
                         " OR (ISGENERIC=TRUE AND PROJECT=@project)"
            CMD.CommandText = str
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@userid", WHOLOGGEDIN)
            CMD.Parameters.AddWithValue("@project", Selected_project)
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                ' Values are trimmed, so padded database text is stored without trailing spaces.
                CustomValCollection.Add(RDR(0).ToString.Trim())
            Loop
            RDR.Close()
            RDR.Dispose()
            ' Parameters are cleared after use because CMD is shared, and the next query must not
            ' inherit @userid or @project.
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)

        Catch x As Exception
            DE(x)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for choosing a project. A super admin skips the selector, gets the "Admin"
    ''' pseudo-project and has the project button turned off. Everyone else goes through
    ''' ProjectSelector.
    ''' </summary>
    Friend Sub LoadProjects()
        Try
            If UserIs = UserType.SuperAdmin Then
                ' EnableDisable runs before ProjectChanged here, because ProjectChanged returns
                ' early for a super admin after setting only the caption.
                EnableDisable()
                Selected_project = "Admin"
                butProjects.Enabled = False
                ProjectChanged()
                Return
            Else
                butProjects.Enabled = True
            End If

            Dim prj As New ProjectSelector("")
            If prj.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Selected_project is read after the dialog closes. If OK leaves it empty, three
                ' buttons are turned off and ProjectChanged is not called, so the role and the
                ' rest of the controls keep their previous state.
                If Selected_project = "" Then
                    butTask.Enabled = False
                    butModules.Enabled = False
                    butVariables.Enabled = False
                    Return
                End If
                ProjectChanged()
            Else
                ' A cancelled dialog still runs ProjectChanged, which applies whatever
                ' Selected_project holds. If it is empty, that leads to the undefined-role state.
                ProjectChanged()
            End If
        Catch x As Exception
            DE(x)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the current Selected_project. It sets the caption, reads the SMTP settings and the
    ''' user's role, and then re-enables controls and reloads every panel. The steps must stay in
    ''' this order, because the later ones read UserIs.
    ''' </summary>
    Private Sub ProjectChanged()
        Dim smtpObj() As String
        Try
            If FH.DocumentsAndMeetings Then
                ' Meetings from the previous project are cleared first, so they are gone even if
                ' this method exits early.
                DocumentList1.Lister1.ClearMeetings()
            End If
            If UserIs = UserType.SuperAdmin Then
                lblProjSelected.Text = "Admin work"
                Exit Sub
            End If
            S(StatusMessage.Getting_user_information)

            If Selected_project = "" Then
                ' An empty project forces the undefined role, which turns every control off
                ' through UserPermissions' counterpart UndefinedPermissions.
                UserIs = UserType.Undefined
                tlbLeft.Enabled = False
                lblProjSelected.Text = "No Project Selected"
                EnableDisable()
                Exit Sub
            Else
                lblProjSelected.Text = Selected_project
            End If

            If FH.DocumentsAndMeetings Then
                DocumentList1.LoadTodaysMeetings()
            End If
            tlbLeft.Enabled = True
            ' One row per project: column 0 is the administrator's user ID and column 1 is the
            ' comma-separated mail setting.
            CMD.CommandText = "SELECT ADMINISTRATOR,SMTP FROM FACTUALDATA.PROJECTS WHERE PROJECTID=@projectid"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@projectid", Selected_project)
            CMD.Connection = CON

            RDR = CMD.ExecuteReader
            If RDR.Read Then
                ' The project's own administrator becomes project admin right away. Anyone else is
                ' marked undefined for now, which triggers the role lookup further down.
                If RDR(0) = WHOLOGGEDIN Then
                    UserIs = UserType.ProjectAdmin
                Else
                    UserIs = UserType.Undefined
                End If
                SMTP = RDR(1)
                ' The setting is expected as three fields: host, SSL flag and port. For example,
                ' "mail.host,Y,587" gives host mail.host, SSL on and port 587.
                smtpObj = SMTP.Split(","c)
                ' Any count other than three fields falls back to SSL off and port 25, overwriting
                ' fields 1 and 2. "mail.host" gives port 25. "mail.host,Y" also ends with SSL off,
                ' because the Y is replaced. With four or more fields the array is cut to three
                ' and the same defaults are written.
                If smtpObj.GetUpperBound(0) <> 2 Then
                    ReDim Preserve smtpObj(2)
                    smtpObj(1) = "N"
                    smtpObj(2) = 25
                End If

                SMTP = smtpObj(0)
                ' Only a Y (in either case) turns SSL on. Any other text turns it off.
                If smtpObj(1).ToUpper = "Y" Then
                    ISSSL = True
                Else
                    ISSSL = False
                End If
                ' A port field that is not a number throws here. The Catch then closes the reader
                ' and reports it, and the role lookup below never runs.
                SMTPPORT = CType(smtpObj(2), Integer)
            Else
                UserIs = UserType.Undefined
            End If
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            If UserIs = UserType.Undefined Then
                ' Role lookup for users who are not the project's administrator. Only the first
                ' matching row is read.
                CMD.CommandText = "SELECT PROJROLE FROM FACTUALDATA.PROJRES WHERE PROJECTID=@projectid AND USERID=@userid"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@projectid", Selected_project)
                CMD.Parameters.AddWithValue("@userid", WHOLOGGEDIN)
                CMD.Connection = CON

                RDR = CMD.ExecuteReader
                If RDR.Read Then
                    ' Role codes are mapped to UserIs. A code not listed here, or no row at all,
                    ' leaves the user undefined, which turns all controls off.
                    If RDR(0) = "MADM" Then
                        UserIs = UserType.ProjectAdmin
                    ElseIf RDR(0) = "LEAD" Then
                        UserIs = UserType.ProjectLead
                    ElseIf RDR(0) = "PUSR" Then
                        UserIs = UserType.PrivilegedUser
                    ElseIf RDR(0) = "USER" Then
                        UserIs = UserType.ProjectUser
                    Else
                        UserIs = UserType.Undefined
                    End If
                Else
                    UserIs = UserType.Undefined
                End If
                RDR.Close()
                RDR.Dispose()
                CMD.Parameters.Clear()
            End If
            ' Order matters: controls are set for the final role, then the panels are refreshed.
            ' After that LoadCustomValues runs, which exits early for an undefined role.
            EnableDisable()
            CheckBasedonFeature()

            LoadCustomValues()
            ' Only the first open ViewTasks child is refreshed; butView_Click allows just one.
            For Each xFrm As Form In Me.MdiChildren
                If TypeOf xFrm Is ViewTasks Then
                    CType(xFrm, ViewTasks).RefreshContents(Selected_project)
                    Exit For
                End If
            Next
            S(StatusMessage.Ready_sir)

        Catch x As Exception
            ' Closing the shared reader here is needed because CMD cannot run another reader on
            ' the connection while this one is still open, for example after a bad port value.
            If RDR IsNot Nothing Then RDR.Close()
            DE(x)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the four refreshers together. Three of them check FH.DocumentsAndMeetings themselves.
    ''' </summary>
    Private Sub CheckBasedonFeature()
        RefreshTasks()
        RefreshDocs()
        RefreshNotes()
        RefreshMeetings()
    End Sub


    Private Sub tlbLeft_TabSelectionChanged(ByVal sender As Silver.UI.ToolBoxTab, ByVal e As System.EventArgs)
        ' Tab changes during loading are ignored, because tvwTasks may not exist yet and the tree
        ' is filled later by ProjectChanged.
        If Init = True Then Exit Sub
        tvwTasks.RefreshModules()
    End Sub

    Private Sub tvwTasks_NewItemClicked(ByVal iType As Global.SquadLead.ControlType) Handles tvwTasks.NewItemClicked
        ' Opening a task from the tree goes through the toolbar handler, so the module selected in
        ' the tree becomes the new task's module.
        butTask_Click(New Object, New EventArgs)
    End Sub

    Private Sub butVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVariables.Click
        For Each xfrm As Form In Me.MdiChildren
            If xfrm.Text = "Variables" Then
                xfrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New Variables
        NewChild.MdiParent = Me
        ' The variables form receives the project at creation time. An instance already open keeps
        ' the project it was opened with, because reuse only activates it.
        NewChild.Project = Selected_project
        NewChild.Show()
    End Sub

    Private Sub tlstpDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstpDate.Click
        ' Opens a fixed web address in the default browser. With errors ignored, a missing browser
        ' or handler does nothing.
        On Error Resume Next
        System.Diagnostics.Process.Start("http://www.valvitec.net")
    End Sub

    Private Sub tlstpMailStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlstpMailStatus.DoubleClick
        Try
            ' Cancelling is offered only while the status text is exactly "Sending mail....", so
            ' this check must match the text set when a send starts.
            If tlstpMailStatus.Text = "Sending mail...." Then
                If MsgBox("Do you want to cancel the mail send?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' SendAsyncCancel stops the pending asynchronous send on smtpC. The cleared
                    ' status text then no longer matches the check above, so a second double-click
                    ' does nothing.
                    smtpC.SendAsyncCancel()
                    SE("")
                End If
            End If
        Catch x As Exception
            DE(x)
        End Try
    End Sub

#Region "menu strip and its controls"

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click

        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Try
            ' Opens the help file that sits next to the executable through its file association. A
            ' missing file raises an exception that is passed to DE.
            Process.Start(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\SquadLead.chm")
        Catch x As Exception
            DE(x)
        End Try
    End Sub

    Private Sub ConnectAnotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectAnotherToolStripMenuItem.Click
        Try
            ' Answering No keeps the connection and all open windows.
            If MsgBox("Do you really want to close the current connection, and " & vbCrLf & _
                      "connect to new server?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            For Each xfrm As Form In Me.MdiChildren
                ' Every child form is closed before the connection goes down, so none of them
                ' keeps working against a closed CON.
                xfrm.Close()

            Next
            CON.Close()
            ' The session is reset to the undefined role with no project, every control is turned
            ' off, and the Login form is shown owned by this window.
            UserIs = UserType.Undefined
            Selected_project = ""
            EnableDisable()
            Login.Show(Me)
        Catch x As Exception
            DE(x)
        End Try
    End Sub

#End Region

    Private Sub butAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbout.Click
        Try
            System.Diagnostics.Process.Start(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\SquadLead.chm")
        Catch x As Exception
            DE(x)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every file directly in TEMP_DIR_PATH; subfolders are not touched. With errors
    ''' ignored, a locked file is skipped and the loop moves on. An empty folder gives an upper
    ''' bound of -1, so the loop does not run.
    ''' </summary>
    Private Sub ClearTempDir()
        On Error Resume Next
        Dim fs() As String
        Dim I As Integer
        fs = IO.Directory.GetFiles(TEMP_DIR_PATH)
        For I = 0 To fs.GetUpperBound(0)
            Kill(fs(I))
        Next
    End Sub

    Private Sub ToggleToolboxAlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleToolboxAlignToolStripMenuItem.Click
        ' The toolboxes swap sides in pairs: Dockabletoolbar1 with Splitter2, and Dockabletoolbar2
        ' with Splitter1. Each splitter stays beside its own toolbar.
        If Dockabletoolbar1.Dock = DockStyle.Left Then
            Dockabletoolbar1.Dock = DockStyle.Right
            Dockabletoolbar2.Dock = DockStyle.Left
            Splitter1.Dock = DockStyle.Left
            Splitter2.Dock = DockStyle.Right
            ' The stored value is the new dock of Dockabletoolbar1.
            My.Settings.Toolbardock = DockStyle.Right
        Else
            Dockabletoolbar1.Dock = DockStyle.Left
            Splitter2.Dock = DockStyle.Left
            Dockabletoolbar2.Dock = DockStyle.Right
            Splitter1.Dock = DockStyle.Right
            My.Settings.Toolbardock = DockStyle.Left
        End If
    End Sub

    Private Sub TaskReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only one ConsolidatedReport is kept, matched by type. A new one is maximised and filled
        ' after it is shown.
        For Each ofrm As Form In Me.MdiChildren
            If TypeOf ofrm Is ConsolidatedReport Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim Ntask As New ConsolidatedReport(False)
        Ntask.MdiParent = Me
        Ntask.Show()
        Ntask.WindowState = FormWindowState.Maximized
        Ntask.RefreshContents()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only one DeletableItems child is kept, matched by type. Any open DeletableItems is
        ' reused, whatever kind of item it was created for.
        For Each ofrm As Form In Me.MdiChildren
            If TypeOf ofrm Is DeletableItems Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        ' The deletion list is built for tasks and filled after it is shown.
        Dim newChild As New DeletableItems(ControlType.Tasks)
        newChild.MdiParent = Me
        newChild.Show()
        newChild.WindowState = FormWindowState.Maximized
        newChild.RefreshContents()
    End Sub

    Private Sub TaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butTask_Click(sender, e)
    End Sub

    Private Sub ModulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butModules_Click(sender, e)
    End Sub

    Private Sub VariablesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VariablesToolStripMenuItem.Click
        butVariables_Click(sender, e)
    End Sub

    Private Sub QueryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryToolStripMenuItem.Click
        butView_Click(sender, e)
    End Sub

    Private Sub TasksToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TaskReportToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub TasksToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TasksToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub ProjectsAndUsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectsAndUsersToolStripMenuItem.Click
        butSettings_Click(sender, e)
    End Sub


    Private Sub ResetPasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetPasswordToolStripMenuItem.Click
        butChangepwd_Click(sender, e)
    End Sub


    Private Sub ToggleToolboxAlignToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleToolboxAlignToolStripMenuItem.Click
    End Sub

    Private Sub FontsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontsToolStripMenuItem.Click
        FontSettings.ShowDialog()
    End Sub

    Private Sub butBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBackup.Click
        ' Only one BackupnRestore child is kept. Unlike most children it opens in normal size
        ' instead of maximised.
        For Each ofrm As Form In Me.MdiChildren

            If TypeOf ofrm Is BackupnRestore Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim newChild As New BackupnRestore
        newChild.MdiParent = Me
        newChild.Show()
        newChild.WindowState = FormWindowState.Normal

    End Sub

    Private Sub UserInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserInformationToolStripMenuItem.Click
        ' A new modal UserInformation dialog is created on each click.
        Dim newUser As New UserInformation
        newUser.ShowDialog()
    End Sub

    Friend Sub AddaNode(ByVal ttype As ControlType, ByVal nd As System.Windows.Forms.TreeNode)
        Select Case ttype
            Case ControlType.Tasks
        End Select
    End Sub

    Private Sub butRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefresh.Click
        ' Reloads the tree, today's meetings, documents and notes. The meeting reload here is
        ' called directly, while the other two go through the helpers that check
        ' FH.DocumentsAndMeetings.
        tvwTasks.RefreshModules()
        DocumentList1.LoadTodaysMeetings()
        RefreshDocs()
        RefreshNotes()
    End Sub

    Private Sub butProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProjects.Click
        Try
            ' The selector starts from the current project. ProjectChanged runs whatever the
            ' dialog returns, so closing without a choice re-applies the current project and
            ' reloads everything.
            Dim prj As New ProjectSelector(Selected_project)
            prj.ShowDialog()
            ProjectChanged()
        Catch x As Exception
            DE(x)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    
    Private Sub DeleteMeetingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMeetingToolStripMenuItem1.Click
    End Sub

    Private Sub MeetingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each ofrm As Form In Me.MdiChildren
            ' An open MeetingList is reused, but it is only shown, not activated, so it may stay
            ' behind other children.
            If TypeOf ofrm Is MeetingList Then
                ofrm.Show()
                Exit Sub
            End If
        Next
        Dim mlist As New MeetingList
        mlist.MdiParent = Me
        mlist.Show()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butMeeting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMeeting.Click
        MeetingsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub Splitter2_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs)

    End Sub

    Private Sub butgraphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butgraphs.Click
        For Each ofrm As Form In Me.MdiChildren
            If TypeOf ofrm Is Graphs Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim newChild As New Graphs
        newChild.MdiParent = Me
        newChild.Show()
        newChild.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub butWorkDist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWorkDist.Click

        ' Unlike the other toolbar children, a new WorkDistribution opens on each click.
        Dim newchild As New WorkDistribution
        ' The month is written without a leading zero, so month 3 gives "3-" followed by the
        ' four-digit year.
        newchild.MonthYear1.Date = Date.Now.Month & "-" & Date.Now.Year.ToString

        newchild.MdiParent = Me

        newchild.Show()
    End Sub

    Private Sub ToolStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ToolStrip1.Paint
        ' Paints the tool strip background as a top-to-bottom purple-to-pink gradient over its
        ' client area. A new brush is made and disposed on each paint.
        Dim backBrush As New System.Drawing.Drawing2D.LinearGradientBrush(CType(sender, ToolStrip).ClientRectangle, Color.Purple, Color.Pink, Drawing2D.LinearGradientMode.Vertical)
        e.Graphics.FillRectangle(backBrush, sender.ClientRectangle)
        backBrush.Dispose()
    End Sub

    Private Sub butDocTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDocTypes.Click

        For Each ofrm As Form In Me.MdiChildren
            ' Reuse depends on DocmentTypes carrying the caption "DocumentTypes".
            If ofrm.Text = "DocumentTypes" Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewChild As New DocmentTypes
        NewChild.MdiParent = Me
        NewChild.Show()

    End Sub

    Private Sub NewTaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTaskToolStripMenuItem.Click
        ' Unlike butTask_Click, this menu path presets no module and parents the form to newMain
        ' rather than Me.
        Dim NewChild As New TaskEntry
        NewChild.MdiParent = newMain
        NewChild.Show()

    End Sub

    Private Sub ReportOnTasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportOnTasksToolStripMenuItem.Click

        ' Unlike TaskReportToolStripMenuItem_Click, this opens a new report on each click and does
        ' not call RefreshContents.
        Dim Ntask As New ConsolidatedReport(False)
        Ntask.MdiParent = newMain
        Ntask.Show()

    End Sub

    Private Sub ModulesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModulesToolStripMenuItem.Click

        ' Here existing Modules forms are searched among newMain's children by type, while
        ' butModules_Click searches Me by caption.
        For Each ofrm As Form In newMain.MdiChildren
            If TypeOf ofrm Is Modules Then
                ofrm.Activate()

                Exit Sub
            End If
        Next
        Dim NewChild As New Modules
        NewChild.MdiParent = newMain
        NewChild.Show()

    End Sub

    Private Sub DeleteSelectedtasksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedtasksToolStripMenuItem.Click
        ' A new deletion form is opened on each click, without the reuse check or RefreshContents
        ' call made in TasksToolStripMenuItem_Click.
        Dim delItems As New DeletableItems(ControlType.Tasks)
        delItems.MdiParent = newMain
        delItems.Show()
    End Sub

    Private Sub ScheduleAMeetingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduleAMeetingToolStripMenuItem.Click
        ' A new MeetingEdit is created with argument 0 on each click.
        Dim mtI As New MeetingEdit(0)
        mtI.MdiParent = newMain
        mtI.Show()

    End Sub

    Private Sub CalendarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarToolStripMenuItem.Click
        ' Only one MeetingList is kept among newMain's children. An open one is activated.
        For Each ofrm As Form In newMain.MdiChildren
            If TypeOf ofrm Is MeetingList Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim mlist As New MeetingList
        mlist.MdiParent = newMain
        mlist.Show()
    End Sub

    Private Sub BackupRestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupRestoreToolStripMenuItem.Click
        butBackup_Click(sender, e)
    End Sub

    Private Sub DocumentTypesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentTypesToolStripMenuItem.Click
        butDocTypes_Click(sender, e)
    End Sub

    Private Sub Dockabletoolbar1_Maximized() Handles Dockabletoolbar1.Maximized
        ' Each splitter's visibility follows its own toolbar: Splitter2 belongs with
        ' Dockabletoolbar1 and Splitter1 with Dockabletoolbar2, so a minimised toolbar leaves no
        ' splitter behind.
        Splitter2.Visible = True
    End Sub

    Private Sub Dockabletoolbar1_Minimized() Handles Dockabletoolbar1.Minimized
        Splitter2.Visible = False
    End Sub

    Private Sub Dockabletoolbar2_Maximized() Handles Dockabletoolbar2.Maximized
        Splitter1.Visible = True
    End Sub

    Private Sub Dockabletoolbar2_Minimized() Handles Dockabletoolbar2.Minimized
        Splitter1.Visible = False
    End Sub

    Private Sub butClock_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClock.CheckStateChanged
        ' The clock's label and panel are shown or hidden together.
        If butClock.Checked = True Then
            DocumentList1.Label1.Visible = True
            DocumentList1.Panel1.Visible = True
        Else
            DocumentList1.Panel1.Visible = False
            DocumentList1.Label1.Visible = False
        End If
        ' The choice is saved only after loading, because Load calls this handler directly to
        ' apply the stored value.
        If Not Init Then My.Settings.Clock = butClock.Checked
    End Sub

    Private Sub CustomMenuItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomMenuItemsToolStripMenuItem.Click
        ' Only one CustomText form is kept among newMain's children, matched by type.
        For Each ofrm As Form In newMain.MdiChildren
            If TypeOf ofrm Is CustomText Then
                ofrm.Activate()
                Exit Sub
            End If
        Next
        Dim NewTmp As New CustomText
        NewTmp.MdiParent = newMain
        NewTmp.Show()
    End Sub

End Class
