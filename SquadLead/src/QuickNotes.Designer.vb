<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickNotes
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
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.lblTitle = New System.Windows.Forms.Label()
    Me.txtTitle = New System.Windows.Forms.TextBox()
    Me.butClose = New System.Windows.Forms.Button()
    Me.butSave = New System.Windows.Forms.Button()
    Me.chkIspublic = New System.Windows.Forms.CheckBox()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.lblLastuptime = New System.Windows.Forms.Label()
    Me.lblLastupdated = New System.Windows.Forms.Label()
    Me.lblCreatir = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.DbRichTextbox1 = New SquadLead.RichTextEdit()
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.lblTitle)
    Me.Panel1.Controls.Add(Me.txtTitle)
    Me.Panel1.Controls.Add(Me.butClose)
    Me.Panel1.Controls.Add(Me.butSave)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(345, 23)
    Me.Panel1.TabIndex = 0
    '
    'lblTitle
    '
    Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitle.ForeColor = System.Drawing.Color.Lime
    Me.lblTitle.Location = New System.Drawing.Point(3, -1)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(269, 22)
    Me.lblTitle.TabIndex = 4
    Me.lblTitle.Text = "Label1"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtTitle
    '
    Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.txtTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTitle.ForeColor = System.Drawing.Color.Cyan
    Me.txtTitle.Location = New System.Drawing.Point(0, 0)
    Me.txtTitle.MaxLength = 100
    Me.txtTitle.Name = "txtTitle"
    Me.txtTitle.Size = New System.Drawing.Size(273, 22)
    Me.txtTitle.TabIndex = 0
    Me.txtTitle.Text = "Title"
    Me.txtTitle.Visible = False
    '
    'butClose
    '
    Me.butClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.butClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.butClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.butClose.ForeColor = System.Drawing.Color.White
    Me.butClose.Location = New System.Drawing.Point(314, -2)
    Me.butClose.Name = "butClose"
    Me.butClose.Size = New System.Drawing.Size(29, 23)
    Me.butClose.TabIndex = 3
    Me.butClose.Text = "X"
    Me.butClose.UseVisualStyleBackColor = True
    '
    'butSave
    '
    Me.butSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.butSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.butSave.Image = My.Resources.Resources.Save
    Me.butSave.Location = New System.Drawing.Point(278, -1)
    Me.butSave.Name = "butSave"
    Me.butSave.Size = New System.Drawing.Size(27, 23)
    Me.butSave.TabIndex = 2
    Me.butSave.UseVisualStyleBackColor = True
    '
    'chkIspublic
    '
    Me.chkIspublic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkIspublic.AutoSize = True
    Me.chkIspublic.ForeColor = System.Drawing.Color.Black
    Me.chkIspublic.Location = New System.Drawing.Point(283, 1)
    Me.chkIspublic.Name = "chkIspublic"
    Me.chkIspublic.Size = New System.Drawing.Size(61, 17)
    Me.chkIspublic.TabIndex = 1
    Me.chkIspublic.Text = "&Public?"
    Me.chkIspublic.UseVisualStyleBackColor = True
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel2.Controls.Add(Me.lblLastuptime)
    Me.Panel2.Controls.Add(Me.lblLastupdated)
    Me.Panel2.Controls.Add(Me.chkIspublic)
    Me.Panel2.Controls.Add(Me.lblCreatir)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel2.Location = New System.Drawing.Point(0, 23)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(345, 18)
    Me.Panel2.TabIndex = 2
    '
    'lblLastuptime
    '
    Me.lblLastuptime.AutoSize = True
    Me.lblLastuptime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblLastuptime.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblLastuptime.Location = New System.Drawing.Point(85, 0)
    Me.lblLastuptime.Name = "lblLastuptime"
    Me.lblLastuptime.Size = New System.Drawing.Size(49, 13)
    Me.lblLastuptime.TabIndex = 6
    Me.lblLastuptime.Text = "Last time"
    '
    'lblLastupdated
    '
    Me.lblLastupdated.AutoSize = True
    Me.lblLastupdated.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblLastupdated.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblLastupdated.Location = New System.Drawing.Point(41, 0)
    Me.lblLastupdated.Name = "lblLastupdated"
    Me.lblLastupdated.Size = New System.Drawing.Size(44, 13)
    Me.lblLastupdated.TabIndex = 5
    Me.lblLastupdated.Text = "Modifier"
    '
    'lblCreatir
    '
    Me.lblCreatir.AutoSize = True
    Me.lblCreatir.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblCreatir.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblCreatir.Location = New System.Drawing.Point(0, 0)
    Me.lblCreatir.Name = "lblCreatir"
    Me.lblCreatir.Size = New System.Drawing.Size(41, 13)
    Me.lblCreatir.TabIndex = 4
    Me.lblCreatir.Text = "Creator"
    '
    'Label1
    '
    Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.Image = My.Resources.Resources.resizer1
    Me.Label1.Location = New System.Drawing.Point(332, 278)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(12, 12)
    Me.Label1.TabIndex = 3
    '
    'DbRichTextbox1
    '
    Me.DbRichTextbox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.DbRichTextbox1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DbRichTextbox1.EnableAutoDragDrop = True
    Me.DbRichTextbox1.EnableShadow = True
    Me.DbRichTextbox1.ExpNeeded = False
    Me.DbRichTextbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
    Me.DbRichTextbox1.IsDirty = False
    Me.DbRichTextbox1.Location = New System.Drawing.Point(1, 43)
    Me.DbRichTextbox1.Name = "DbRichTextbox1"
    Me.DbRichTextbox1.ShadowText = "Write in some quick notes and save"
    Me.DbRichTextbox1.Size = New System.Drawing.Size(343, 230)
    Me.DbRichTextbox1.TabIndex = 3
    Me.DbRichTextbox1.Text = ""
    '
    'QuickNotes
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(345, 293)
    Me.ControlBox = False
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.DbRichTextbox1)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "QuickNotes"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents butSave As System.Windows.Forms.Button
  Friend WithEvents butClose As System.Windows.Forms.Button
  Friend WithEvents chkIspublic As System.Windows.Forms.CheckBox
  Friend WithEvents txtTitle As System.Windows.Forms.TextBox
  Friend WithEvents lblTitle As System.Windows.Forms.Label
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents DbRichTextbox1 As RichTextEdit
  Friend WithEvents lblLastuptime As System.Windows.Forms.Label
  Friend WithEvents lblLastupdated As System.Windows.Forms.Label
  Friend WithEvents lblCreatir As System.Windows.Forms.Label
End Class
