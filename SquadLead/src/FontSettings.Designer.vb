<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FontSettings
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
        Me.butRichFont = New System.Windows.Forms.Button()
        Me.butTextFont = New System.Windows.Forms.Button()
        Me.butTreeFont = New System.Windows.Forms.Button()
        Me.chkCalPop = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'butRichFont
        '
        Me.butRichFont.Location = New System.Drawing.Point(12, 23)
        Me.butRichFont.Name = "butRichFont"
        Me.butRichFont.Size = New System.Drawing.Size(82, 23)
        Me.butRichFont.TabIndex = 0
        Me.butRichFont.Text = "Rich Font"
        Me.butRichFont.UseVisualStyleBackColor = True
        '
        'butTextFont
        '
        Me.butTextFont.Location = New System.Drawing.Point(12, 52)
        Me.butTextFont.Name = "butTextFont"
        Me.butTextFont.Size = New System.Drawing.Size(82, 23)
        Me.butTextFont.TabIndex = 0
        Me.butTextFont.Text = "Text Font"
        Me.butTextFont.UseVisualStyleBackColor = True
        '
        'butTreeFont
        '
        Me.butTreeFont.Location = New System.Drawing.Point(12, 81)
        Me.butTreeFont.Name = "butTreeFont"
        Me.butTreeFont.Size = New System.Drawing.Size(82, 23)
        Me.butTreeFont.TabIndex = 0
        Me.butTreeFont.Text = "Tree Font"
        Me.butTreeFont.UseVisualStyleBackColor = True
        '
        'chkCalPop
        '
        Me.chkCalPop.AutoSize = True
        Me.chkCalPop.Location = New System.Drawing.Point(14, 115)
        Me.chkCalPop.Name = "chkCalPop"
        Me.chkCalPop.Size = New System.Drawing.Size(89, 17)
        Me.chkCalPop.TabIndex = 1
        Me.chkCalPop.Text = "&Calendar pop"
        Me.chkCalPop.UseVisualStyleBackColor = True
        '
        'FontSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(107, 144)
        Me.Controls.Add(Me.chkCalPop)
        Me.Controls.Add(Me.butTreeFont)
        Me.Controls.Add(Me.butTextFont)
        Me.Controls.Add(Me.butRichFont)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FontSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MySettings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butRichFont As System.Windows.Forms.Button
    Friend WithEvents butTextFont As System.Windows.Forms.Button
    Friend WithEvents butTreeFont As System.Windows.Forms.Button
    Friend WithEvents chkCalPop As System.Windows.Forms.CheckBox
End Class
