Imports System.Windows.Forms.ImageList
Imports System.Windows.Forms.ToolTip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupnRestore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupnRestore))
        Me.butBackup = New System.Windows.Forms.Button()
        Me.gpbBackup = New System.Windows.Forms.GroupBox()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.lstAvtables = New System.Windows.Forms.ListBox()
        Me.lstAstables = New System.Windows.Forms.ListBox()
        Me.gpbRestore = New System.Windows.Forms.GroupBox()
        Me.butRemove1 = New System.Windows.Forms.Button()
        Me.butRestoretables = New System.Windows.Forms.Button()
        Me.butAdd1 = New System.Windows.Forms.Button()
        Me.lstAvtables1 = New System.Windows.Forms.ListBox()
        Me.lstAstables1 = New System.Windows.Forms.ListBox()
        Me.butVacuum = New System.Windows.Forms.Button()
        Me.txtLog = New SquadLead.DBTextbox()
        Me.gpbBackup.SuspendLayout()
        Me.gpbRestore.SuspendLayout()
        Me.SuspendLayout()
        '
        'butBackup
        '
        Me.butBackup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butBackup.Location = New System.Drawing.Point(179, 146)
        Me.butBackup.Name = "butBackup"
        Me.butBackup.Size = New System.Drawing.Size(84, 23)
        Me.butBackup.TabIndex = 0
        Me.butBackup.Text = "&Backup tables"
        Me.butBackup.UseVisualStyleBackColor = True
        '
        'gpbBackup
        '
        Me.gpbBackup.Controls.Add(Me.butRemove)
        Me.gpbBackup.Controls.Add(Me.butBackup)
        Me.gpbBackup.Controls.Add(Me.butAdd)
        Me.gpbBackup.Controls.Add(Me.lstAvtables)
        Me.gpbBackup.Controls.Add(Me.lstAstables)
        Me.gpbBackup.Location = New System.Drawing.Point(4, 3)
        Me.gpbBackup.Name = "gpbBackup"
        Me.gpbBackup.Size = New System.Drawing.Size(269, 176)
        Me.gpbBackup.TabIndex = 1
        Me.gpbBackup.TabStop = False
        Me.gpbBackup.Text = "Backup"
        '
        'butRemove
        '
        Me.butRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemove.Location = New System.Drawing.Point(128, 82)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(19, 26)
        Me.butRemove.TabIndex = 24
        Me.butRemove.Text = "<"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAdd.Location = New System.Drawing.Point(128, 50)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(19, 26)
        Me.butAdd.TabIndex = 23
        Me.butAdd.Text = ">"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'lstAvtables
        '
        Me.lstAvtables.FormattingEnabled = True
        Me.lstAvtables.Items.AddRange(New Object() {"tasks", "types", "projdocs", "projdoctypes", "projects", "projres", "projvars", "modules", "queries", "users", "customtext", "meetings", "quicknotes"})
        Me.lstAvtables.Location = New System.Drawing.Point(6, 19)
        Me.lstAvtables.Name = "lstAvtables"
        Me.lstAvtables.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAvtables.Size = New System.Drawing.Size(116, 121)
        Me.lstAvtables.TabIndex = 22
        '
        'lstAstables
        '
        Me.lstAstables.FormattingEnabled = True
        Me.lstAstables.Location = New System.Drawing.Point(153, 19)
        Me.lstAstables.Name = "lstAstables"
        Me.lstAstables.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAstables.Size = New System.Drawing.Size(110, 121)
        Me.lstAstables.TabIndex = 25
        '
        'gpbRestore
        '
        Me.gpbRestore.Controls.Add(Me.butRemove1)
        Me.gpbRestore.Controls.Add(Me.butRestoretables)
        Me.gpbRestore.Controls.Add(Me.butAdd1)
        Me.gpbRestore.Controls.Add(Me.lstAvtables1)
        Me.gpbRestore.Controls.Add(Me.lstAstables1)
        Me.gpbRestore.Location = New System.Drawing.Point(4, 185)
        Me.gpbRestore.Name = "gpbRestore"
        Me.gpbRestore.Size = New System.Drawing.Size(269, 176)
        Me.gpbRestore.TabIndex = 1
        Me.gpbRestore.TabStop = False
        Me.gpbRestore.Text = "Re&store"
        '
        'butRemove1
        '
        Me.butRemove1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemove1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemove1.Location = New System.Drawing.Point(128, 82)
        Me.butRemove1.Name = "butRemove1"
        Me.butRemove1.Size = New System.Drawing.Size(19, 26)
        Me.butRemove1.TabIndex = 24
        Me.butRemove1.Text = "<"
        Me.butRemove1.UseVisualStyleBackColor = True
        '
        'butRestoretables
        '
        Me.butRestoretables.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRestoretables.Location = New System.Drawing.Point(179, 146)
        Me.butRestoretables.Name = "butRestoretables"
        Me.butRestoretables.Size = New System.Drawing.Size(84, 23)
        Me.butRestoretables.TabIndex = 0
        Me.butRestoretables.Text = "&Restore tables"
        Me.butRestoretables.UseVisualStyleBackColor = True
        '
        'butAdd1
        '
        Me.butAdd1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAdd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAdd1.Location = New System.Drawing.Point(128, 50)
        Me.butAdd1.Name = "butAdd1"
        Me.butAdd1.Size = New System.Drawing.Size(19, 26)
        Me.butAdd1.TabIndex = 23
        Me.butAdd1.Text = ">"
        Me.butAdd1.UseVisualStyleBackColor = True
        '
        'lstAvtables1
        '
        Me.lstAvtables1.FormattingEnabled = True
        Me.lstAvtables1.Items.AddRange(New Object() {"tasks_bkp", "types_bkp", "projdocs_bkp", "projdoctypes_bkp", "projects_bkp", "projres_bkp", "projvars_bkp", "modules_bkp", "queries_bkp", "users_bkp", "meetings_bkp", "quicknotes_bkp", "customtext_bkp"})
        Me.lstAvtables1.Location = New System.Drawing.Point(6, 19)
        Me.lstAvtables1.Name = "lstAvtables1"
        Me.lstAvtables1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAvtables1.Size = New System.Drawing.Size(116, 121)
        Me.lstAvtables1.TabIndex = 22
        '
        'lstAstables1
        '
        Me.lstAstables1.FormattingEnabled = True
        Me.lstAstables1.Location = New System.Drawing.Point(153, 19)
        Me.lstAstables1.Name = "lstAstables1"
        Me.lstAstables1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAstables1.Size = New System.Drawing.Size(110, 121)
        Me.lstAstables1.TabIndex = 25
        '
        'butVacuum
        '
        Me.butVacuum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butVacuum.Image = My.Resources.Resources.database_warn
        Me.butVacuum.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butVacuum.Location = New System.Drawing.Point(279, 331)
        Me.butVacuum.Name = "butVacuum"
        Me.butVacuum.Size = New System.Drawing.Size(191, 23)
        Me.butVacuum.TabIndex = 0
        Me.butVacuum.Text = "&Optimize space"
        Me.butVacuum.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLog.Location = New System.Drawing.Point(279, 12)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(190, 313)
        Me.txtLog.TabIndex = 2
        Me.txtLog.TextAsIs = ""
        '
        'BackupnRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 368)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.gpbRestore)
        Me.Controls.Add(Me.butVacuum)
        Me.Controls.Add(Me.gpbBackup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BackupnRestore"
        Me.Text = "Maintenance"
        Me.gpbBackup.ResumeLayout(False)
        Me.gpbRestore.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butBackup As System.Windows.Forms.Button
    Friend WithEvents gpbBackup As System.Windows.Forms.GroupBox
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lstAvtables As System.Windows.Forms.ListBox
    Friend WithEvents lstAstables As System.Windows.Forms.ListBox
    Friend WithEvents gpbRestore As System.Windows.Forms.GroupBox
    Friend WithEvents butRemove1 As System.Windows.Forms.Button
    Friend WithEvents butRestoretables As System.Windows.Forms.Button
    Friend WithEvents butAdd1 As System.Windows.Forms.Button
    Friend WithEvents lstAvtables1 As System.Windows.Forms.ListBox
    Friend WithEvents lstAstables1 As System.Windows.Forms.ListBox
    Friend WithEvents butVacuum As System.Windows.Forms.Button
    Friend WithEvents txtLog As SquadLead.DBTextbox
End Class
