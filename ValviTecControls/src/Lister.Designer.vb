<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lister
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
        Me.Clock1 = New ValviTec.Controls.Clock
        Me.SuspendLayout()
        '
        'Clock1
        '
        Me.Clock1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Clock1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Clock1.Location = New System.Drawing.Point(17, 17)
        Me.Clock1.Name = "Clock1"
        Me.Clock1.Size = New System.Drawing.Size(91, 91)
        Me.Clock1.TabIndex = 0
        '
        'Lister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.clockbig
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.Clock1)
        Me.DoubleBuffered = True
        Me.Name = "Lister"
        Me.Size = New System.Drawing.Size(125, 125)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Clock1 As ValviTec.Controls.Clock

End Class
