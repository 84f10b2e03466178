<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Variables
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Variables))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lsvVariables = New System.Windows.Forms.ListView
        Me.colHVariable = New System.Windows.Forms.ColumnHeader
        Me.colHFunction = New System.Windows.Forms.ColumnHeader
        Me.colHDesc = New System.Windows.Forms.ColumnHeader
        Me.lblType = New System.Windows.Forms.Label
        Me.lblVariables = New System.Windows.Forms.Label
        Me.butRemoveVariable = New System.Windows.Forms.Button
        Me.txtNewVariable = New SquadLead.DBTextbox
        Me.butAddVariable = New System.Windows.Forms.Button
        Me.lblNewVariable = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtDescription = New SquadLead.DBTextbox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lsvVariables)
        Me.Panel1.Controls.Add(Me.lblType)
        Me.Panel1.Controls.Add(Me.lblVariables)
        Me.Panel1.Controls.Add(Me.butRemoveVariable)
        Me.Panel1.Controls.Add(Me.txtNewVariable)
        Me.Panel1.Controls.Add(Me.butAddVariable)
        Me.Panel1.Controls.Add(Me.lblNewVariable)
        Me.Panel1.Controls.Add(Me.cboType)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.lblDescription)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 324)
        Me.Panel1.TabIndex = 61
        '
        'lsvVariables
        '
        Me.lsvVariables.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colHVariable, Me.colHFunction, Me.colHDesc})
        Me.lsvVariables.FullRowSelect = True
        Me.lsvVariables.GridLines = True
        Me.lsvVariables.Location = New System.Drawing.Point(3, 20)
        Me.lsvVariables.Name = "lsvVariables"
        Me.lsvVariables.Size = New System.Drawing.Size(413, 203)
        Me.lsvVariables.TabIndex = 1
        Me.lsvVariables.UseCompatibleStateImageBehavior = False
        Me.lsvVariables.View = System.Windows.Forms.View.Details
        '
        'colHVariable
        '
        Me.colHVariable.Text = "Variable"
        Me.colHVariable.Width = 80
        '
        'colHFunction
        '
        Me.colHFunction.Text = "Function"
        Me.colHFunction.Width = 100
        '
        'colHDesc
        '
        Me.colHDesc.Text = "Description"
        Me.colHDesc.Width = 250
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(302, 237)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(48, 13)
        Me.lblType.TabIndex = 6
        Me.lblType.Text = "&Function"
        '
        'lblVariables
        '
        Me.lblVariables.AutoSize = True
        Me.lblVariables.Location = New System.Drawing.Point(0, 4)
        Me.lblVariables.Name = "lblVariables"
        Me.lblVariables.Size = New System.Drawing.Size(50, 13)
        Me.lblVariables.TabIndex = 0
        Me.lblVariables.Text = "&Variables"
        '
        'butRemoveVariable
        '
        Me.butRemoveVariable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemoveVariable.Location = New System.Drawing.Point(272, 288)
        Me.butRemoveVariable.Name = "butRemoveVariable"
        Me.butRemoveVariable.Size = New System.Drawing.Size(133, 27)
        Me.butRemoveVariable.TabIndex = 9
        Me.butRemoveVariable.Text = "&Remove variable"
        Me.butRemoveVariable.UseVisualStyleBackColor = True
        '
        'txtNewVariable
        '
        Me.txtNewVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNewVariable.Location = New System.Drawing.Point(3, 253)
        Me.txtNewVariable.MaxLength = 12
        Me.txtNewVariable.Name = "txtNewVariable"
        Me.txtNewVariable.Size = New System.Drawing.Size(100, 21)
        Me.txtNewVariable.TabIndex = 3
        Me.txtNewVariable.TextAsIs = ""
        '
        'butAddVariable
        '
        Me.butAddVariable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAddVariable.Location = New System.Drawing.Point(119, 288)
        Me.butAddVariable.Name = "butAddVariable"
        Me.butAddVariable.Size = New System.Drawing.Size(133, 27)
        Me.butAddVariable.TabIndex = 8
        Me.butAddVariable.Text = "&Add variable"
        Me.butAddVariable.UseVisualStyleBackColor = True
        '
        'lblNewVariable
        '
        Me.lblNewVariable.AutoSize = True
        Me.lblNewVariable.Location = New System.Drawing.Point(3, 237)
        Me.lblNewVariable.Name = "lblNewVariable"
        Me.lblNewVariable.Size = New System.Drawing.Size(70, 13)
        Me.lblNewVariable.TabIndex = 2
        Me.lblNewVariable.Text = "&New Variable"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"CHARLIST", "NUMLIST", "DATETYPE", "TIMESTAMP", "CURUSER"})
        Me.cboType.Location = New System.Drawing.Point(305, 252)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(95, 21)
        Me.cboType.TabIndex = 7
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDescription.Location = New System.Drawing.Point(119, 253)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(179, 21)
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
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Module"
        Me.ColumnHeader1.Width = 99
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        Me.ColumnHeader2.Width = 159
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type"
        Me.ColumnHeader3.Width = 96
        '
        'Variables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 350)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Variables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Variables"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lsvVariables As System.Windows.Forms.ListView
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblVariables As System.Windows.Forms.Label
    Friend WithEvents butRemoveVariable As System.Windows.Forms.Button
    Friend WithEvents txtNewVariable As SquadLead.DBTextbox
    Friend WithEvents butAddVariable As System.Windows.Forms.Button
    Friend WithEvents lblNewVariable As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As SquadLead.DBTextbox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHVariable As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHFunction As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHDesc As System.Windows.Forms.ColumnHeader
End Class
