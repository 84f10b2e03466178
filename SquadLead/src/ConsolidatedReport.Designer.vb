<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsolidatedReport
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConsolidatedReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblhelp = New System.Windows.Forms.Label()
        Me.gpbInclude = New System.Windows.Forms.GroupBox()
        Me.pnlBReq = New System.Windows.Forms.Panel()
        Me.chkAccCriteria = New System.Windows.Forms.CheckBox()
        Me.chkBrDetails = New System.Windows.Forms.CheckBox()
        Me.pnlTasks = New System.Windows.Forms.Panel()
        Me.CHKTComments = New System.Windows.Forms.CheckBox()
        Me.chkTDetails = New System.Windows.Forms.CheckBox()
        Me.pnlBugs = New System.Windows.Forms.Panel()
        Me.chkBRCA = New System.Windows.Forms.CheckBox()
        Me.chkBSolution = New System.Windows.Forms.CheckBox()
        Me.chkBComments = New System.Windows.Forms.CheckBox()
        Me.chkBDetails = New System.Windows.Forms.CheckBox()
        Me.pnlReqs = New System.Windows.Forms.Panel()
        Me.chkReqComments = New System.Windows.Forms.CheckBox()
        Me.chkReqDetails = New System.Windows.Forms.CheckBox()
        Me.pnlTestcases = New System.Windows.Forms.Panel()
        Me.chkCActual = New System.Windows.Forms.CheckBox()
        Me.chkCExecproc = New System.Windows.Forms.CheckBox()
        Me.chkCExpected = New System.Windows.Forms.CheckBox()
        Me.chkCPreparation = New System.Windows.Forms.CheckBox()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butPrintPreview = New System.Windows.Forms.Button()
        Me.butSave = New System.Windows.Forms.Button()
        Me.butRefresh = New System.Windows.Forms.Button()
        Me.imglItems = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        Me.gpbInclude.SuspendLayout()
        Me.pnlBReq.SuspendLayout()
        Me.pnlTasks.SuspendLayout()
        Me.pnlBugs.SuspendLayout()
        Me.pnlReqs.SuspendLayout()
        Me.pnlTestcases.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblhelp)
        Me.Panel1.Controls.Add(Me.gpbInclude)
        Me.Panel1.Controls.Add(Me.butPrint)
        Me.Panel1.Controls.Add(Me.butPrintPreview)
        Me.Panel1.Controls.Add(Me.butSave)
        Me.Panel1.Controls.Add(Me.butRefresh)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(831, 53)
        Me.Panel1.TabIndex = 0
        '
        'lblhelp
        '
        Me.lblhelp.AutoSize = True
        Me.lblhelp.BackColor = System.Drawing.SystemColors.Info
        Me.lblhelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblhelp.Location = New System.Drawing.Point(493, 25)
        Me.lblhelp.Name = "lblhelp"
        Me.lblhelp.Size = New System.Drawing.Size(288, 15)
        Me.lblhelp.TabIndex = 5
        Me.lblhelp.Text = "Right-Double-Click to remove unnecessary columns of data"
        '
        'gpbInclude
        '
        Me.gpbInclude.Controls.Add(Me.pnlBReq)
        Me.gpbInclude.Controls.Add(Me.pnlTasks)
        Me.gpbInclude.Controls.Add(Me.pnlBugs)
        Me.gpbInclude.Controls.Add(Me.pnlReqs)
        Me.gpbInclude.Controls.Add(Me.pnlTestcases)
        Me.gpbInclude.Location = New System.Drawing.Point(139, 3)
        Me.gpbInclude.Name = "gpbInclude"
        Me.gpbInclude.Size = New System.Drawing.Size(339, 44)
        Me.gpbInclude.TabIndex = 4
        Me.gpbInclude.TabStop = False
        Me.gpbInclude.Text = "&Include"
        '
        'pnlBReq
        '
        Me.pnlBReq.Controls.Add(Me.chkAccCriteria)
        Me.pnlBReq.Controls.Add(Me.chkBrDetails)
        Me.pnlBReq.Location = New System.Drawing.Point(18, 15)
        Me.pnlBReq.Name = "pnlBReq"
        Me.pnlBReq.Size = New System.Drawing.Size(311, 22)
        Me.pnlBReq.TabIndex = 2
        '
        'chkAccCriteria
        '
        Me.chkAccCriteria.AutoSize = True
        Me.chkAccCriteria.Location = New System.Drawing.Point(78, 4)
        Me.chkAccCriteria.Name = "chkAccCriteria"
        Me.chkAccCriteria.Size = New System.Drawing.Size(118, 17)
        Me.chkAccCriteria.TabIndex = 0
        Me.chkAccCriteria.Text = "Acceptance criteria"
        Me.chkAccCriteria.UseVisualStyleBackColor = True
        '
        'chkBrDetails
        '
        Me.chkBrDetails.AutoSize = True
        Me.chkBrDetails.Location = New System.Drawing.Point(14, 4)
        Me.chkBrDetails.Name = "chkBrDetails"
        Me.chkBrDetails.Size = New System.Drawing.Size(58, 17)
        Me.chkBrDetails.TabIndex = 0
        Me.chkBrDetails.Text = "Details"
        Me.chkBrDetails.UseVisualStyleBackColor = True
        '
        'pnlTasks
        '
        Me.pnlTasks.Controls.Add(Me.CHKTComments)
        Me.pnlTasks.Controls.Add(Me.chkTDetails)
        Me.pnlTasks.Location = New System.Drawing.Point(18, 15)
        Me.pnlTasks.Name = "pnlTasks"
        Me.pnlTasks.Size = New System.Drawing.Size(311, 22)
        Me.pnlTasks.TabIndex = 0
        '
        'CHKTComments
        '
        Me.CHKTComments.AutoSize = True
        Me.CHKTComments.Location = New System.Drawing.Point(78, 4)
        Me.CHKTComments.Name = "CHKTComments"
        Me.CHKTComments.Size = New System.Drawing.Size(75, 17)
        Me.CHKTComments.TabIndex = 0
        Me.CHKTComments.Text = "Comments"
        Me.CHKTComments.UseVisualStyleBackColor = True
        '
        'chkTDetails
        '
        Me.chkTDetails.AutoSize = True
        Me.chkTDetails.Location = New System.Drawing.Point(14, 4)
        Me.chkTDetails.Name = "chkTDetails"
        Me.chkTDetails.Size = New System.Drawing.Size(58, 17)
        Me.chkTDetails.TabIndex = 0
        Me.chkTDetails.Text = "Details"
        Me.chkTDetails.UseVisualStyleBackColor = True
        '
        'pnlBugs
        '
        Me.pnlBugs.Controls.Add(Me.chkBRCA)
        Me.pnlBugs.Controls.Add(Me.chkBSolution)
        Me.pnlBugs.Controls.Add(Me.chkBComments)
        Me.pnlBugs.Controls.Add(Me.chkBDetails)
        Me.pnlBugs.Location = New System.Drawing.Point(18, 16)
        Me.pnlBugs.Name = "pnlBugs"
        Me.pnlBugs.Size = New System.Drawing.Size(311, 22)
        Me.pnlBugs.TabIndex = 0
        '
        'chkBRCA
        '
        Me.chkBRCA.AutoSize = True
        Me.chkBRCA.Location = New System.Drawing.Point(237, 4)
        Me.chkBRCA.Name = "chkBRCA"
        Me.chkBRCA.Size = New System.Drawing.Size(48, 17)
        Me.chkBRCA.TabIndex = 0
        Me.chkBRCA.Text = "RCA"
        Me.chkBRCA.UseVisualStyleBackColor = True
        '
        'chkBSolution
        '
        Me.chkBSolution.AutoSize = True
        Me.chkBSolution.Location = New System.Drawing.Point(159, 4)
        Me.chkBSolution.Name = "chkBSolution"
        Me.chkBSolution.Size = New System.Drawing.Size(64, 17)
        Me.chkBSolution.TabIndex = 0
        Me.chkBSolution.Text = "Solution"
        Me.chkBSolution.UseVisualStyleBackColor = True
        '
        'chkBComments
        '
        Me.chkBComments.AutoSize = True
        Me.chkBComments.Location = New System.Drawing.Point(78, 4)
        Me.chkBComments.Name = "chkBComments"
        Me.chkBComments.Size = New System.Drawing.Size(75, 17)
        Me.chkBComments.TabIndex = 0
        Me.chkBComments.Text = "Comments"
        Me.chkBComments.UseVisualStyleBackColor = True
        '
        'chkBDetails
        '
        Me.chkBDetails.AutoSize = True
        Me.chkBDetails.Location = New System.Drawing.Point(14, 4)
        Me.chkBDetails.Name = "chkBDetails"
        Me.chkBDetails.Size = New System.Drawing.Size(58, 17)
        Me.chkBDetails.TabIndex = 0
        Me.chkBDetails.Text = "Details"
        Me.chkBDetails.UseVisualStyleBackColor = True
        '
        'pnlReqs
        '
        Me.pnlReqs.Controls.Add(Me.chkReqComments)
        Me.pnlReqs.Controls.Add(Me.chkReqDetails)
        Me.pnlReqs.Location = New System.Drawing.Point(17, 15)
        Me.pnlReqs.Name = "pnlReqs"
        Me.pnlReqs.Size = New System.Drawing.Size(311, 22)
        Me.pnlReqs.TabIndex = 1
        '
        'chkReqComments
        '
        Me.chkReqComments.AutoSize = True
        Me.chkReqComments.Location = New System.Drawing.Point(78, 4)
        Me.chkReqComments.Name = "chkReqComments"
        Me.chkReqComments.Size = New System.Drawing.Size(75, 17)
        Me.chkReqComments.TabIndex = 0
        Me.chkReqComments.Tag = ""
        Me.chkReqComments.Text = "&Comments"
        Me.chkReqComments.UseVisualStyleBackColor = True
        '
        'chkReqDetails
        '
        Me.chkReqDetails.AutoSize = True
        Me.chkReqDetails.Location = New System.Drawing.Point(3, 4)
        Me.chkReqDetails.Name = "chkReqDetails"
        Me.chkReqDetails.Size = New System.Drawing.Size(58, 17)
        Me.chkReqDetails.TabIndex = 0
        Me.chkReqDetails.Tag = ""
        Me.chkReqDetails.Text = "&Details"
        Me.chkReqDetails.UseVisualStyleBackColor = True
        '
        'pnlTestcases
        '
        Me.pnlTestcases.Controls.Add(Me.chkCActual)
        Me.pnlTestcases.Controls.Add(Me.chkCExecproc)
        Me.pnlTestcases.Controls.Add(Me.chkCExpected)
        Me.pnlTestcases.Controls.Add(Me.chkCPreparation)
        Me.pnlTestcases.Location = New System.Drawing.Point(18, 14)
        Me.pnlTestcases.Name = "pnlTestcases"
        Me.pnlTestcases.Size = New System.Drawing.Size(311, 22)
        Me.pnlTestcases.TabIndex = 0
        '
        'chkCActual
        '
        Me.chkCActual.AutoSize = True
        Me.chkCActual.Location = New System.Drawing.Point(237, 4)
        Me.chkCActual.Name = "chkCActual"
        Me.chkCActual.Size = New System.Drawing.Size(56, 17)
        Me.chkCActual.TabIndex = 0
        Me.chkCActual.Text = "Actual"
        Me.chkCActual.UseVisualStyleBackColor = True
        '
        'chkCExecproc
        '
        Me.chkCExecproc.AutoSize = True
        Me.chkCExecproc.Location = New System.Drawing.Point(78, 4)
        Me.chkCExecproc.Name = "chkCExecproc"
        Me.chkCExecproc.Size = New System.Drawing.Size(74, 17)
        Me.chkCExecproc.TabIndex = 0
        Me.chkCExecproc.Text = "Exec proc"
        Me.chkCExecproc.UseVisualStyleBackColor = True
        '
        'chkCExpected
        '
        Me.chkCExpected.AutoSize = True
        Me.chkCExpected.Location = New System.Drawing.Point(159, 4)
        Me.chkCExpected.Name = "chkCExpected"
        Me.chkCExpected.Size = New System.Drawing.Size(71, 17)
        Me.chkCExpected.TabIndex = 0
        Me.chkCExpected.Text = "Expected"
        Me.chkCExpected.UseVisualStyleBackColor = True
        '
        'chkCPreparation
        '
        Me.chkCPreparation.AutoSize = True
        Me.chkCPreparation.Location = New System.Drawing.Point(3, 4)
        Me.chkCPreparation.Name = "chkCPreparation"
        Me.chkCPreparation.Size = New System.Drawing.Size(80, 17)
        Me.chkCPreparation.TabIndex = 0
        Me.chkCPreparation.Text = "Preparation"
        Me.chkCPreparation.UseVisualStyleBackColor = True
        '
        'butPrint
        '
        Me.butPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butPrint.Image = My.Resources.Resources.print
        Me.butPrint.Location = New System.Drawing.Point(72, 19)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(24, 23)
        Me.butPrint.TabIndex = 2
        Me.butPrint.UseVisualStyleBackColor = True
        '
        'butPrintPreview
        '
        Me.butPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butPrintPreview.Image = My.Resources.Resources.printpreview
        Me.butPrintPreview.Location = New System.Drawing.Point(42, 18)
        Me.butPrintPreview.Name = "butPrintPreview"
        Me.butPrintPreview.Size = New System.Drawing.Size(24, 23)
        Me.butPrintPreview.TabIndex = 1
        Me.butPrintPreview.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butSave.Image = My.Resources.Resources.Save
        Me.butSave.Location = New System.Drawing.Point(12, 18)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(24, 23)
        Me.butSave.TabIndex = 0
        Me.butSave.UseVisualStyleBackColor = True
        '
        'butRefresh
        '
        Me.butRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRefresh.Image = My.Resources.Resources.Reload
        Me.butRefresh.Location = New System.Drawing.Point(109, 19)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(24, 23)
        Me.butRefresh.TabIndex = 3
        Me.butRefresh.UseVisualStyleBackColor = True
        '
        'imglItems
        '
        Me.imglItems.ImageStream = CType(resources.GetObject("imglItems.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglItems.TransparentColor = System.Drawing.Color.Transparent
        Me.imglItems.Images.SetKeyName(0, "Unassigned.ico")
        Me.imglItems.Images.SetKeyName(1, "assignedtoothers.ico")
        Me.imglItems.Images.SetKeyName(2, "Progress.ico")
        Me.imglItems.Images.SetKeyName(3, "Concern.ico")
        Me.imglItems.Images.SetKeyName(4, "Complete.ico")
        Me.imglItems.Images.SetKeyName(5, "Delete.ico")
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 53)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(831, 421)
        Me.DataGridView1.TabIndex = 1
        '
        'PrintDocument1
        '
        '
        'ConsolidatedReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 474)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConsolidatedReport"
        Me.ShowInTaskbar = False
        Me.Text = "ConsolidatedReport"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbInclude.ResumeLayout(False)
        Me.pnlBReq.ResumeLayout(False)
        Me.pnlBReq.PerformLayout()
        Me.pnlTasks.ResumeLayout(False)
        Me.pnlTasks.PerformLayout()
        Me.pnlBugs.ResumeLayout(False)
        Me.pnlBugs.PerformLayout()
        Me.pnlReqs.ResumeLayout(False)
        Me.pnlReqs.PerformLayout()
        Me.pnlTestcases.ResumeLayout(False)
        Me.pnlTestcases.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butRefresh As System.Windows.Forms.Button
    Friend WithEvents imglItems As System.Windows.Forms.ImageList
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents gpbInclude As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTestcases As System.Windows.Forms.Panel
    Friend WithEvents pnlBugs As System.Windows.Forms.Panel
    Friend WithEvents pnlTasks As System.Windows.Forms.Panel
    Friend WithEvents CHKTComments As System.Windows.Forms.CheckBox
    Friend WithEvents chkTDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkBRCA As System.Windows.Forms.CheckBox
    Friend WithEvents chkBSolution As System.Windows.Forms.CheckBox
    Friend WithEvents chkBComments As System.Windows.Forms.CheckBox
    Friend WithEvents chkBDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkCActual As System.Windows.Forms.CheckBox
    Friend WithEvents chkCExecproc As System.Windows.Forms.CheckBox
    Friend WithEvents chkCExpected As System.Windows.Forms.CheckBox
    Friend WithEvents chkCPreparation As System.Windows.Forms.CheckBox
    Friend WithEvents pnlReqs As System.Windows.Forms.Panel
    Friend WithEvents chkReqComments As System.Windows.Forms.CheckBox
    Friend WithEvents chkReqDetails As System.Windows.Forms.CheckBox
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butPrintPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblhelp As System.Windows.Forms.Label
    Friend WithEvents pnlBReq As System.Windows.Forms.Panel
    Friend WithEvents chkAccCriteria As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrDetails As System.Windows.Forms.CheckBox
End Class
