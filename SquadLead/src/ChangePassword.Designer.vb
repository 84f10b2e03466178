<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangePassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangePassword))
        Me.lblNewpwd = New System.Windows.Forms.Label()
        Me.lblConfirmpwd = New System.Windows.Forms.Label()
        Me.txtNewpwd = New SquadLead.DBTextbox()
        Me.txtConfirmpwd = New SquadLead.DBTextbox()
        Me.butOk = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.cboAdmins = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lblNewpwd
        '
        Me.lblNewpwd.AutoSize = True
        Me.lblNewpwd.Location = New System.Drawing.Point(7, 27)
        Me.lblNewpwd.Name = "lblNewpwd"
        Me.lblNewpwd.Size = New System.Drawing.Size(78, 13)
        Me.lblNewpwd.TabIndex = 0
        Me.lblNewpwd.Text = "&New Password"
        '
        'lblConfirmpwd
        '
        Me.lblConfirmpwd.AutoSize = True
        Me.lblConfirmpwd.Location = New System.Drawing.Point(5, 78)
        Me.lblConfirmpwd.Name = "lblConfirmpwd"
        Me.lblConfirmpwd.Size = New System.Drawing.Size(91, 13)
        Me.lblConfirmpwd.TabIndex = 1
        Me.lblConfirmpwd.Text = "Confi&rm Password"
        '
        'txtNewpwd
        '
        Me.txtNewpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtNewpwd.Location = New System.Drawing.Point(9, 43)
        Me.txtNewpwd.Name = "txtNewpwd"
        Me.txtNewpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewpwd.Size = New System.Drawing.Size(156, 21)
        Me.txtNewpwd.TabIndex = 2
        Me.txtNewpwd.TextAsIs = ""
        '
        'txtConfirmpwd
        '
        Me.txtConfirmpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtConfirmpwd.Location = New System.Drawing.Point(7, 91)
        Me.txtConfirmpwd.Name = "txtConfirmpwd"
        Me.txtConfirmpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmpwd.Size = New System.Drawing.Size(156, 21)
        Me.txtConfirmpwd.TabIndex = 3
        Me.txtConfirmpwd.TextAsIs = ""
        '
        'butOk
        '
        Me.butOk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butOk.Location = New System.Drawing.Point(7, 123)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(75, 23)
        Me.butOk.TabIndex = 4
        Me.butOk.Text = "OK"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butCancel.Location = New System.Drawing.Point(87, 123)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'cboAdmins
        '
        Me.cboAdmins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdmins.FormattingEnabled = True
        Me.cboAdmins.Items.AddRange(New Object() {"SLADMIN", "SLUSER"})
        Me.cboAdmins.Location = New System.Drawing.Point(8, 1)
        Me.cboAdmins.Name = "cboAdmins"
        Me.cboAdmins.Size = New System.Drawing.Size(152, 21)
        Me.cboAdmins.TabIndex = 6
        '
        'ResetPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(171, 154)
        Me.Controls.Add(Me.cboAdmins)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOk)
        Me.Controls.Add(Me.txtConfirmpwd)
        Me.Controls.Add(Me.txtNewpwd)
        Me.Controls.Add(Me.lblConfirmpwd)
        Me.Controls.Add(Me.lblNewpwd)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ResetPassword"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reset Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNewpwd As System.Windows.Forms.Label
    Friend WithEvents lblConfirmpwd As System.Windows.Forms.Label
    Friend WithEvents txtNewpwd As SquadLead.DBTextbox
    Friend WithEvents txtConfirmpwd As SquadLead.DBTextbox
    Friend WithEvents butOk As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents cboAdmins As System.Windows.Forms.ComboBox

End Class
