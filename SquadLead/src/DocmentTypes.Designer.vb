<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocmentTypes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocmentTypes))
        Me.pnlDocs = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.lstDocTypes = New System.Windows.Forms.ListBox
        Me.lblDocumentTypes = New System.Windows.Forms.Label
        Me.lblSeqNo = New System.Windows.Forms.Label
        Me.lblNewDoctype = New System.Windows.Forms.Label
        Me.butModifyDoctype = New System.Windows.Forms.Button
        Me.butDeleteDoctype = New System.Windows.Forms.Button
        Me.txtNewDoctype = New DBTextbox
        Me.butAddNewDoctype = New System.Windows.Forms.Button
        Me.pnlDocs.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlDocs
        '
        Me.pnlDocs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDocs.Controls.Add(Me.PictureBox1)
        Me.pnlDocs.Controls.Add(Me.Label1)
        Me.pnlDocs.Controls.Add(Me.NumericUpDown1)
        Me.pnlDocs.Controls.Add(Me.lstDocTypes)
        Me.pnlDocs.Controls.Add(Me.lblDocumentTypes)
        Me.pnlDocs.Controls.Add(Me.lblSeqNo)
        Me.pnlDocs.Controls.Add(Me.lblNewDoctype)
        Me.pnlDocs.Controls.Add(Me.butModifyDoctype)
        Me.pnlDocs.Controls.Add(Me.butDeleteDoctype)
        Me.pnlDocs.Controls.Add(Me.txtNewDoctype)
        Me.pnlDocs.Controls.Add(Me.butAddNewDoctype)
        Me.pnlDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDocs.Location = New System.Drawing.Point(0, 0)
        Me.pnlDocs.Name = "pnlDocs"
        Me.pnlDocs.Size = New System.Drawing.Size(325, 301)
        Me.pnlDocs.TabIndex = 62
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.folder
        Me.PictureBox1.Location = New System.Drawing.Point(232, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(203, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 45)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "You can only modify the sequence number of a document type"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(156, 247)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown1.TabIndex = 6
        '
        'lstDocTypes
        '
        Me.lstDocTypes.FormattingEnabled = True
        Me.lstDocTypes.Location = New System.Drawing.Point(3, 20)
        Me.lstDocTypes.Name = "lstDocTypes"
        Me.lstDocTypes.Size = New System.Drawing.Size(183, 199)
        Me.lstDocTypes.TabIndex = 1
        '
        'lblDocumentTypes
        '
        Me.lblDocumentTypes.AutoSize = True
        Me.lblDocumentTypes.Location = New System.Drawing.Point(0, 5)
        Me.lblDocumentTypes.Name = "lblDocumentTypes"
        Me.lblDocumentTypes.Size = New System.Drawing.Size(98, 13)
        Me.lblDocumentTypes.TabIndex = 0
        Me.lblDocumentTypes.Text = "&Type of documents"
        '
        'lblSeqNo
        '
        Me.lblSeqNo.AutoSize = True
        Me.lblSeqNo.Location = New System.Drawing.Point(153, 230)
        Me.lblSeqNo.Name = "lblSeqNo"
        Me.lblSeqNo.Size = New System.Drawing.Size(41, 13)
        Me.lblSeqNo.TabIndex = 2
        Me.lblSeqNo.Text = "&Seq no"
        '
        'lblNewDoctype
        '
        Me.lblNewDoctype.AutoSize = True
        Me.lblNewDoctype.Location = New System.Drawing.Point(3, 230)
        Me.lblNewDoctype.Name = "lblNewDoctype"
        Me.lblNewDoctype.Size = New System.Drawing.Size(73, 13)
        Me.lblNewDoctype.TabIndex = 2
        Me.lblNewDoctype.Text = "Ne&w doc type"
        '
        'butModifyDoctype
        '
        Me.butModifyDoctype.Location = New System.Drawing.Point(111, 269)
        Me.butModifyDoctype.Name = "butModifyDoctype"
        Me.butModifyDoctype.Size = New System.Drawing.Size(102, 27)
        Me.butModifyDoctype.TabIndex = 5
        Me.butModifyDoctype.Text = "&Modify doctype"
        Me.butModifyDoctype.UseVisualStyleBackColor = True
        '
        'butDeleteDoctype
        '
        Me.butDeleteDoctype.Location = New System.Drawing.Point(218, 269)
        Me.butDeleteDoctype.Name = "butDeleteDoctype"
        Me.butDeleteDoctype.Size = New System.Drawing.Size(102, 27)
        Me.butDeleteDoctype.TabIndex = 5
        Me.butDeleteDoctype.Text = "Re&move doctype"
        Me.butDeleteDoctype.UseVisualStyleBackColor = True
        '
        'txtNewDoctype
        '
        Me.txtNewDoctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNewDoctype.Location = New System.Drawing.Point(3, 246)
        Me.txtNewDoctype.MaxLength = 20
        Me.txtNewDoctype.Name = "txtNewDoctype"
        Me.txtNewDoctype.Size = New System.Drawing.Size(146, 21)
        Me.txtNewDoctype.TabIndex = 3
        Me.txtNewDoctype.TextAsIs = ""
        '
        'butAddNewDoctype
        '
        Me.butAddNewDoctype.Location = New System.Drawing.Point(3, 269)
        Me.butAddNewDoctype.Name = "butAddNewDoctype"
        Me.butAddNewDoctype.Size = New System.Drawing.Size(103, 27)
        Me.butAddNewDoctype.TabIndex = 4
        Me.butAddNewDoctype.Text = "Add new &doctype"
        Me.butAddNewDoctype.UseVisualStyleBackColor = True
        '
        'DocmentTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 301)
        Me.Controls.Add(Me.pnlDocs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DocumentTypes"
        Me.Text = "DocumentTypes"
        Me.pnlDocs.ResumeLayout(False)
        Me.pnlDocs.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDocs As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lstDocTypes As System.Windows.Forms.ListBox
    Friend WithEvents lblDocumentTypes As System.Windows.Forms.Label
    Friend WithEvents lblSeqNo As System.Windows.Forms.Label
    Friend WithEvents lblNewDoctype As System.Windows.Forms.Label
    Friend WithEvents butModifyDoctype As System.Windows.Forms.Button
    Friend WithEvents butDeleteDoctype As System.Windows.Forms.Button
    Friend WithEvents txtNewDoctype As SquadLead.DBTextbox
    Friend WithEvents butAddNewDoctype As System.Windows.Forms.Button
End Class
