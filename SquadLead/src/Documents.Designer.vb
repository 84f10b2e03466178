<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Documents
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documents))
        Me.butAttachnewdoc = New System.Windows.Forms.Button()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.ofdDocs = New System.Windows.Forms.OpenFileDialog()
        Me.sfdDocs = New System.Windows.Forms.SaveFileDialog()
        Me.cboDocumenttype = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.butExit = New System.Windows.Forms.Button()
        Me.lblSizeunits = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtLastUPTON = New SquadLead.DBTextbox()
        Me.txtLUPTBY = New SquadLead.DBTextbox()
        Me.txtDocname = New SquadLead.DBTextbox()
        Me.txtVersion = New SquadLead.DBTextbox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butAttachnewdoc
        '
        Me.butAttachnewdoc.Location = New System.Drawing.Point(268, 59)
        Me.butAttachnewdoc.Name = "butAttachnewdoc"
        Me.butAttachnewdoc.Size = New System.Drawing.Size(55, 23)
        Me.butAttachnewdoc.TabIndex = 10
        Me.butAttachnewdoc.Text = "&Attach New Document"
        Me.butAttachnewdoc.UseVisualStyleBackColor = True
        '
        'butRemove
        '
        Me.butRemove.Enabled = False
        Me.butRemove.Location = New System.Drawing.Point(329, 58)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(66, 23)
        Me.butRemove.TabIndex = 11
        Me.butRemove.Text = "&Remove Document"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'ofdDocs
        '
        Me.ofdDocs.FileName = "OpenFileDialog1"
        '
        'sfdDocs
        '
        '
        'cboDocumenttype
        '
        Me.cboDocumenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDocumenttype.FormattingEnabled = True
        Me.cboDocumenttype.Location = New System.Drawing.Point(97, 10)
        Me.cboDocumenttype.Name = "cboDocumenttype"
        Me.cboDocumenttype.Size = New System.Drawing.Size(165, 21)
        Me.cboDocumenttype.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Document &type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Version"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "&Document"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "&Size"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "&Last updated by"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(203, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "&on"
        Me.Label8.Visible = False
        '
        'butExit
        '
        Me.butExit.Location = New System.Drawing.Point(313, 140)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(75, 23)
        Me.butExit.TabIndex = 19
        Me.butExit.Text = "E&xit"
        Me.butExit.UseVisualStyleBackColor = True
        '
        'lblSizeunits
        '
        Me.lblSizeunits.AutoSize = True
        Me.lblSizeunits.Location = New System.Drawing.Point(94, 88)
        Me.lblSizeunits.Name = "lblSizeunits"
        Me.lblSizeunits.Size = New System.Drawing.Size(27, 13)
        Me.lblSizeunits.TabIndex = 13
        Me.lblSizeunits.Text = "&Size"
        Me.lblSizeunits.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(95, 63)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 17)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtLastUPTON
        '
        Me.txtLastUPTON.Enabled = False
        Me.txtLastUPTON.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLastUPTON.Location = New System.Drawing.Point(223, 108)
        Me.txtLastUPTON.Name = "txtLastUPTON"
        Me.txtLastUPTON.Size = New System.Drawing.Size(165, 21)
        Me.txtLastUPTON.TabIndex = 17
        Me.txtLastUPTON.TextAsIs = ""
        Me.txtLastUPTON.Visible = False
        '
        'txtLUPTBY
        '
        Me.txtLUPTBY.Enabled = False
        Me.txtLUPTBY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLUPTBY.Location = New System.Drawing.Point(97, 108)
        Me.txtLUPTBY.Name = "txtLUPTBY"
        Me.txtLUPTBY.Size = New System.Drawing.Size(100, 21)
        Me.txtLUPTBY.TabIndex = 15
        Me.txtLUPTBY.TextAsIs = ""
        Me.txtLUPTBY.Visible = False
        '
        'txtDocname
        '
        Me.txtDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDocname.Location = New System.Drawing.Point(119, 61)
        Me.txtDocname.Name = "txtDocname"
        Me.txtDocname.ReadOnly = True
        Me.txtDocname.Size = New System.Drawing.Size(143, 21)
        Me.txtDocname.TabIndex = 9
        Me.txtDocname.TextAsIs = ""
        '
        'txtVersion
        '
        Me.txtVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtVersion.Location = New System.Drawing.Point(97, 37)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(100, 21)
        Me.txtVersion.TabIndex = 7
        Me.txtVersion.Text = "1.0"
        Me.txtVersion.TextAsIs = "1.0"
        '
        'Documents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 169)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.butExit)
        Me.Controls.Add(Me.txtLastUPTON)
        Me.Controls.Add(Me.txtLUPTBY)
        Me.Controls.Add(Me.txtDocname)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSizeunits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboDocumenttype)
        Me.Controls.Add(Me.butRemove)
        Me.Controls.Add(Me.butAttachnewdoc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Documents"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Documents"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butAttachnewdoc As System.Windows.Forms.Button
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents ofdDocs As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdDocs As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cboDocumenttype As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVersion As SquadLead.DBTextbox
    Friend WithEvents txtDocname As SquadLead.DBTextbox
    Friend WithEvents txtLUPTBY As SquadLead.DBTextbox
    Friend WithEvents txtLastUPTON As SquadLead.DBTextbox
    Friend WithEvents butExit As System.Windows.Forms.Button
    Friend WithEvents lblSizeunits As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
