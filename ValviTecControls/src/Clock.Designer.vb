<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clock
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If disposing Then Timer1.Dispose() : Graph.Dispose() : TMPIMG.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Timer1 = New System.Timers.Timer
        Me.clockI = New System.Windows.Forms.PictureBox
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clockI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        Me.Timer1.SynchronizingObject = Me
        '
        'clockI
        '
        Me.clockI.BackgroundImage = My.Resources.Resources.clocksmall
        Me.clockI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.clockI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clockI.Location = New System.Drawing.Point(0, 0)
        Me.clockI.Name = "clockI"
        Me.clockI.Size = New System.Drawing.Size(129, 130)
        Me.clockI.TabIndex = 1
        Me.clockI.TabStop = False
        '
        'Clock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Controls.Add(Me.clockI)
        Me.DoubleBuffered = True
        Me.Name = "Clock"
        Me.Size = New System.Drawing.Size(129, 130)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clockI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents clockI As System.Windows.Forms.PictureBox

End Class
