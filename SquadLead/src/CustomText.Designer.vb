<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomText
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomText))
        Me.lstCustomText = New System.Windows.Forms.ListBox()
        Me.lblCustText = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.butModify = New System.Windows.Forms.Button()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkIsGeneric = New System.Windows.Forms.CheckBox()
        Me.txtLabel = New SquadLead.DBTextbox()
        Me.txtText = New SquadLead.RichTextEdit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstCustomText
        '
        Me.lstCustomText.FormattingEnabled = True
        Me.lstCustomText.Location = New System.Drawing.Point(4, 19)
        Me.lstCustomText.Name = "lstCustomText"
        Me.lstCustomText.Size = New System.Drawing.Size(152, 303)
        Me.lstCustomText.TabIndex = 1
        '
        'lblCustText
        '
        Me.lblCustText.AutoSize = True
        Me.lblCustText.Location = New System.Drawing.Point(159, 41)
        Me.lblCustText.Name = "lblCustText"
        Me.lblCustText.Size = New System.Drawing.Size(62, 13)
        Me.lblCustText.TabIndex = 5
        Me.lblCustText.Text = "Custom &text"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Custom &text"
        '
        'butAdd
        '
        Me.butAdd.Location = New System.Drawing.Point(339, 333)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(75, 23)
        Me.butAdd.TabIndex = 7
        Me.butAdd.Text = "&Add"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butModify
        '
        Me.butModify.Location = New System.Drawing.Point(420, 333)
        Me.butModify.Name = "butModify"
        Me.butModify.Size = New System.Drawing.Size(75, 23)
        Me.butModify.TabIndex = 8
        Me.butModify.Text = "&Modify"
        Me.butModify.UseVisualStyleBackColor = True
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(501, 333)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(75, 23)
        Me.butDelete.TabIndex = 9
        Me.butDelete.Text = "&Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'lblLabel
        '
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(159, 3)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(51, 13)
        Me.lblLabel.TabIndex = 2
        Me.lblLabel.Text = "&Label(15)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkIsGeneric)
        Me.Panel1.Controls.Add(Me.lstCustomText)
        Me.Panel1.Controls.Add(Me.txtLabel)
        Me.Panel1.Controls.Add(Me.lblCustText)
        Me.Panel1.Controls.Add(Me.butDelete)
        Me.Panel1.Controls.Add(Me.lblLabel)
        Me.Panel1.Controls.Add(Me.butModify)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.butAdd)
        Me.Panel1.Controls.Add(Me.txtText)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 361)
        Me.Panel1.TabIndex = 8
        '
        'chkIsGeneric
        '
        Me.chkIsGeneric.AutoSize = True
        Me.chkIsGeneric.Location = New System.Drawing.Point(328, 23)
        Me.chkIsGeneric.Name = "chkIsGeneric"
        Me.chkIsGeneric.Size = New System.Drawing.Size(74, 17)
        Me.chkIsGeneric.TabIndex = 4
        Me.chkIsGeneric.Text = "&Is Generic"
        Me.chkIsGeneric.UseVisualStyleBackColor = True
        '
        'txtLabel
        '
        Me.txtLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLabel.Location = New System.Drawing.Point(162, 19)
        Me.txtLabel.MaxLength = 15
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(160, 21)
        Me.txtLabel.TabIndex = 3
        Me.txtLabel.TextAsIs = ""
        '
        'txtText
        '
        Me.txtText.EnableAutoDragDrop = True
        Me.txtText.EnableShadow = True
        Me.txtText.ExpNeeded = False
        Me.txtText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtText.IsDirty = True
        Me.txtText.Location = New System.Drawing.Point(162, 54)
        Me.txtText.Name = "txtText"
        Me.txtText.ShadowText = Nothing
        Me.txtText.Size = New System.Drawing.Size(414, 268)
        Me.txtText.TabIndex = 6
        Me.txtText.Text = ""
        '
        'CustomText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 399)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomText"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CustomText"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstCustomText As System.Windows.Forms.ListBox
    Friend WithEvents lblCustText As System.Windows.Forms.Label
    Friend WithEvents txtText As SquadLead.RichTextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butModify As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtLabel As SquadLead.DBTextbox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkIsGeneric As System.Windows.Forms.CheckBox
End Class
