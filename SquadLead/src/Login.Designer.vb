<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Me.lblUser = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOk = New System.Windows.Forms.Button
        Me.lblConfigDB = New System.Windows.Forms.Label
        Me.btnSetupdb = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkRemeberPW = New System.Windows.Forms.CheckBox
        Me.chkIsPGSQLAdmin = New System.Windows.Forms.CheckBox
        Me.pgbStatus = New System.Windows.Forms.ProgressBar
        Me.chkExpand = New System.Windows.Forms.CheckBox
        Me.butCleanup = New System.Windows.Forms.Button
        Me.txtConfiguredb = New SquadLead.DBTextbox
        Me.txtPassword = New SquadLead.DBTextbox
        Me.txtUser = New SquadLead.DBTextbox
        Me.txtCleanup = New SquadLead.DBTextbox
        Me.txtCreate = New SquadLead.DBTextbox
        Me.SuspendLayout()
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(12, 23)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(29, 13)
        Me.lblUser.TabIndex = 0
        Me.lblUser.Text = "User"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(12, 61)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "Password"
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(131, 107)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(15, 107)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(75, 23)
        Me.butOk.TabIndex = 5
        Me.butOk.Text = "OK"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'lblConfigDB
        '
        Me.lblConfigDB.AutoSize = True
        Me.lblConfigDB.Location = New System.Drawing.Point(11, 149)
        Me.lblConfigDB.Name = "lblConfigDB"
        Me.lblConfigDB.Size = New System.Drawing.Size(62, 13)
        Me.lblConfigDB.TabIndex = 8
        Me.lblConfigDB.Text = "&DB location"
        '
        'btnSetupdb
        '
        Me.btnSetupdb.Location = New System.Drawing.Point(98, 191)
        Me.btnSetupdb.Name = "btnSetupdb"
        Me.btnSetupdb.Size = New System.Drawing.Size(130, 23)
        Me.btnSetupdb.TabIndex = 12
        Me.btnSetupdb.Text = "&Setup Database"
        Me.btnSetupdb.UseVisualStyleBackColor = True
        Me.btnSetupdb.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "down.ico")
        Me.ImageList1.Images.SetKeyName(1, "up.ico")
        '
        'chkRemeberPW
        '
        Me.chkRemeberPW.AutoSize = True
        Me.chkRemeberPW.Location = New System.Drawing.Point(15, 87)
        Me.chkRemeberPW.Name = "chkRemeberPW"
        Me.chkRemeberPW.Size = New System.Drawing.Size(125, 17)
        Me.chkRemeberPW.TabIndex = 4
        Me.chkRemeberPW.Text = "&Remember password"
        Me.chkRemeberPW.UseVisualStyleBackColor = True
        '
        'chkIsPGSQLAdmin
        '
        Me.chkIsPGSQLAdmin.AutoSize = True
        Me.chkIsPGSQLAdmin.Location = New System.Drawing.Point(134, 148)
        Me.chkIsPGSQLAdmin.Name = "chkIsPGSQLAdmin"
        Me.chkIsPGSQLAdmin.Size = New System.Drawing.Size(104, 17)
        Me.chkIsPGSQLAdmin.TabIndex = 10
        Me.chkIsPGSQLAdmin.Text = "&Is PGSQL admin"
        Me.chkIsPGSQLAdmin.UseVisualStyleBackColor = True
        '
        'pgbStatus
        '
        Me.pgbStatus.Location = New System.Drawing.Point(3, 220)
        Me.pgbStatus.Name = "pgbStatus"
        Me.pgbStatus.Size = New System.Drawing.Size(227, 17)
        Me.pgbStatus.TabIndex = 13
        Me.pgbStatus.Visible = False
        '
        'chkExpand
        '
        Me.chkExpand.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkExpand.AutoSize = True
        Me.chkExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkExpand.ImageIndex = 0
        Me.chkExpand.ImageList = Me.ImageList1
        Me.chkExpand.Location = New System.Drawing.Point(212, 110)
        Me.chkExpand.Name = "chkExpand"
        Me.chkExpand.Size = New System.Drawing.Size(18, 18)
        Me.chkExpand.TabIndex = 7
        Me.chkExpand.UseVisualStyleBackColor = True
        '
        'butCleanup
        '
        Me.butCleanup.Location = New System.Drawing.Point(10, 191)
        Me.butCleanup.Name = "butCleanup"
        Me.butCleanup.Size = New System.Drawing.Size(82, 23)
        Me.butCleanup.TabIndex = 11
        Me.butCleanup.Text = "Clean&up"
        Me.butCleanup.UseVisualStyleBackColor = True
        Me.butCleanup.Visible = False
        '
        'txtConfiguredb
        '
        Me.txtConfiguredb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtConfiguredb.Location = New System.Drawing.Point(14, 165)
        Me.txtConfiguredb.Name = "txtConfiguredb"
        Me.txtConfiguredb.Size = New System.Drawing.Size(211, 21)
        Me.txtConfiguredb.TabIndex = 9
        Me.txtConfiguredb.Text = "127.0.0.1"
        Me.txtConfiguredb.TextAsIs = "127.0.0.1"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtPassword.Location = New System.Drawing.Point(67, 58)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(139, 21)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.TextAsIs = ""
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtUser.Location = New System.Drawing.Point(67, 23)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(139, 21)
        Me.txtUser.TabIndex = 1
        Me.txtUser.TextAsIs = ""
        '
        'txtCleanup
        '
        Me.txtCleanup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCleanup.Location = New System.Drawing.Point(106, -1)
        Me.txtCleanup.Multiline = True
        Me.txtCleanup.Name = "txtCleanup"
        Me.txtCleanup.Size = New System.Drawing.Size(115, 18)
        Me.txtCleanup.TabIndex = 12
        Me.txtCleanup.Text = resources.GetString("txtCleanup.Text")
        Me.txtCleanup.TextAsIs = resources.GetString("txtCleanup.TextAsIs")
        Me.txtCleanup.Visible = False
        '
        'txtCreate
        '
        Me.txtCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtCreate.Location = New System.Drawing.Point(15, -1)
        Me.txtCreate.Name = "txtCreate"
        Me.txtCreate.Size = New System.Drawing.Size(100, 21)
        Me.txtCreate.TabIndex = 12
        Me.txtCreate.Text = resources.GetString("txtCreate.Text")
        Me.txtCreate.TextAsIs = resources.GetString("txtCreate.TextAsIs")
        Me.txtCreate.Visible = False
        '
        'Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 132)
        Me.Controls.Add(Me.pgbStatus)
        Me.Controls.Add(Me.chkRemeberPW)
        Me.Controls.Add(Me.chkExpand)
        Me.Controls.Add(Me.chkIsPGSQLAdmin)
        Me.Controls.Add(Me.butCleanup)
        Me.Controls.Add(Me.btnSetupdb)
        Me.Controls.Add(Me.txtConfiguredb)
        Me.Controls.Add(Me.lblConfigDB)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOk)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtCleanup)
        Me.Controls.Add(Me.txtCreate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SquadLead Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtUser As SquadLead.DBTextbox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As SquadLead.DBTextbox
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents lblConfigDB As System.Windows.Forms.Label
    Friend WithEvents txtConfiguredb As SquadLead.DBTextbox
    Friend WithEvents btnSetupdb As System.Windows.Forms.Button
    Friend WithEvents chkExpand As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkRemeberPW As System.Windows.Forms.CheckBox
    Friend WithEvents txtCreate As SquadLead.DBTextbox
    Friend WithEvents chkIsPGSQLAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents pgbStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents butCleanup As System.Windows.Forms.Button
    Friend WithEvents txtCleanup As SquadLead.DBTextbox
End Class
