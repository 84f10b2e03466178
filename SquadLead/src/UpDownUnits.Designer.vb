<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpDownUnits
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
        Me.butScroll = New System.Windows.Forms.Button()
        Me.nupdValue = New System.Windows.Forms.NumericUpDown()
        Me.txtUnits = New DBTextbox()
        CType(Me.nupdValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butScroll
        '
        Me.butScroll.Dock = System.Windows.Forms.DockStyle.Right
        Me.butScroll.Location = New System.Drawing.Point(82, 0)
        Me.butScroll.Name = "butScroll"
        Me.butScroll.Size = New System.Drawing.Size(15, 20)
        Me.butScroll.TabIndex = 0
        Me.butScroll.Text = ">"
        Me.butScroll.UseVisualStyleBackColor = True
        '
        'nupdValue
        '
        Me.nupdValue.DecimalPlaces = 2
        Me.nupdValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nupdValue.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nupdValue.Location = New System.Drawing.Point(0, 0)
        Me.nupdValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupdValue.Name = "nupdValue"
        Me.nupdValue.Size = New System.Drawing.Size(65, 20)
        Me.nupdValue.TabIndex = 6
        Me.nupdValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnits
        '
        Me.txtUnits.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtUnits.Location = New System.Drawing.Point(65, 0)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.ReadOnly = True
        Me.txtUnits.Size = New System.Drawing.Size(17, 21)
        Me.txtUnits.TabIndex = 5
        Me.txtUnits.Text = "h"
        Me.txtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtUnits.TextAsIs = "h"
        '
        'UpDownUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nupdValue)
        Me.Controls.Add(Me.txtUnits)
        Me.Controls.Add(Me.butScroll)
        Me.Name = "UpDownUnits"
        Me.Size = New System.Drawing.Size(97, 20)
        CType(Me.nupdValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butScroll As System.Windows.Forms.Button
    Friend WithEvents nupdValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtUnits As DBTextbox

End Class
