<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DockableToolbox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.chkCollapse = New System.Windows.Forms.CheckBox()
        Me.pnlInner = New System.Windows.Forms.Panel()
        Me.pnlTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.chkCollapse)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(200, 19)
        Me.pnlTitle.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(181, 19)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCollapse
        '
        Me.chkCollapse.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCollapse.Dock = System.Windows.Forms.DockStyle.Right
        Me.chkCollapse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCollapse.Location = New System.Drawing.Point(181, 0)
        Me.chkCollapse.Name = "chkCollapse"
        Me.chkCollapse.Size = New System.Drawing.Size(19, 19)
        Me.chkCollapse.TabIndex = 1
        Me.chkCollapse.Text = "<"
        Me.chkCollapse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlInner
        '
        Me.pnlInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInner.Location = New System.Drawing.Point(0, 19)
        Me.pnlInner.Name = "pnlInner"
        Me.pnlInner.Size = New System.Drawing.Size(200, 281)
        Me.pnlInner.TabIndex = 1
        '
        'DockableToolbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlInner)
        Me.Controls.Add(Me.pnlTitle)
        Me.Name = "DockableToolbox"
        Me.Size = New System.Drawing.Size(200, 300)
        Me.pnlTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents chkCollapse As System.Windows.Forms.CheckBox
    Friend WithEvents pnlInner As System.Windows.Forms.Panel

End Class
