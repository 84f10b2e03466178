<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MonthYear
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.butRight = New System.Windows.Forms.Button()
        Me.butLeft = New System.Windows.Forms.Button()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.nupdYear = New System.Windows.Forms.NumericUpDown()
        Me.ctxMonth = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxJan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxFeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMarch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxApril = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxJune = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxJuly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAugust = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxSeptember = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxOctober = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxNovember = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxDecember = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxToday = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxGotoday = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.nupdYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMonth.SuspendLayout()
        Me.ctxToday.SuspendLayout()
        Me.SuspendLayout()
        '
        'butRight
        '
        Me.butRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.butRight.Image = Global.ValviTec.Controls.My.Resources.Resources.right.ToBitmap
        Me.butRight.Location = New System.Drawing.Point(237, 0)
        Me.butRight.Name = "butRight"
        Me.butRight.Size = New System.Drawing.Size(24, 20)
        Me.butRight.TabIndex = 1
        Me.butRight.UseVisualStyleBackColor = True
        '
        'butLeft
        '
        Me.butLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.butLeft.Image = Global.ValviTec.Controls.My.Resources.Resources.left1.ToBitmap
        Me.butLeft.Location = New System.Drawing.Point(0, 0)
        Me.butLeft.Name = "butLeft"
        Me.butLeft.Size = New System.Drawing.Size(24, 20)
        Me.butLeft.TabIndex = 0
        Me.butLeft.UseVisualStyleBackColor = True
        '
        'lblMonth
        '
        Me.lblMonth.ContextMenuStrip = Me.ctxToday
        Me.lblMonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.White
        Me.lblMonth.Location = New System.Drawing.Point(24, 0)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(72, 20)
        Me.lblMonth.TabIndex = 2
        Me.lblMonth.Text = "Label1"
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYear
        '
        Me.lblYear.ContextMenuStrip = Me.ctxToday
        Me.lblYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.ForeColor = System.Drawing.Color.White
        Me.lblYear.Location = New System.Drawing.Point(96, 0)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(141, 20)
        Me.lblYear.TabIndex = 4
        Me.lblYear.Text = "Label1"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nupdYear
        '
        Me.nupdYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.nupdYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.nupdYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupdYear.ForeColor = System.Drawing.Color.White
        Me.nupdYear.Location = New System.Drawing.Point(163, 3)
        Me.nupdYear.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nupdYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nupdYear.Name = "nupdYear"
        Me.nupdYear.Size = New System.Drawing.Size(82, 16)
        Me.nupdYear.TabIndex = 5
        Me.nupdYear.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nupdYear.Visible = False
        '
        'ctxMonth
        '
        Me.ctxMonth.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxJan, Me.ctxFeb, Me.ctxMarch, Me.ctxApril, Me.ctxMay, Me.ctxJune, Me.ctxJuly, Me.ctxAugust, Me.ctxSeptember, Me.ctxOctober, Me.ctxNovember, Me.ctxDecember})
        Me.ctxMonth.Name = "ctxMonth"
        Me.ctxMonth.ShowImageMargin = False
        Me.ctxMonth.Size = New System.Drawing.Size(102, 268)
        '
        'ctxJan
        '
        Me.ctxJan.Name = "ctxJan"
        Me.ctxJan.Size = New System.Drawing.Size(101, 22)
        Me.ctxJan.Text = "January"
        '
        'ctxFeb
        '
        Me.ctxFeb.Name = "ctxFeb"
        Me.ctxFeb.Size = New System.Drawing.Size(101, 22)
        Me.ctxFeb.Text = "February"
        '
        'ctxMarch
        '
        Me.ctxMarch.Name = "ctxMarch"
        Me.ctxMarch.Size = New System.Drawing.Size(101, 22)
        Me.ctxMarch.Text = "March"
        '
        'ctxApril
        '
        Me.ctxApril.Name = "ctxApril"
        Me.ctxApril.Size = New System.Drawing.Size(101, 22)
        Me.ctxApril.Text = "April"
        '
        'ctxMay
        '
        Me.ctxMay.Name = "ctxMay"
        Me.ctxMay.Size = New System.Drawing.Size(101, 22)
        Me.ctxMay.Text = "May"
        '
        'ctxJune
        '
        Me.ctxJune.Name = "ctxJune"
        Me.ctxJune.Size = New System.Drawing.Size(101, 22)
        Me.ctxJune.Text = "June"
        Me.ctxJune.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctxJuly
        '
        Me.ctxJuly.Name = "ctxJuly"
        Me.ctxJuly.Size = New System.Drawing.Size(101, 22)
        Me.ctxJuly.Text = "July"
        '
        'ctxAugust
        '
        Me.ctxAugust.Name = "ctxAugust"
        Me.ctxAugust.Size = New System.Drawing.Size(101, 22)
        Me.ctxAugust.Text = "August"
        '
        'ctxSeptember
        '
        Me.ctxSeptember.Name = "ctxSeptember"
        Me.ctxSeptember.Size = New System.Drawing.Size(101, 22)
        Me.ctxSeptember.Text = "September"
        '
        'ctxOctober
        '
        Me.ctxOctober.Name = "ctxOctober"
        Me.ctxOctober.Size = New System.Drawing.Size(101, 22)
        Me.ctxOctober.Text = "October"
        '
        'ctxNovember
        '
        Me.ctxNovember.Name = "ctxNovember"
        Me.ctxNovember.Size = New System.Drawing.Size(101, 22)
        Me.ctxNovember.Text = "November"
        '
        'ctxDecember
        '
        Me.ctxDecember.Name = "ctxDecember"
        Me.ctxDecember.Size = New System.Drawing.Size(101, 22)
        Me.ctxDecember.Text = "December"
        '
        'ctxToday
        '
        Me.ctxToday.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxGotoday})
        Me.ctxToday.Name = "ctxMonth"
        Me.ctxToday.ShowImageMargin = False
        Me.ctxToday.Size = New System.Drawing.Size(114, 26)
        '
        'ctxGotoday
        '
        Me.ctxGotoday.Name = "ctxGotoday"
        Me.ctxGotoday.Size = New System.Drawing.Size(113, 22)
        Me.ctxGotoday.Text = "&Go to current"
        '
        'MonthYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.nupdYear)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.butRight)
        Me.Controls.Add(Me.butLeft)
        Me.Name = "MonthYear"
        Me.Size = New System.Drawing.Size(261, 20)
        CType(Me.nupdYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMonth.ResumeLayout(False)
        Me.ctxToday.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butLeft As System.Windows.Forms.Button
    Friend WithEvents butRight As System.Windows.Forms.Button
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents nupdYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents ctxMonth As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxJan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxFeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMarch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxApril As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxJune As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxJuly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAugust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxSeptember As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxOctober As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxNovember As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDecember As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxToday As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxGotoday As System.Windows.Forms.ToolStripMenuItem

End Class
