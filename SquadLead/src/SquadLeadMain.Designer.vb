<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SquadLeadMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SquadLeadMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectAnotherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportOnTasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteSelectedtasksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeetingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleAMeetingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OthersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VariablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsAndUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentTypesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomMenuItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToggleToolboxAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.butRefresh = New System.Windows.Forms.ToolStripButton()
        Me.butTask = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.butModules = New System.Windows.Forms.ToolStripButton()
        Me.butDocTypes = New System.Windows.Forms.ToolStripButton()
        Me.butVariables = New System.Windows.Forms.ToolStripButton()
        Me.butMeeting = New System.Windows.Forms.ToolStripButton()
        Me.butClock = New System.Windows.Forms.ToolStripButton()
        Me.butgraphs = New System.Windows.Forms.ToolStripButton()
        Me.butWorkDist = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.butChangepwd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.butBackup = New System.Windows.Forms.ToolStripButton()
        Me.butSettings = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.butAbout = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblProjSelected = New System.Windows.Forms.ToolStripLabel()
        Me.butProjects = New System.Windows.Forms.ToolStripButton()
        Me.ctxMeetings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewMeetingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepeatOccurenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMeetingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMeetingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tlstpIMG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlstpStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlstpMailStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlstpDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Dockabletoolbar2 = New SquadLead.DockableToolbox()
        Me.DocumentList1 = New SquadLead.DocumentMeetingsnNotes()
        Me.Dockabletoolbar1 = New SquadLead.DockableToolbox()
        Me.tlbLeft = New Silver.UI.ToolBox()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ctxMeetings.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.TasksToolStripMenuItem, Me.MeetingsToolStripMenuItem, Me.OthersToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(905, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectAnotherToolStripMenuItem, Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ConnectAnotherToolStripMenuItem
        '
        Me.ConnectAnotherToolStripMenuItem.Name = "ConnectAnotherToolStripMenuItem"
        Me.ConnectAnotherToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ConnectAnotherToolStripMenuItem.Text = "&Connect another"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'TasksToolStripMenuItem
        '
        Me.TasksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTaskToolStripMenuItem, Me.ReportOnTasksToolStripMenuItem, Me.ModulesToolStripMenuItem, Me.ToolStripMenuItem2, Me.DeleteSelectedtasksToolStripMenuItem})
        Me.TasksToolStripMenuItem.Name = "TasksToolStripMenuItem"
        Me.TasksToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.TasksToolStripMenuItem.Text = "&Tasks"
        '
        'NewTaskToolStripMenuItem
        '
        Me.NewTaskToolStripMenuItem.Enabled = False
        Me.NewTaskToolStripMenuItem.Name = "NewTaskToolStripMenuItem"
        Me.NewTaskToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NewTaskToolStripMenuItem.Text = "&New task"
        '
        'ReportOnTasksToolStripMenuItem
        '
        Me.ReportOnTasksToolStripMenuItem.Enabled = False
        Me.ReportOnTasksToolStripMenuItem.Name = "ReportOnTasksToolStripMenuItem"
        Me.ReportOnTasksToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ReportOnTasksToolStripMenuItem.Text = "&Report on tasks"
        '
        'ModulesToolStripMenuItem
        '
        Me.ModulesToolStripMenuItem.Enabled = False
        Me.ModulesToolStripMenuItem.Name = "ModulesToolStripMenuItem"
        Me.ModulesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ModulesToolStripMenuItem.Text = "&Modules"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 6)
        '
        'DeleteSelectedtasksToolStripMenuItem
        '
        Me.DeleteSelectedtasksToolStripMenuItem.Enabled = False
        Me.DeleteSelectedtasksToolStripMenuItem.Name = "DeleteSelectedtasksToolStripMenuItem"
        Me.DeleteSelectedtasksToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DeleteSelectedtasksToolStripMenuItem.Text = "Delete selected &tasks"
        '
        'MeetingsToolStripMenuItem
        '
        Me.MeetingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScheduleAMeetingToolStripMenuItem, Me.CalendarToolStripMenuItem})
        Me.MeetingsToolStripMenuItem.Name = "MeetingsToolStripMenuItem"
        Me.MeetingsToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.MeetingsToolStripMenuItem.Text = "&Meetings"
        '
        'ScheduleAMeetingToolStripMenuItem
        '
        Me.ScheduleAMeetingToolStripMenuItem.Enabled = False
        Me.ScheduleAMeetingToolStripMenuItem.Name = "ScheduleAMeetingToolStripMenuItem"
        Me.ScheduleAMeetingToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ScheduleAMeetingToolStripMenuItem.Text = "&Schedule a meeting"
        '
        'CalendarToolStripMenuItem
        '
        Me.CalendarToolStripMenuItem.Enabled = False
        Me.CalendarToolStripMenuItem.Name = "CalendarToolStripMenuItem"
        Me.CalendarToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CalendarToolStripMenuItem.Text = "&Calendar"
        '
        'OthersToolStripMenuItem
        '
        Me.OthersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariablesToolStripMenuItem, Me.QueryToolStripMenuItem, Me.ProjectsAndUsersToolStripMenuItem, Me.BackupRestoreToolStripMenuItem, Me.DocumentTypesToolStripMenuItem, Me.CustomMenuItemsToolStripMenuItem})
        Me.OthersToolStripMenuItem.Name = "OthersToolStripMenuItem"
        Me.OthersToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.OthersToolStripMenuItem.Text = "Others"
        '
        'VariablesToolStripMenuItem
        '
        Me.VariablesToolStripMenuItem.Enabled = False
        Me.VariablesToolStripMenuItem.Name = "VariablesToolStripMenuItem"
        Me.VariablesToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.VariablesToolStripMenuItem.Text = "Variables"
        '
        'QueryToolStripMenuItem
        '
        Me.QueryToolStripMenuItem.Enabled = False
        Me.QueryToolStripMenuItem.Name = "QueryToolStripMenuItem"
        Me.QueryToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.QueryToolStripMenuItem.Text = "Query"
        '
        'ProjectsAndUsersToolStripMenuItem
        '
        Me.ProjectsAndUsersToolStripMenuItem.Enabled = False
        Me.ProjectsAndUsersToolStripMenuItem.Name = "ProjectsAndUsersToolStripMenuItem"
        Me.ProjectsAndUsersToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ProjectsAndUsersToolStripMenuItem.Text = "Projects and Users"
        '
        'BackupRestoreToolStripMenuItem
        '
        Me.BackupRestoreToolStripMenuItem.Enabled = False
        Me.BackupRestoreToolStripMenuItem.Name = "BackupRestoreToolStripMenuItem"
        Me.BackupRestoreToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.BackupRestoreToolStripMenuItem.Text = "&Backup restore"
        '
        'DocumentTypesToolStripMenuItem
        '
        Me.DocumentTypesToolStripMenuItem.Enabled = False
        Me.DocumentTypesToolStripMenuItem.Name = "DocumentTypesToolStripMenuItem"
        Me.DocumentTypesToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.DocumentTypesToolStripMenuItem.Text = "&Document types"
        '
        'CustomMenuItemsToolStripMenuItem
        '
        Me.CustomMenuItemsToolStripMenuItem.Enabled = False
        Me.CustomMenuItemsToolStripMenuItem.Name = "CustomMenuItemsToolStripMenuItem"
        Me.CustomMenuItemsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CustomMenuItemsToolStripMenuItem.Text = "&Custom menu items"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetPasswordToolStripMenuItem, Me.ToggleToolboxAlignToolStripMenuItem, Me.FontsToolStripMenuItem, Me.UserInformationToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ResetPasswordToolStripMenuItem
        '
        Me.ResetPasswordToolStripMenuItem.Name = "ResetPasswordToolStripMenuItem"
        Me.ResetPasswordToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ResetPasswordToolStripMenuItem.Text = "&Reset password"
        '
        'ToggleToolboxAlignToolStripMenuItem
        '
        Me.ToggleToolboxAlignToolStripMenuItem.Name = "ToggleToolboxAlignToolStripMenuItem"
        Me.ToggleToolboxAlignToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ToggleToolboxAlignToolStripMenuItem.Text = "&Toggle toolbox align"
        '
        'FontsToolStripMenuItem
        '
        Me.FontsToolStripMenuItem.Name = "FontsToolStripMenuItem"
        Me.FontsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FontsToolStripMenuItem.Text = "&Fonts"
        '
        'UserInformationToolStripMenuItem
        '
        Me.UserInformationToolStripMenuItem.Name = "UserInformationToolStripMenuItem"
        Me.UserInformationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.UserInformationToolStripMenuItem.Text = "&User Information"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butRefresh, Me.butTask, Me.ToolStripSeparator5, Me.butModules, Me.butDocTypes, Me.butVariables, Me.butMeeting, Me.butClock, Me.butgraphs, Me.butWorkDist, Me.ToolStripSeparator1, Me.butView, Me.ToolStripSeparator6, Me.butChangepwd, Me.ToolStripSeparator2, Me.butBackup, Me.butSettings, Me.ToolStripSeparator3, Me.butAbout, Me.ToolStripSeparator4})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(905, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'butRefresh
        '
        Me.butRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butRefresh.Enabled = False
        Me.butRefresh.Image = CType(resources.GetObject("butRefresh.Image"), System.Drawing.Image)
        Me.butRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(23, 22)
        Me.butRefresh.ToolTipText = "Refresh items"
        '
        'butTask
        '
        Me.butTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butTask.Enabled = False
        Me.butTask.Image = CType(resources.GetObject("butTask.Image"), System.Drawing.Image)
        Me.butTask.ImageTransparentColor = System.Drawing.Color.Black
        Me.butTask.Name = "butTask"
        Me.butTask.Size = New System.Drawing.Size(23, 22)
        Me.butTask.Text = "New Task"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'butModules
        '
        Me.butModules.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butModules.Enabled = False
        Me.butModules.Image = CType(resources.GetObject("butModules.Image"), System.Drawing.Image)
        Me.butModules.ImageTransparentColor = System.Drawing.Color.Black
        Me.butModules.Name = "butModules"
        Me.butModules.Size = New System.Drawing.Size(23, 22)
        Me.butModules.Text = "Modules"
        '
        'butDocTypes
        '
        Me.butDocTypes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butDocTypes.Enabled = False
        Me.butDocTypes.Image = CType(resources.GetObject("butDocTypes.Image"), System.Drawing.Image)
        Me.butDocTypes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butDocTypes.Name = "butDocTypes"
        Me.butDocTypes.Size = New System.Drawing.Size(23, 22)
        Me.butDocTypes.ToolTipText = "Document folders"
        '
        'butVariables
        '
        Me.butVariables.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butVariables.Enabled = False
        Me.butVariables.Image = CType(resources.GetObject("butVariables.Image"), System.Drawing.Image)
        Me.butVariables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butVariables.Name = "butVariables"
        Me.butVariables.Size = New System.Drawing.Size(23, 22)
        Me.butVariables.Text = "Variables"
        '
        'butMeeting
        '
        Me.butMeeting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butMeeting.Enabled = False
        Me.butMeeting.Image = CType(resources.GetObject("butMeeting.Image"), System.Drawing.Image)
        Me.butMeeting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butMeeting.Name = "butMeeting"
        Me.butMeeting.Size = New System.Drawing.Size(23, 22)
        Me.butMeeting.ToolTipText = "Meetings"
        '
        'butClock
        '
        Me.butClock.Checked = True
        Me.butClock.CheckOnClick = True
        Me.butClock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.butClock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butClock.Enabled = False
        Me.butClock.Image = My.Resources.Resources.clock
        Me.butClock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butClock.Name = "butClock"
        Me.butClock.Size = New System.Drawing.Size(23, 22)
        Me.butClock.ToolTipText = "Show clock"
        '
        'butgraphs
        '
        Me.butgraphs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butgraphs.Enabled = False
        Me.butgraphs.Image = CType(resources.GetObject("butgraphs.Image"), System.Drawing.Image)
        Me.butgraphs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butgraphs.Name = "butgraphs"
        Me.butgraphs.Size = New System.Drawing.Size(23, 22)
        Me.butgraphs.ToolTipText = "Graphical reports"
        '
        'butWorkDist
        '
        Me.butWorkDist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butWorkDist.Enabled = False
        Me.butWorkDist.Image = CType(resources.GetObject("butWorkDist.Image"), System.Drawing.Image)
        Me.butWorkDist.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butWorkDist.Name = "butWorkDist"
        Me.butWorkDist.Size = New System.Drawing.Size(23, 22)
        Me.butWorkDist.Text = "ToolStripButton1"
        Me.butWorkDist.ToolTipText = "Work distribution on resources"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'butView
        '
        Me.butView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butView.Enabled = False
        Me.butView.Image = CType(resources.GetObject("butView.Image"), System.Drawing.Image)
        Me.butView.ImageTransparentColor = System.Drawing.Color.Black
        Me.butView.Name = "butView"
        Me.butView.Size = New System.Drawing.Size(23, 22)
        Me.butView.Text = "View tasks"
        Me.butView.ToolTipText = "Run custom queries"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'butChangepwd
        '
        Me.butChangepwd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butChangepwd.Enabled = False
        Me.butChangepwd.Image = CType(resources.GetObject("butChangepwd.Image"), System.Drawing.Image)
        Me.butChangepwd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butChangepwd.Name = "butChangepwd"
        Me.butChangepwd.Size = New System.Drawing.Size(23, 22)
        Me.butChangepwd.Text = "Change password"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'butBackup
        '
        Me.butBackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butBackup.Enabled = False
        Me.butBackup.Image = CType(resources.GetObject("butBackup.Image"), System.Drawing.Image)
        Me.butBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butBackup.Name = "butBackup"
        Me.butBackup.Size = New System.Drawing.Size(23, 22)
        Me.butBackup.ToolTipText = "Backup and Restore"
        '
        'butSettings
        '
        Me.butSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butSettings.Enabled = False
        Me.butSettings.Image = CType(resources.GetObject("butSettings.Image"), System.Drawing.Image)
        Me.butSettings.ImageTransparentColor = System.Drawing.Color.Black
        Me.butSettings.Name = "butSettings"
        Me.butSettings.Size = New System.Drawing.Size(23, 22)
        Me.butSettings.Text = "Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'butAbout
        '
        Me.butAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butAbout.Image = CType(resources.GetObject("butAbout.Image"), System.Drawing.Image)
        Me.butAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butAbout.Name = "butAbout"
        Me.butAbout.Size = New System.Drawing.Size(23, 22)
        Me.butAbout.ToolTipText = "Help"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "tasks1.ico")
        Me.ImageList1.Images.SetKeyName(1, "bugs.ico")
        Me.ImageList1.Images.SetKeyName(2, "testcases.ico")
        Me.ImageList1.Images.SetKeyName(3, "busreqs.ico")
        Me.ImageList1.Images.SetKeyName(4, "settings.ico")
        Me.ImageList1.Images.SetKeyName(5, "assigned to me.ico")
        Me.ImageList1.Images.SetKeyName(6, "assignedtoothers.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblProjSelected, Me.butProjects})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(905, 25)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblProjSelected
        '
        Me.lblProjSelected.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjSelected.Name = "lblProjSelected"
        Me.lblProjSelected.Size = New System.Drawing.Size(160, 22)
        Me.lblProjSelected.Text = "No Project Selected"
        '
        'butProjects
        '
        Me.butProjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butProjects.Image = CType(resources.GetObject("butProjects.Image"), System.Drawing.Image)
        Me.butProjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butProjects.Name = "butProjects"
        Me.butProjects.Size = New System.Drawing.Size(23, 22)
        Me.butProjects.Text = "ToolStripButton1"
        Me.butProjects.ToolTipText = "Select a project"
        '
        'ctxMeetings
        '
        Me.ctxMeetings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMeetingToolStripMenuItem, Me.RepeatOccurenceToolStripMenuItem, Me.ShowDetailsToolStripMenuItem, Me.DeleteMeetingToolStripMenuItem, Me.DeleteMeetingToolStripMenuItem1})
        Me.ctxMeetings.Name = "ctxMeetings"
        Me.ctxMeetings.Size = New System.Drawing.Size(162, 114)
        '
        'NewMeetingToolStripMenuItem
        '
        Me.NewMeetingToolStripMenuItem.Name = "NewMeetingToolStripMenuItem"
        Me.NewMeetingToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NewMeetingToolStripMenuItem.Text = "&New meeting"
        '
        'RepeatOccurenceToolStripMenuItem
        '
        Me.RepeatOccurenceToolStripMenuItem.Name = "RepeatOccurenceToolStripMenuItem"
        Me.RepeatOccurenceToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RepeatOccurenceToolStripMenuItem.Text = "&Repeat occurence"
        '
        'ShowDetailsToolStripMenuItem
        '
        Me.ShowDetailsToolStripMenuItem.Name = "ShowDetailsToolStripMenuItem"
        Me.ShowDetailsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ShowDetailsToolStripMenuItem.Text = "&Show details"
        '
        'DeleteMeetingToolStripMenuItem
        '
        Me.DeleteMeetingToolStripMenuItem.Name = "DeleteMeetingToolStripMenuItem"
        Me.DeleteMeetingToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.DeleteMeetingToolStripMenuItem.Text = "&Cancel meeting"
        '
        'DeleteMeetingToolStripMenuItem1
        '
        Me.DeleteMeetingToolStripMenuItem1.Name = "DeleteMeetingToolStripMenuItem1"
        Me.DeleteMeetingToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.DeleteMeetingToolStripMenuItem1.Text = "&Delete occurence"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstpIMG, Me.tlstpStatus, Me.tlstpMailStatus, Me.tlstpDate})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 546)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(905, 22)
        Me.StatusStrip.TabIndex = 33
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tlstpIMG
        '
        Me.tlstpIMG.Name = "tlstpIMG"
        Me.tlstpIMG.Size = New System.Drawing.Size(0, 17)
        Me.tlstpIMG.Tag = ""
        '
        'tlstpStatus
        '
        Me.tlstpStatus.Name = "tlstpStatus"
        Me.tlstpStatus.Size = New System.Drawing.Size(824, 17)
        Me.tlstpStatus.Spring = True
        Me.tlstpStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlstpMailStatus
        '
        Me.tlstpMailStatus.DoubleClickEnabled = True
        Me.tlstpMailStatus.Name = "tlstpMailStatus"
        Me.tlstpMailStatus.Size = New System.Drawing.Size(0, 17)
        '
        'tlstpDate
        '
        Me.tlstpDate.IsLink = True
        Me.tlstpDate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.tlstpDate.Name = "tlstpDate"
        Me.tlstpDate.Size = New System.Drawing.Size(66, 17)
        Me.tlstpDate.Text = "By ValviTec"
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(189, 74)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 472)
        Me.Splitter2.TabIndex = 44
        Me.Splitter2.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(690, 74)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 472)
        Me.Splitter1.TabIndex = 47
        Me.Splitter1.TabStop = False
        '
        'Dockabletoolbar2
        '
        Me.Dockabletoolbar2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Dockabletoolbar2.InnerControl = Me.DocumentList1
        Me.Dockabletoolbar2.Location = New System.Drawing.Point(693, 74)
        Me.Dockabletoolbar2.Name = "Dockabletoolbar2"
        Me.Dockabletoolbar2.Size = New System.Drawing.Size(212, 472)
        Me.Dockabletoolbar2.TabIndex = 46
        Me.Dockabletoolbar2.Title = "Documents and notes"
        '
        'DocumentList1
        '
        Me.DocumentList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentList1.Location = New System.Drawing.Point(0, 0)
        Me.DocumentList1.Name = "DocumentList1"
        Me.DocumentList1.Size = New System.Drawing.Size(212, 453)
        Me.DocumentList1.TabIndex = 39
        '
        'Dockabletoolbar1
        '
        Me.Dockabletoolbar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Dockabletoolbar1.InnerControl = Me.tlbLeft
        Me.Dockabletoolbar1.Location = New System.Drawing.Point(0, 74)
        Me.Dockabletoolbar1.Name = "Dockabletoolbar1"
        Me.Dockabletoolbar1.Size = New System.Drawing.Size(189, 472)
        Me.Dockabletoolbar1.TabIndex = 43
        Me.Dockabletoolbar1.Title = "Project items"
        '
        'tlbLeft
        '
        Me.tlbLeft.AllowDrop = True
        Me.tlbLeft.AllowSwappingByDragDrop = True
        Me.tlbLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlbLeft.InitialScrollDelay = 500
        Me.tlbLeft.ItemBackgroundColor = System.Drawing.Color.Empty
        Me.tlbLeft.ItemBorderColor = System.Drawing.Color.Empty
        Me.tlbLeft.ItemHeight = 20
        Me.tlbLeft.ItemHoverColor = System.Drawing.SystemColors.Control
        Me.tlbLeft.ItemHoverTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.ItemNormalColor = System.Drawing.SystemColors.Control
        Me.tlbLeft.ItemNormalTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.ItemSelectedColor = System.Drawing.Color.White
        Me.tlbLeft.ItemSelectedTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.ItemSpacing = 2
        Me.tlbLeft.LargeItemSize = New System.Drawing.Size(64, 64)
        Me.tlbLeft.LayoutDelay = 10
        Me.tlbLeft.Location = New System.Drawing.Point(0, 0)
        Me.tlbLeft.Name = "tlbLeft"
        Me.tlbLeft.ScrollDelay = 30
        Me.tlbLeft.SelectAllTextWhileRenaming = True
        Me.tlbLeft.SelectedTabIndex = -1
        Me.tlbLeft.ShowOnlyOneItemPerRow = False
        Me.tlbLeft.Size = New System.Drawing.Size(189, 453)
        Me.tlbLeft.SmallImageList = Me.ImageList1
        Me.tlbLeft.SmallItemSize = New System.Drawing.Size(32, 32)
        Me.tlbLeft.TabHeight = 18
        Me.tlbLeft.TabHoverTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.TabIndex = 34
        Me.tlbLeft.TabNormalTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.TabSelectedTextColor = System.Drawing.SystemColors.ControlText
        Me.tlbLeft.TabSpacing = 1
        Me.tlbLeft.UseItemColorInRename = False
        '
        'SquadLeadMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImage = My.Resources.Resources.mainimg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(905, 568)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Dockabletoolbar2)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Dockabletoolbar1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "SquadLeadMain"
        Me.Text = "SquadLead"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ctxMeetings.ResumeLayout(False)
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents butModules As System.Windows.Forms.ToolStripButton
    Friend WithEvents butTask As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents butView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents butChangepwd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectAnotherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents butVariables As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OthersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VariablesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjectsAndUsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetPasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleToolboxAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butBackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents UserInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblProjSelected As System.Windows.Forms.ToolStripLabel
    Friend WithEvents butProjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctxMeetings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewMeetingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMeetingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMeetingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepeatOccurenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butMeeting As System.Windows.Forms.ToolStripButton
    Friend WithEvents butgraphs As System.Windows.Forms.ToolStripButton
    Friend WithEvents butWorkDist As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlbLeft As Silver.UI.ToolBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tlstpIMG As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tlstpStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tlstpMailStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tlstpDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DocumentList1 As SquadLead.DocumentMeetingsnNotes
    Friend WithEvents TasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportOnTasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteSelectedtasksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MeetingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleAMeetingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butDocTypes As System.Windows.Forms.ToolStripButton
    Friend WithEvents DocumentTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Dockabletoolbar1 As SquadLead.DockableToolbox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Dockabletoolbar2 As SquadLead.DockableToolbox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents butClock As System.Windows.Forms.ToolStripButton
    Friend WithEvents CustomMenuItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
