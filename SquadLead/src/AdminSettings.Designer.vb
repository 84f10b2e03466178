<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbpUsers = New System.Windows.Forms.TabPage()
        Me.tbpProjects = New System.Windows.Forms.TabPage()
        Me.tbpResources = New System.Windows.Forms.TabPage()
        Me.tbpTypes = New System.Windows.Forms.TabPage()
        Me.lsvUsers = New System.Windows.Forms.ListView()
        Me.colUserID = New System.Windows.Forms.ColumnHeader()
        Me.colEmail = New System.Windows.Forms.ColumnHeader()
        Me.colEnabled = New System.Windows.Forms.ColumnHeader()
        Me.colEnableMail = New System.Windows.Forms.ColumnHeader()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.txtUserID = New SquadLead.DBTextbox()
        Me.lblUserPassword = New System.Windows.Forms.Label()
        Me.txtUserPassword = New SquadLead.DBTextbox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New SquadLead.DBTextbox()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.chkEnableMail = New System.Windows.Forms.CheckBox()
        Me.butAddUser = New System.Windows.Forms.Button()
        Me.butModifyUser = New System.Windows.Forms.Button()
        Me.butDeleteUser = New System.Windows.Forms.Button()
        Me.lsvProjects = New System.Windows.Forms.ListView()
        Me.colProject = New System.Windows.Forms.ColumnHeader()
        Me.colAdministrator = New System.Windows.Forms.ColumnHeader()
        Me.colSMTP = New System.Windows.Forms.ColumnHeader()
        Me.lblProjectID = New System.Windows.Forms.Label()
        Me.txtProjectID = New SquadLead.DBTextbox()
        Me.lblAdministrator = New System.Windows.Forms.Label()
        Me.cboAdministrator = New System.Windows.Forms.ComboBox()
        Me.lblSMTP = New System.Windows.Forms.Label()
        Me.txtSMTP = New SquadLead.DBTextbox()
        Me.butAddProject = New System.Windows.Forms.Button()
        Me.butModifyProject = New System.Windows.Forms.Button()
        Me.butDeleteProject = New System.Windows.Forms.Button()
        Me.lblResProject = New System.Windows.Forms.Label()
        Me.cboResProject = New System.Windows.Forms.ComboBox()
        Me.lsvResources = New System.Windows.Forms.ListView()
        Me.colResUser = New System.Windows.Forms.ColumnHeader()
        Me.colResRole = New System.Windows.Forms.ColumnHeader()
        Me.lblResUser = New System.Windows.Forms.Label()
        Me.cboResUser = New System.Windows.Forms.ComboBox()
        Me.lblRole = New System.Windows.Forms.Label()
        Me.cboRole = New System.Windows.Forms.ComboBox()
        Me.butAddResource = New System.Windows.Forms.Button()
        Me.butDeleteResource = New System.Windows.Forms.Button()
        Me.lblTypeProject = New System.Windows.Forms.Label()
        Me.cboTypeProject = New System.Windows.Forms.ComboBox()
        Me.lstTypes = New System.Windows.Forms.ListBox()
        Me.lblTypeID = New System.Windows.Forms.Label()
        Me.txtTypeID = New SquadLead.DBTextbox()
        Me.butAddType = New System.Windows.Forms.Button()
        Me.butDeleteType = New System.Windows.Forms.Button()
        Me.tabMain.SuspendLayout()
        Me.tbpUsers.SuspendLayout()
        Me.tbpProjects.SuspendLayout()
        Me.tbpResources.SuspendLayout()
        Me.tbpTypes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tbpUsers)
        Me.tabMain.Controls.Add(Me.tbpProjects)
        Me.tabMain.Controls.Add(Me.tbpResources)
        Me.tabMain.Controls.Add(Me.tbpTypes)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Size = New System.Drawing.Size(460, 420)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.TabIndex = 0
        '
        'tbpUsers
        '
        Me.tbpUsers.Controls.Add(Me.lsvUsers)
        Me.tbpUsers.Controls.Add(Me.lblUserID)
        Me.tbpUsers.Controls.Add(Me.txtUserID)
        Me.tbpUsers.Controls.Add(Me.lblUserPassword)
        Me.tbpUsers.Controls.Add(Me.txtUserPassword)
        Me.tbpUsers.Controls.Add(Me.lblEmail)
        Me.tbpUsers.Controls.Add(Me.txtEmail)
        Me.tbpUsers.Controls.Add(Me.chkEnabled)
        Me.tbpUsers.Controls.Add(Me.chkEnableMail)
        Me.tbpUsers.Controls.Add(Me.butAddUser)
        Me.tbpUsers.Controls.Add(Me.butModifyUser)
        Me.tbpUsers.Controls.Add(Me.butDeleteUser)
        Me.tbpUsers.Location = New System.Drawing.Point(4, 22)
        Me.tbpUsers.Size = New System.Drawing.Size(452, 394)
        Me.tbpUsers.UseVisualStyleBackColor = True
        Me.tbpUsers.Name = "tbpUsers"
        Me.tbpUsers.TabIndex = 0
        Me.tbpUsers.Text = "Users"
        '
        'tbpProjects
        '
        Me.tbpProjects.Controls.Add(Me.lsvProjects)
        Me.tbpProjects.Controls.Add(Me.lblProjectID)
        Me.tbpProjects.Controls.Add(Me.txtProjectID)
        Me.tbpProjects.Controls.Add(Me.lblAdministrator)
        Me.tbpProjects.Controls.Add(Me.cboAdministrator)
        Me.tbpProjects.Controls.Add(Me.lblSMTP)
        Me.tbpProjects.Controls.Add(Me.txtSMTP)
        Me.tbpProjects.Controls.Add(Me.butAddProject)
        Me.tbpProjects.Controls.Add(Me.butModifyProject)
        Me.tbpProjects.Controls.Add(Me.butDeleteProject)
        Me.tbpProjects.Location = New System.Drawing.Point(4, 22)
        Me.tbpProjects.Size = New System.Drawing.Size(452, 394)
        Me.tbpProjects.UseVisualStyleBackColor = True
        Me.tbpProjects.Name = "tbpProjects"
        Me.tbpProjects.TabIndex = 1
        Me.tbpProjects.Text = "Projects"
        '
        'tbpResources
        '
        Me.tbpResources.Controls.Add(Me.lblResProject)
        Me.tbpResources.Controls.Add(Me.cboResProject)
        Me.tbpResources.Controls.Add(Me.lsvResources)
        Me.tbpResources.Controls.Add(Me.lblResUser)
        Me.tbpResources.Controls.Add(Me.cboResUser)
        Me.tbpResources.Controls.Add(Me.lblRole)
        Me.tbpResources.Controls.Add(Me.cboRole)
        Me.tbpResources.Controls.Add(Me.butAddResource)
        Me.tbpResources.Controls.Add(Me.butDeleteResource)
        Me.tbpResources.Location = New System.Drawing.Point(4, 22)
        Me.tbpResources.Size = New System.Drawing.Size(452, 394)
        Me.tbpResources.UseVisualStyleBackColor = True
        Me.tbpResources.Name = "tbpResources"
        Me.tbpResources.TabIndex = 2
        Me.tbpResources.Text = "Project resources"
        '
        'tbpTypes
        '
        Me.tbpTypes.Controls.Add(Me.lblTypeProject)
        Me.tbpTypes.Controls.Add(Me.cboTypeProject)
        Me.tbpTypes.Controls.Add(Me.lstTypes)
        Me.tbpTypes.Controls.Add(Me.lblTypeID)
        Me.tbpTypes.Controls.Add(Me.txtTypeID)
        Me.tbpTypes.Controls.Add(Me.butAddType)
        Me.tbpTypes.Controls.Add(Me.butDeleteType)
        Me.tbpTypes.Location = New System.Drawing.Point(4, 22)
        Me.tbpTypes.Size = New System.Drawing.Size(452, 394)
        Me.tbpTypes.UseVisualStyleBackColor = True
        Me.tbpTypes.Name = "tbpTypes"
        Me.tbpTypes.TabIndex = 3
        Me.tbpTypes.Text = "Task types"
        '
        'lsvUsers
        '
        Me.lsvUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colUserID, Me.colEmail, Me.colEnabled, Me.colEnableMail})
        Me.lsvUsers.FullRowSelect = True
        Me.lsvUsers.GridLines = True
        Me.lsvUsers.HideSelection = False
        Me.lsvUsers.Location = New System.Drawing.Point(8, 8)
        Me.lsvUsers.MultiSelect = False
        Me.lsvUsers.Size = New System.Drawing.Size(436, 240)
        Me.lsvUsers.View = System.Windows.Forms.View.Details
        Me.lsvUsers.Name = "lsvUsers"
        Me.lsvUsers.TabIndex = 0
        Me.lsvUsers.UseCompatibleStateImageBehavior = False
        '
        'colUserID
        '
        Me.colUserID.Text = "User ID"
        Me.colUserID.Width = 100
        '
        'colEmail
        '
        Me.colEmail.Text = "E-mail"
        Me.colEmail.Width = 180
        '
        'colEnabled
        '
        Me.colEnabled.Text = "Enabled"
        Me.colEnabled.Width = 60
        '
        'colEnableMail
        '
        Me.colEnableMail.Text = "Mail"
        Me.colEnableMail.Width = 60
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Location = New System.Drawing.Point(8, 256)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.TabIndex = 1
        Me.lblUserID.Text = "&User ID"
        '
        'txtUserID
        '
        Me.txtUserID.Location = New System.Drawing.Point(8, 272)
        Me.txtUserID.MaxLength = 20
        Me.txtUserID.Size = New System.Drawing.Size(100, 20)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.TabIndex = 2
        Me.txtUserID.TextAsIs = ""
        '
        'lblUserPassword
        '
        Me.lblUserPassword.AutoSize = True
        Me.lblUserPassword.Location = New System.Drawing.Point(116, 256)
        Me.lblUserPassword.Name = "lblUserPassword"
        Me.lblUserPassword.TabIndex = 3
        Me.lblUserPassword.Text = "&Password"
        '
        'txtUserPassword
        '
        Me.txtUserPassword.Location = New System.Drawing.Point(116, 272)
        Me.txtUserPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.TabIndex = 4
        Me.txtUserPassword.TextAsIs = ""
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(224, 256)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 5
        Me.lblEmail.Text = "&E-mail"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(224, 272)
        Me.txtEmail.Size = New System.Drawing.Size(220, 20)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.TabIndex = 6
        Me.txtEmail.TextAsIs = ""
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnabled.Checked = True
        Me.chkEnabled.Location = New System.Drawing.Point(8, 302)
        Me.chkEnabled.UseVisualStyleBackColor = True
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.TabIndex = 7
        Me.chkEnabled.Text = "E&nabled"
        '
        'chkEnableMail
        '
        Me.chkEnableMail.AutoSize = True
        Me.chkEnableMail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableMail.Checked = True
        Me.chkEnableMail.Location = New System.Drawing.Point(116, 302)
        Me.chkEnableMail.UseVisualStyleBackColor = True
        Me.chkEnableMail.Name = "chkEnableMail"
        Me.chkEnableMail.TabIndex = 8
        Me.chkEnableMail.Text = "Send &mail"
        '
        'butAddUser
        '
        Me.butAddUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddUser.Location = New System.Drawing.Point(8, 332)
        Me.butAddUser.Size = New System.Drawing.Size(133, 27)
        Me.butAddUser.UseVisualStyleBackColor = True
        Me.butAddUser.Name = "butAddUser"
        Me.butAddUser.TabIndex = 9
        Me.butAddUser.Text = "&Add user"
        '
        'butModifyUser
        '
        Me.butModifyUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butModifyUser.Location = New System.Drawing.Point(156, 332)
        Me.butModifyUser.Size = New System.Drawing.Size(133, 27)
        Me.butModifyUser.UseVisualStyleBackColor = True
        Me.butModifyUser.Name = "butModifyUser"
        Me.butModifyUser.TabIndex = 10
        Me.butModifyUser.Text = "M&odify user"
        '
        'butDeleteUser
        '
        Me.butDeleteUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butDeleteUser.Location = New System.Drawing.Point(304, 332)
        Me.butDeleteUser.Size = New System.Drawing.Size(133, 27)
        Me.butDeleteUser.UseVisualStyleBackColor = True
        Me.butDeleteUser.Name = "butDeleteUser"
        Me.butDeleteUser.TabIndex = 11
        Me.butDeleteUser.Text = "&Delete user"
        '
        'lsvProjects
        '
        Me.lsvProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProject, Me.colAdministrator, Me.colSMTP})
        Me.lsvProjects.FullRowSelect = True
        Me.lsvProjects.GridLines = True
        Me.lsvProjects.HideSelection = False
        Me.lsvProjects.Location = New System.Drawing.Point(8, 8)
        Me.lsvProjects.MultiSelect = False
        Me.lsvProjects.Size = New System.Drawing.Size(436, 240)
        Me.lsvProjects.View = System.Windows.Forms.View.Details
        Me.lsvProjects.Name = "lsvProjects"
        Me.lsvProjects.TabIndex = 0
        Me.lsvProjects.UseCompatibleStateImageBehavior = False
        '
        'colProject
        '
        Me.colProject.Text = "Project"
        Me.colProject.Width = 120
        '
        'colAdministrator
        '
        Me.colAdministrator.Text = "Administrator"
        Me.colAdministrator.Width = 120
        '
        'colSMTP
        '
        Me.colSMTP.Text = "SMTP (host,Y|N,port)"
        Me.colSMTP.Width = 180
        '
        'lblProjectID
        '
        Me.lblProjectID.AutoSize = True
        Me.lblProjectID.Location = New System.Drawing.Point(8, 256)
        Me.lblProjectID.Name = "lblProjectID"
        Me.lblProjectID.TabIndex = 1
        Me.lblProjectID.Text = "&Project"
        '
        'txtProjectID
        '
        Me.txtProjectID.Location = New System.Drawing.Point(8, 272)
        Me.txtProjectID.MaxLength = 20
        Me.txtProjectID.Size = New System.Drawing.Size(120, 20)
        Me.txtProjectID.Name = "txtProjectID"
        Me.txtProjectID.TabIndex = 2
        Me.txtProjectID.TextAsIs = ""
        '
        'lblAdministrator
        '
        Me.lblAdministrator.AutoSize = True
        Me.lblAdministrator.Location = New System.Drawing.Point(136, 256)
        Me.lblAdministrator.Name = "lblAdministrator"
        Me.lblAdministrator.TabIndex = 3
        Me.lblAdministrator.Text = "&Administrator"
        '
        'cboAdministrator
        '
        Me.cboAdministrator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdministrator.FormattingEnabled = True
        Me.cboAdministrator.Location = New System.Drawing.Point(136, 272)
        Me.cboAdministrator.Size = New System.Drawing.Size(120, 21)
        Me.cboAdministrator.Name = "cboAdministrator"
        Me.cboAdministrator.TabIndex = 4
        '
        'lblSMTP
        '
        Me.lblSMTP.AutoSize = True
        Me.lblSMTP.Location = New System.Drawing.Point(264, 256)
        Me.lblSMTP.Name = "lblSMTP"
        Me.lblSMTP.TabIndex = 5
        Me.lblSMTP.Text = "&SMTP (host,Y|N,port)"
        '
        'txtSMTP
        '
        Me.txtSMTP.Location = New System.Drawing.Point(264, 272)
        Me.txtSMTP.Size = New System.Drawing.Size(180, 20)
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.TabIndex = 6
        Me.txtSMTP.TextAsIs = ""
        '
        'butAddProject
        '
        Me.butAddProject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddProject.Location = New System.Drawing.Point(8, 332)
        Me.butAddProject.Size = New System.Drawing.Size(133, 27)
        Me.butAddProject.UseVisualStyleBackColor = True
        Me.butAddProject.Name = "butAddProject"
        Me.butAddProject.TabIndex = 7
        Me.butAddProject.Text = "Add &project"
        '
        'butModifyProject
        '
        Me.butModifyProject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butModifyProject.Location = New System.Drawing.Point(156, 332)
        Me.butModifyProject.Size = New System.Drawing.Size(133, 27)
        Me.butModifyProject.UseVisualStyleBackColor = True
        Me.butModifyProject.Name = "butModifyProject"
        Me.butModifyProject.TabIndex = 8
        Me.butModifyProject.Text = "M&odify project"
        '
        'butDeleteProject
        '
        Me.butDeleteProject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butDeleteProject.Location = New System.Drawing.Point(304, 332)
        Me.butDeleteProject.Size = New System.Drawing.Size(133, 27)
        Me.butDeleteProject.UseVisualStyleBackColor = True
        Me.butDeleteProject.Name = "butDeleteProject"
        Me.butDeleteProject.TabIndex = 9
        Me.butDeleteProject.Text = "&Delete project"
        '
        'lblResProject
        '
        Me.lblResProject.AutoSize = True
        Me.lblResProject.Location = New System.Drawing.Point(8, 8)
        Me.lblResProject.Name = "lblResProject"
        Me.lblResProject.TabIndex = 0
        Me.lblResProject.Text = "&Project"
        '
        'cboResProject
        '
        Me.cboResProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResProject.FormattingEnabled = True
        Me.cboResProject.Location = New System.Drawing.Point(64, 5)
        Me.cboResProject.Size = New System.Drawing.Size(160, 21)
        Me.cboResProject.Name = "cboResProject"
        Me.cboResProject.TabIndex = 1
        '
        'lsvResources
        '
        Me.lsvResources.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colResUser, Me.colResRole})
        Me.lsvResources.FullRowSelect = True
        Me.lsvResources.GridLines = True
        Me.lsvResources.HideSelection = False
        Me.lsvResources.Location = New System.Drawing.Point(8, 34)
        Me.lsvResources.MultiSelect = False
        Me.lsvResources.Size = New System.Drawing.Size(436, 214)
        Me.lsvResources.View = System.Windows.Forms.View.Details
        Me.lsvResources.Name = "lsvResources"
        Me.lsvResources.TabIndex = 2
        Me.lsvResources.UseCompatibleStateImageBehavior = False
        '
        'colResUser
        '
        Me.colResUser.Text = "User"
        Me.colResUser.Width = 200
        '
        'colResRole
        '
        Me.colResRole.Text = "Role"
        Me.colResRole.Width = 100
        '
        'lblResUser
        '
        Me.lblResUser.AutoSize = True
        Me.lblResUser.Location = New System.Drawing.Point(8, 256)
        Me.lblResUser.Name = "lblResUser"
        Me.lblResUser.TabIndex = 3
        Me.lblResUser.Text = "&User"
        '
        'cboResUser
        '
        Me.cboResUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResUser.FormattingEnabled = True
        Me.cboResUser.Location = New System.Drawing.Point(8, 272)
        Me.cboResUser.Size = New System.Drawing.Size(160, 21)
        Me.cboResUser.Name = "cboResUser"
        Me.cboResUser.TabIndex = 4
        '
        'lblRole
        '
        Me.lblRole.AutoSize = True
        Me.lblRole.Location = New System.Drawing.Point(176, 256)
        Me.lblRole.Name = "lblRole"
        Me.lblRole.TabIndex = 5
        Me.lblRole.Text = "&Role"
        '
        'cboRole
        '
        Me.cboRole.Items.AddRange(New Object() {"MADM", "LEAD", "PUSR", "USER"})
        Me.cboRole.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRole.FormattingEnabled = True
        Me.cboRole.Location = New System.Drawing.Point(176, 272)
        Me.cboRole.Size = New System.Drawing.Size(80, 21)
        Me.cboRole.Name = "cboRole"
        Me.cboRole.TabIndex = 6
        '
        'butAddResource
        '
        Me.butAddResource.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddResource.Location = New System.Drawing.Point(8, 332)
        Me.butAddResource.Size = New System.Drawing.Size(133, 27)
        Me.butAddResource.UseVisualStyleBackColor = True
        Me.butAddResource.Name = "butAddResource"
        Me.butAddResource.TabIndex = 7
        Me.butAddResource.Text = "&Add resource"
        '
        'butDeleteResource
        '
        Me.butDeleteResource.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butDeleteResource.Location = New System.Drawing.Point(156, 332)
        Me.butDeleteResource.Size = New System.Drawing.Size(133, 27)
        Me.butDeleteResource.UseVisualStyleBackColor = True
        Me.butDeleteResource.Name = "butDeleteResource"
        Me.butDeleteResource.TabIndex = 8
        Me.butDeleteResource.Text = "&Delete resource"
        '
        'lblTypeProject
        '
        Me.lblTypeProject.AutoSize = True
        Me.lblTypeProject.Location = New System.Drawing.Point(8, 8)
        Me.lblTypeProject.Name = "lblTypeProject"
        Me.lblTypeProject.TabIndex = 0
        Me.lblTypeProject.Text = "&Project"
        '
        'cboTypeProject
        '
        Me.cboTypeProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeProject.FormattingEnabled = True
        Me.cboTypeProject.Location = New System.Drawing.Point(64, 5)
        Me.cboTypeProject.Size = New System.Drawing.Size(160, 21)
        Me.cboTypeProject.Name = "cboTypeProject"
        Me.cboTypeProject.TabIndex = 1
        '
        'lstTypes
        '
        Me.lstTypes.FormattingEnabled = True
        Me.lstTypes.Location = New System.Drawing.Point(8, 34)
        Me.lstTypes.Size = New System.Drawing.Size(436, 212)
        Me.lstTypes.Name = "lstTypes"
        Me.lstTypes.TabIndex = 2
        '
        'lblTypeID
        '
        Me.lblTypeID.AutoSize = True
        Me.lblTypeID.Location = New System.Drawing.Point(8, 256)
        Me.lblTypeID.Name = "lblTypeID"
        Me.lblTypeID.TabIndex = 3
        Me.lblTypeID.Text = "&Task type"
        '
        'txtTypeID
        '
        Me.txtTypeID.Location = New System.Drawing.Point(8, 272)
        Me.txtTypeID.MaxLength = 20
        Me.txtTypeID.Size = New System.Drawing.Size(160, 20)
        Me.txtTypeID.Name = "txtTypeID"
        Me.txtTypeID.TabIndex = 4
        Me.txtTypeID.TextAsIs = ""
        '
        'butAddType
        '
        Me.butAddType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddType.Location = New System.Drawing.Point(8, 332)
        Me.butAddType.Size = New System.Drawing.Size(133, 27)
        Me.butAddType.UseVisualStyleBackColor = True
        Me.butAddType.Name = "butAddType"
        Me.butAddType.TabIndex = 5
        Me.butAddType.Text = "&Add task type"
        '
        'butDeleteType
        '
        Me.butDeleteType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butDeleteType.Location = New System.Drawing.Point(156, 332)
        Me.butDeleteType.Size = New System.Drawing.Size(133, 27)
        Me.butDeleteType.UseVisualStyleBackColor = True
        Me.butDeleteType.Name = "butDeleteType"
        Me.butDeleteType.TabIndex = 6
        Me.butDeleteType.Text = "&Delete task type"
        '
        'AdminSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 420)
        Me.Controls.Add(Me.tabMain)
        Me.Name = "AdminSettings"
        Me.Text = "Settings"
        Me.tbpUsers.ResumeLayout(False)
        Me.tbpUsers.PerformLayout()
        Me.tbpProjects.ResumeLayout(False)
        Me.tbpProjects.PerformLayout()
        Me.tbpResources.ResumeLayout(False)
        Me.tbpResources.PerformLayout()
        Me.tbpTypes.ResumeLayout(False)
        Me.tbpTypes.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpUsers As System.Windows.Forms.TabPage
    Friend WithEvents tbpProjects As System.Windows.Forms.TabPage
    Friend WithEvents tbpResources As System.Windows.Forms.TabPage
    Friend WithEvents tbpTypes As System.Windows.Forms.TabPage
    Friend WithEvents lsvUsers As System.Windows.Forms.ListView
    Friend WithEvents colUserID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEnabled As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEnableMail As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtUserID As SquadLead.DBTextbox
    Friend WithEvents lblUserPassword As System.Windows.Forms.Label
    Friend WithEvents txtUserPassword As SquadLead.DBTextbox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As SquadLead.DBTextbox
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableMail As System.Windows.Forms.CheckBox
    Friend WithEvents butAddUser As System.Windows.Forms.Button
    Friend WithEvents butModifyUser As System.Windows.Forms.Button
    Friend WithEvents butDeleteUser As System.Windows.Forms.Button
    Friend WithEvents lsvProjects As System.Windows.Forms.ListView
    Friend WithEvents colProject As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAdministrator As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSMTP As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblProjectID As System.Windows.Forms.Label
    Friend WithEvents txtProjectID As SquadLead.DBTextbox
    Friend WithEvents lblAdministrator As System.Windows.Forms.Label
    Friend WithEvents cboAdministrator As System.Windows.Forms.ComboBox
    Friend WithEvents lblSMTP As System.Windows.Forms.Label
    Friend WithEvents txtSMTP As SquadLead.DBTextbox
    Friend WithEvents butAddProject As System.Windows.Forms.Button
    Friend WithEvents butModifyProject As System.Windows.Forms.Button
    Friend WithEvents butDeleteProject As System.Windows.Forms.Button
    Friend WithEvents lblResProject As System.Windows.Forms.Label
    Friend WithEvents cboResProject As System.Windows.Forms.ComboBox
    Friend WithEvents lsvResources As System.Windows.Forms.ListView
    Friend WithEvents colResUser As System.Windows.Forms.ColumnHeader
    Friend WithEvents colResRole As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblResUser As System.Windows.Forms.Label
    Friend WithEvents cboResUser As System.Windows.Forms.ComboBox
    Friend WithEvents lblRole As System.Windows.Forms.Label
    Friend WithEvents cboRole As System.Windows.Forms.ComboBox
    Friend WithEvents butAddResource As System.Windows.Forms.Button
    Friend WithEvents butDeleteResource As System.Windows.Forms.Button
    Friend WithEvents lblTypeProject As System.Windows.Forms.Label
    Friend WithEvents cboTypeProject As System.Windows.Forms.ComboBox
    Friend WithEvents lstTypes As System.Windows.Forms.ListBox
    Friend WithEvents lblTypeID As System.Windows.Forms.Label
    Friend WithEvents txtTypeID As SquadLead.DBTextbox
    Friend WithEvents butAddType As System.Windows.Forms.Button
    Friend WithEvents butDeleteType As System.Windows.Forms.Button

End Class
