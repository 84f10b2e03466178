<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Modules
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Modules))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lsvModules = New System.Windows.Forms.ListView
        Me.colHVariable = New System.Windows.Forms.ColumnHeader
        Me.colHDesc = New System.Windows.Forms.ColumnHeader
        Me.lblModules = New System.Windows.Forms.Label
        Me.butRemovemdl = New System.Windows.Forms.Button
        Me.txtNewmodule = New SquadLead.DBTextbox
        Me.butAddmodule = New System.Windows.Forms.Button
        Me.lblNewmodule = New System.Windows.Forms.Label
        Me.txtDescription = New SquadLead.DBTextbox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lsvModules)
        Me.Panel1.Controls.Add(Me.lblModules)
        Me.Panel1.Controls.Add(Me.butRemovemdl)
        Me.Panel1.Controls.Add(Me.txtNewmodule)
        Me.Panel1.Controls.Add(Me.butAddmodule)
        Me.Panel1.Controls.Add(Me.lblNewmodule)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.lblDescription)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 324)
        Me.Panel1.TabIndex = 61
        '
        'lsvModules
        '
        Me.lsvModules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colHVariable, Me.colHDesc})
        Me.lsvModules.FullRowSelect = True
        Me.lsvModules.GridLines = True
        Me.lsvModules.Location = New System.Drawing.Point(3, 20)
        Me.lsvModules.Name = "lsvModules"
        Me.lsvModules.Size = New System.Drawing.Size(413, 203)
        Me.lsvModules.TabIndex = 1
        Me.lsvModules.UseCompatibleStateImageBehavior = False
        Me.lsvModules.View = System.Windows.Forms.View.Details
        '
        'colHVariable
        '
        Me.colHVariable.Text = "Module"
        Me.colHVariable.Width = 120
        '
        '
        'colHDesc
        '
        Me.colHDesc.Text = "Description"
        Me.colHDesc.Width = 280
        '
        '
        'lblModules
        '
        Me.lblModules.AutoSize = True
        Me.lblModules.Location = New System.Drawing.Point(0, 4)
        Me.lblModules.Name = "lblModules"
        Me.lblModules.Size = New System.Drawing.Size(50, 13)
        Me.lblModules.TabIndex = 0
        Me.lblModules.Text = "&Modules"
        '
        'butRemovemdl
        '
        Me.butRemovemdl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemovemdl.Location = New System.Drawing.Point(272, 288)
        Me.butRemovemdl.Name = "butRemovemdl"
        Me.butRemovemdl.Size = New System.Drawing.Size(133, 27)
        Me.butRemovemdl.TabIndex = 9
        Me.butRemovemdl.Text = "&Remove module"
        Me.butRemovemdl.UseVisualStyleBackColor = True
        '
        'txtNewmodule
        '
        Me.txtNewmodule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNewmodule.Location = New System.Drawing.Point(3, 253)
        Me.txtNewmodule.MaxLength = 12
        Me.txtNewmodule.Name = "txtNewmodule"
        Me.txtNewmodule.Size = New System.Drawing.Size(100, 21)
        Me.txtNewmodule.TabIndex = 3
        Me.txtNewmodule.TextAsIs = ""
        '
        'butAddmodule
        '
        Me.butAddmodule.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddmodule.Location = New System.Drawing.Point(119, 288)
        Me.butAddmodule.Name = "butAddmodule"
        Me.butAddmodule.Size = New System.Drawing.Size(133, 27)
        Me.butAddmodule.TabIndex = 8
        Me.butAddmodule.Text = "&Add module"
        Me.butAddmodule.UseVisualStyleBackColor = True
        '
        'lblNewmodule
        '
        Me.lblNewmodule.AutoSize = True
        Me.lblNewmodule.Location = New System.Drawing.Point(3, 237)
        Me.lblNewmodule.Name = "lblNewmodule"
        Me.lblNewmodule.Size = New System.Drawing.Size(70, 13)
        Me.lblNewmodule.TabIndex = 2
        Me.lblNewmodule.Text = "&New Module"
        '
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDescription.Location = New System.Drawing.Point(119, 253)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(294, 21)
        Me.txtDescription.TabIndex = 5
        Me.txtDescription.TextAsIs = ""
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(116, 237)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "&Description"
        '
        'Modules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 350)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Modules"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modules"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lsvModules As System.Windows.Forms.ListView
    Friend WithEvents lblModules As System.Windows.Forms.Label
    Friend WithEvents butRemovemdl As System.Windows.Forms.Button
    Friend WithEvents txtNewmodule As SquadLead.DBTextbox
    Friend WithEvents butAddmodule As System.Windows.Forms.Button
    Friend WithEvents lblNewmodule As System.Windows.Forms.Label
    Friend WithEvents txtDescription As SquadLead.DBTextbox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents colHVariable As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHDesc As System.Windows.Forms.ColumnHeader
End Class
