<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMTPPassword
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
        Me.txtSMTPpwd = New SquadLead.DBTextbox()
        Me.btnSMTPpwdclick = New System.Windows.Forms.Button()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtSMTPpwd
        '
        Me.txtSMTPpwd.Location = New System.Drawing.Point(3, 4)
        Me.txtSMTPpwd.Name = "txtSMTPpwd"
        Me.txtSMTPpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPpwd.Size = New System.Drawing.Size(215, 20)
        Me.txtSMTPpwd.TabIndex = 0
        Me.txtSMTPpwd.TextAsIs = ""
        '
        'btnSMTPpwdclick
        '
        Me.btnSMTPpwdclick.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSMTPpwdclick.Location = New System.Drawing.Point(224, 2)
        Me.btnSMTPpwdclick.Name = "btnSMTPpwdclick"
        Me.btnSMTPpwdclick.Size = New System.Drawing.Size(197, 22)
        Me.btnSMTPpwdclick.TabIndex = 1
        Me.btnSMTPpwdclick.Text = "Enter SMTP password and click here"
        Me.btnSMTPpwdclick.UseVisualStyleBackColor = True
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.Location = New System.Drawing.Point(5, 31)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(10, 13)
        Me.lblMail.TabIndex = 2
        Me.lblMail.Text = " "
        '
        'SMTPPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 43)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.btnSMTPpwdclick)
        Me.Controls.Add(Me.txtSMTPpwd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SMTPPassword"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSMTPpwd As SquadLead.DBTextbox
    Friend WithEvents btnSMTPpwdclick As System.Windows.Forms.Button
    Friend WithEvents lblMail As System.Windows.Forms.Label

End Class
