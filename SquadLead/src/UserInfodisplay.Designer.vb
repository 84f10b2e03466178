<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserInfodisplay
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserInfodisplay))
        Me.lblType_of_User = New System.Windows.Forms.Label()
        Me.lblCan_Create_Tasks = New System.Windows.Forms.Label()
        Me.lblCan_Create_Modules = New System.Windows.Forms.Label()
        Me.lblCan_Create_Projects = New System.Windows.Forms.Label()
        Me.lblCan_Create_Users = New System.Windows.Forms.Label()
        Me.lblAdmin_Of = New System.Windows.Forms.Label()
        Me.lblLead_Of = New System.Windows.Forms.Label()
        Me.lblPUser_Of = New System.Windows.Forms.Label()
        Me.lblCanCreateVariables = New System.Windows.Forms.Label()
        Me.lblUser_of = New System.Windows.Forms.Label()
        Me.lblCanAddDocs = New System.Windows.Forms.Label()
        Me.lblDocTypes = New System.Windows.Forms.Label()
        Me.lblProjResources = New System.Windows.Forms.Label()
        Me.lblTasktypes = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Yni4Doctypes = New SquadLead.yni4()
        Me.Yni4Documents = New SquadLead.yni4()
        Me.Yni4Variables = New SquadLead.yni4()
        Me.Yni4TaskTypes = New SquadLead.yni4()
        Me.Yni4Projres = New SquadLead.yni4()
        Me.Yni4Users = New SquadLead.yni4()
        Me.Yni4Projects = New SquadLead.yni4()
        Me.Yni4Modules = New SquadLead.yni4()
        Me.Yni4Tasks = New SquadLead.yni4()
        Me.txtUserof = New SquadLead.DBTextbox()
        Me.txtPUserof = New SquadLead.DBTextbox()
        Me.txtLeadof = New SquadLead.DBTextbox()
        Me.txtAdminof = New SquadLead.DBTextbox()
        Me.lblQueries = New System.Windows.Forms.Label()
        Me.Yni4Queries = New SquadLead.yni4()
        Me.lblBackup = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Yni4Meetings = New SquadLead.yni4()
        Me.ynibkp = New SquadLead.YesNoIndicator()
        Me.SuspendLayout()
        '
        'lblType_of_User
        '
        Me.lblType_of_User.AutoSize = True
        Me.lblType_of_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType_of_User.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblType_of_User.Location = New System.Drawing.Point(11, 27)
        Me.lblType_of_User.Name = "lblType_of_User"
        Me.lblType_of_User.Size = New System.Drawing.Size(78, 13)
        Me.lblType_of_User.TabIndex = 1
        Me.lblType_of_User.Text = "Type of user"
        '
        'lblCan_Create_Tasks
        '
        Me.lblCan_Create_Tasks.AutoSize = True
        Me.lblCan_Create_Tasks.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCan_Create_Tasks.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCan_Create_Tasks.Location = New System.Drawing.Point(11, 63)
        Me.lblCan_Create_Tasks.Name = "lblCan_Create_Tasks"
        Me.lblCan_Create_Tasks.Size = New System.Drawing.Size(31, 9)
        Me.lblCan_Create_Tasks.TabIndex = 1
        Me.lblCan_Create_Tasks.Text = "Tasks"
        '
        'lblCan_Create_Modules
        '
        Me.lblCan_Create_Modules.AutoSize = True
        Me.lblCan_Create_Modules.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCan_Create_Modules.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCan_Create_Modules.Location = New System.Drawing.Point(11, 77)
        Me.lblCan_Create_Modules.Name = "lblCan_Create_Modules"
        Me.lblCan_Create_Modules.Size = New System.Drawing.Size(41, 9)
        Me.lblCan_Create_Modules.TabIndex = 1
        Me.lblCan_Create_Modules.Text = "Modules"
        '
        'lblCan_Create_Projects
        '
        Me.lblCan_Create_Projects.AutoSize = True
        Me.lblCan_Create_Projects.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCan_Create_Projects.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCan_Create_Projects.Location = New System.Drawing.Point(11, 91)
        Me.lblCan_Create_Projects.Name = "lblCan_Create_Projects"
        Me.lblCan_Create_Projects.Size = New System.Drawing.Size(41, 9)
        Me.lblCan_Create_Projects.TabIndex = 1
        Me.lblCan_Create_Projects.Text = "Projects"
        '
        'lblCan_Create_Users
        '
        Me.lblCan_Create_Users.AutoSize = True
        Me.lblCan_Create_Users.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCan_Create_Users.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCan_Create_Users.Location = New System.Drawing.Point(11, 104)
        Me.lblCan_Create_Users.Name = "lblCan_Create_Users"
        Me.lblCan_Create_Users.Size = New System.Drawing.Size(31, 9)
        Me.lblCan_Create_Users.TabIndex = 1
        Me.lblCan_Create_Users.Text = "Users"
        '
        'lblAdmin_Of
        '
        Me.lblAdmin_Of.AutoSize = True
        Me.lblAdmin_Of.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdmin_Of.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblAdmin_Of.Location = New System.Drawing.Point(260, 45)
        Me.lblAdmin_Of.Name = "lblAdmin_Of"
        Me.lblAdmin_Of.Size = New System.Drawing.Size(105, 13)
        Me.lblAdmin_Of.TabIndex = 1
        Me.lblAdmin_Of.Text = "Admin of projects"
        '
        'lblLead_Of
        '
        Me.lblLead_Of.AutoSize = True
        Me.lblLead_Of.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLead_Of.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblLead_Of.Location = New System.Drawing.Point(410, 45)
        Me.lblLead_Of.Name = "lblLead_Of"
        Me.lblLead_Of.Size = New System.Drawing.Size(99, 13)
        Me.lblLead_Of.TabIndex = 1
        Me.lblLead_Of.Text = "Lead of projects"
        '
        'lblPUser_Of
        '
        Me.lblPUser_Of.AutoSize = True
        Me.lblPUser_Of.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPUser_Of.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblPUser_Of.Location = New System.Drawing.Point(262, 123)
        Me.lblPUser_Of.Name = "lblPUser_Of"
        Me.lblPUser_Of.Size = New System.Drawing.Size(106, 13)
        Me.lblPUser_Of.TabIndex = 1
        Me.lblPUser_Of.Text = "Privileged user of"
        '
        'lblCanCreateVariables
        '
        Me.lblCanCreateVariables.AutoSize = True
        Me.lblCanCreateVariables.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanCreateVariables.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCanCreateVariables.Location = New System.Drawing.Point(11, 146)
        Me.lblCanCreateVariables.Name = "lblCanCreateVariables"
        Me.lblCanCreateVariables.Size = New System.Drawing.Size(46, 9)
        Me.lblCanCreateVariables.TabIndex = 1
        Me.lblCanCreateVariables.Text = "Variables"
        '
        'lblUser_of
        '
        Me.lblUser_of.AutoSize = True
        Me.lblUser_of.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser_of.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblUser_of.Location = New System.Drawing.Point(412, 123)
        Me.lblUser_of.Name = "lblUser_of"
        Me.lblUser_of.Size = New System.Drawing.Size(97, 13)
        Me.lblUser_of.TabIndex = 1
        Me.lblUser_of.Text = "User of projects"
        '
        'lblCanAddDocs
        '
        Me.lblCanAddDocs.AutoSize = True
        Me.lblCanAddDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanAddDocs.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblCanAddDocs.Location = New System.Drawing.Point(11, 160)
        Me.lblCanAddDocs.Name = "lblCanAddDocs"
        Me.lblCanAddDocs.Size = New System.Drawing.Size(53, 9)
        Me.lblCanAddDocs.TabIndex = 1
        Me.lblCanAddDocs.Text = "Documents"
        '
        'lblDocTypes
        '
        Me.lblDocTypes.AutoSize = True
        Me.lblDocTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocTypes.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblDocTypes.Location = New System.Drawing.Point(11, 174)
        Me.lblDocTypes.Name = "lblDocTypes"
        Me.lblDocTypes.Size = New System.Drawing.Size(48, 9)
        Me.lblDocTypes.TabIndex = 1
        Me.lblDocTypes.Text = "Doc types"
        '
        'lblProjResources
        '
        Me.lblProjResources.AutoSize = True
        Me.lblProjResources.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjResources.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblProjResources.Location = New System.Drawing.Point(11, 118)
        Me.lblProjResources.Name = "lblProjResources"
        Me.lblProjResources.Size = New System.Drawing.Size(82, 9)
        Me.lblProjResources.TabIndex = 1
        Me.lblProjResources.Text = "Project resources"
        '
        'lblTasktypes
        '
        Me.lblTasktypes.AutoSize = True
        Me.lblTasktypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTasktypes.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblTasktypes.Location = New System.Drawing.Point(11, 132)
        Me.lblTasktypes.Name = "lblTasktypes"
        Me.lblTasktypes.Size = New System.Drawing.Size(52, 9)
        Me.lblTasktypes.TabIndex = 1
        Me.lblTasktypes.Text = "Task types"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Image = My.Resources.Resources.labelback
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(205, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Privileges"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Image = My.Resources.Resources.labelback
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.Location = New System.Drawing.Point(360, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User information"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "VW"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(149, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "AD"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(178, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "MD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(207, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "DL"
        '
        'Yni4Doctypes
        '
        Me.Yni4Doctypes.Location = New System.Drawing.Point(127, 171)
        Me.Yni4Doctypes.Name = "Yni4Doctypes"
        Me.Yni4Doctypes.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Doctypes.TabIndex = 4
        '
        'Yni4Documents
        '
        Me.Yni4Documents.Location = New System.Drawing.Point(127, 157)
        Me.Yni4Documents.Name = "Yni4Documents"
        Me.Yni4Documents.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Documents.TabIndex = 4
        '
        'Yni4Variables
        '
        Me.Yni4Variables.Location = New System.Drawing.Point(127, 143)
        Me.Yni4Variables.Name = "Yni4Variables"
        Me.Yni4Variables.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Variables.TabIndex = 4
        '
        'Yni4TaskTypes
        '
        Me.Yni4TaskTypes.Location = New System.Drawing.Point(127, 129)
        Me.Yni4TaskTypes.Name = "Yni4TaskTypes"
        Me.Yni4TaskTypes.Size = New System.Drawing.Size(103, 12)
        Me.Yni4TaskTypes.TabIndex = 4
        '
        'Yni4Projres
        '
        Me.Yni4Projres.Location = New System.Drawing.Point(127, 115)
        Me.Yni4Projres.Name = "Yni4Projres"
        Me.Yni4Projres.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Projres.TabIndex = 4
        '
        'Yni4Users
        '
        Me.Yni4Users.Location = New System.Drawing.Point(127, 101)
        Me.Yni4Users.Name = "Yni4Users"
        Me.Yni4Users.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Users.TabIndex = 4
        '
        'Yni4Projects
        '
        Me.Yni4Projects.Location = New System.Drawing.Point(127, 88)
        Me.Yni4Projects.Name = "Yni4Projects"
        Me.Yni4Projects.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Projects.TabIndex = 4
        '
        'Yni4Modules
        '
        Me.Yni4Modules.Location = New System.Drawing.Point(127, 74)
        Me.Yni4Modules.Name = "Yni4Modules"
        Me.Yni4Modules.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Modules.TabIndex = 4
        '
        'Yni4Tasks
        '
        Me.Yni4Tasks.Location = New System.Drawing.Point(127, 60)
        Me.Yni4Tasks.Name = "Yni4Tasks"
        Me.Yni4Tasks.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Tasks.TabIndex = 4
        '
        'txtUserof
        '
        Me.txtUserof.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtUserof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserof.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtUserof.ForeColor = System.Drawing.Color.Red
        Me.txtUserof.Location = New System.Drawing.Point(415, 138)
        Me.txtUserof.Multiline = True
        Me.txtUserof.Name = "txtUserof"
        Me.txtUserof.ReadOnly = True
        Me.txtUserof.Size = New System.Drawing.Size(144, 54)
        Me.txtUserof.TabIndex = 3
        Me.txtUserof.TextAsIs = ""
        '
        'txtPUserof
        '
        Me.txtPUserof.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPUserof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPUserof.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtPUserof.ForeColor = System.Drawing.Color.Red
        Me.txtPUserof.Location = New System.Drawing.Point(265, 138)
        Me.txtPUserof.Multiline = True
        Me.txtPUserof.Name = "txtPUserof"
        Me.txtPUserof.ReadOnly = True
        Me.txtPUserof.Size = New System.Drawing.Size(144, 54)
        Me.txtPUserof.TabIndex = 3
        Me.txtPUserof.TextAsIs = ""
        '
        'txtLeadof
        '
        Me.txtLeadof.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtLeadof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeadof.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLeadof.ForeColor = System.Drawing.Color.Red
        Me.txtLeadof.Location = New System.Drawing.Point(415, 60)
        Me.txtLeadof.Multiline = True
        Me.txtLeadof.Name = "txtLeadof"
        Me.txtLeadof.ReadOnly = True
        Me.txtLeadof.Size = New System.Drawing.Size(144, 54)
        Me.txtLeadof.TabIndex = 3
        Me.txtLeadof.TextAsIs = ""
        '
        'txtAdminof
        '
        Me.txtAdminof.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtAdminof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdminof.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtAdminof.ForeColor = System.Drawing.Color.Red
        Me.txtAdminof.Location = New System.Drawing.Point(265, 60)
        Me.txtAdminof.Multiline = True
        Me.txtAdminof.Name = "txtAdminof"
        Me.txtAdminof.ReadOnly = True
        Me.txtAdminof.Size = New System.Drawing.Size(144, 54)
        Me.txtAdminof.TabIndex = 3
        Me.txtAdminof.TextAsIs = ""
        '
        'lblQueries
        '
        Me.lblQueries.AutoSize = True
        Me.lblQueries.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQueries.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblQueries.Location = New System.Drawing.Point(11, 188)
        Me.lblQueries.Name = "lblQueries"
        Me.lblQueries.Size = New System.Drawing.Size(39, 9)
        Me.lblQueries.TabIndex = 1
        Me.lblQueries.Text = "Queries"
        '
        'Yni4Queries
        '
        Me.Yni4Queries.Location = New System.Drawing.Point(127, 185)
        Me.Yni4Queries.Name = "Yni4Queries"
        Me.Yni4Queries.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Queries.TabIndex = 4
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = True
        Me.lblBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackup.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.lblBackup.Location = New System.Drawing.Point(11, 216)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(71, 9)
        Me.lblBackup.TabIndex = 1
        Me.lblBackup.Text = "Backup-restore"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label8.Location = New System.Drawing.Point(11, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 9)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Meetings"
        '
        'Yni4Meetings
        '
        Me.Yni4Meetings.Location = New System.Drawing.Point(127, 199)
        Me.Yni4Meetings.Name = "Yni4Meetings"
        Me.Yni4Meetings.Size = New System.Drawing.Size(103, 12)
        Me.Yni4Meetings.TabIndex = 4
        '
        'ynibkp
        '
        Me.ynibkp.BackgroundImage = CType(resources.GetObject("ynibkp.BackgroundImage"), System.Drawing.Image)
        Me.ynibkp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ynibkp.Location = New System.Drawing.Point(127, 216)
        Me.ynibkp.Name = "ynibkp"
        Me.ynibkp.Size = New System.Drawing.Size(12, 13)
        Me.ynibkp.TabIndex = 6
        '
        'UserInfodisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.ynibkp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Yni4Meetings)
        Me.Controls.Add(Me.Yni4Queries)
        Me.Controls.Add(Me.Yni4Doctypes)
        Me.Controls.Add(Me.Yni4Documents)
        Me.Controls.Add(Me.Yni4Variables)
        Me.Controls.Add(Me.Yni4TaskTypes)
        Me.Controls.Add(Me.Yni4Projres)
        Me.Controls.Add(Me.Yni4Users)
        Me.Controls.Add(Me.Yni4Projects)
        Me.Controls.Add(Me.Yni4Modules)
        Me.Controls.Add(Me.Yni4Tasks)
        Me.Controls.Add(Me.txtUserof)
        Me.Controls.Add(Me.txtPUserof)
        Me.Controls.Add(Me.txtLeadof)
        Me.Controls.Add(Me.txtAdminof)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblBackup)
        Me.Controls.Add(Me.lblUser_of)
        Me.Controls.Add(Me.lblPUser_Of)
        Me.Controls.Add(Me.lblQueries)
        Me.Controls.Add(Me.lblLead_Of)
        Me.Controls.Add(Me.lblDocTypes)
        Me.Controls.Add(Me.lblCanAddDocs)
        Me.Controls.Add(Me.lblCanCreateVariables)
        Me.Controls.Add(Me.lblAdmin_Of)
        Me.Controls.Add(Me.lblTasktypes)
        Me.Controls.Add(Me.lblProjResources)
        Me.Controls.Add(Me.lblCan_Create_Users)
        Me.Controls.Add(Me.lblCan_Create_Projects)
        Me.Controls.Add(Me.lblCan_Create_Modules)
        Me.Controls.Add(Me.lblCan_Create_Tasks)
        Me.Controls.Add(Me.lblType_of_User)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "UserInfodisplay"
        Me.Size = New System.Drawing.Size(565, 293)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblType_of_User As System.Windows.Forms.Label
    Friend WithEvents lblCan_Create_Tasks As System.Windows.Forms.Label
    Friend WithEvents lblCan_Create_Modules As System.Windows.Forms.Label
    Friend WithEvents lblCan_Create_Projects As System.Windows.Forms.Label
    Friend WithEvents lblCan_Create_Users As System.Windows.Forms.Label
    Friend WithEvents lblAdmin_Of As System.Windows.Forms.Label
    Friend WithEvents lblLead_Of As System.Windows.Forms.Label
    Friend WithEvents lblPUser_Of As System.Windows.Forms.Label
    Friend WithEvents txtAdminof As SquadLead.DBTextbox
    Friend WithEvents txtLeadof As SquadLead.DBTextbox
    Friend WithEvents txtPUserof As SquadLead.DBTextbox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCanCreateVariables As System.Windows.Forms.Label
    Friend WithEvents lblUser_of As System.Windows.Forms.Label
    Friend WithEvents txtUserof As SquadLead.DBTextbox
    Friend WithEvents lblCanAddDocs As System.Windows.Forms.Label
    Friend WithEvents lblDocTypes As System.Windows.Forms.Label
    Friend WithEvents lblProjResources As System.Windows.Forms.Label
    Friend WithEvents lblTasktypes As System.Windows.Forms.Label
    Friend WithEvents Yni4Tasks As SquadLead.yni4
    Friend WithEvents Yni4Modules As SquadLead.yni4
    Friend WithEvents Yni4Projects As SquadLead.yni4
    Friend WithEvents Yni4Users As SquadLead.yni4
    Friend WithEvents Yni4Projres As SquadLead.yni4
    Friend WithEvents Yni4TaskTypes As SquadLead.yni4
    Friend WithEvents Yni4Variables As SquadLead.yni4
    Friend WithEvents Yni4Documents As SquadLead.yni4
    Friend WithEvents Yni4Doctypes As SquadLead.yni4
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblQueries As System.Windows.Forms.Label
    Friend WithEvents Yni4Queries As SquadLead.yni4
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Yni4Meetings As SquadLead.yni4
    Friend WithEvents ynibkp As SquadLead.YesNoIndicator

End Class
