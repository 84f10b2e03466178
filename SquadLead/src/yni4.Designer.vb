<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class yni4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(yni4))
        Me.YesNoIndicator2 = New SquadLead.YesNoIndicator
        Me.YesNoIndicator1 = New SquadLead.YesNoIndicator
        Me.YesNoIndicator3 = New SquadLead.YesNoIndicator
        Me.YesNoIndicator4 = New SquadLead.YesNoIndicator
        Me.SuspendLayout()
        '
        'YesNoIndicator2
        '
        Me.YesNoIndicator2.BackgroundImage = CType(resources.GetObject("YesNoIndicator2.BackgroundImage"), System.Drawing.Image)
        Me.YesNoIndicator2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.YesNoIndicator2.Location = New System.Drawing.Point(28, 0)
        Me.YesNoIndicator2.Name = "YesNoIndicator2"
        Me.YesNoIndicator2.Size = New System.Drawing.Size(12, 13)
        Me.YesNoIndicator2.TabIndex = 0
        '
        'YesNoIndicator1
        '
        Me.YesNoIndicator1.BackgroundImage = CType(resources.GetObject("YesNoIndicator1.BackgroundImage"), System.Drawing.Image)
        Me.YesNoIndicator1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.YesNoIndicator1.Location = New System.Drawing.Point(0, 0)
        Me.YesNoIndicator1.Name = "YesNoIndicator1"
        Me.YesNoIndicator1.Size = New System.Drawing.Size(12, 13)
        Me.YesNoIndicator1.TabIndex = 0
        '
        'YesNoIndicator3
        '
        Me.YesNoIndicator3.BackgroundImage = CType(resources.GetObject("YesNoIndicator3.BackgroundImage"), System.Drawing.Image)
        Me.YesNoIndicator3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.YesNoIndicator3.Location = New System.Drawing.Point(56, 0)
        Me.YesNoIndicator3.Name = "YesNoIndicator3"
        Me.YesNoIndicator3.Size = New System.Drawing.Size(12, 13)
        Me.YesNoIndicator3.TabIndex = 0
        '
        'YesNoIndicator4
        '
        Me.YesNoIndicator4.BackgroundImage = CType(resources.GetObject("YesNoIndicator4.BackgroundImage"), System.Drawing.Image)
        Me.YesNoIndicator4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.YesNoIndicator4.Location = New System.Drawing.Point(87, 0)
        Me.YesNoIndicator4.Name = "YesNoIndicator4"
        Me.YesNoIndicator4.Size = New System.Drawing.Size(12, 13)
        Me.YesNoIndicator4.TabIndex = 0
        '
        'yni4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.YesNoIndicator4)
        Me.Controls.Add(Me.YesNoIndicator3)
        Me.Controls.Add(Me.YesNoIndicator2)
        Me.Controls.Add(Me.YesNoIndicator1)
        Me.Name = "yni4"
        Me.Size = New System.Drawing.Size(103, 14)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents YesNoIndicator1 As SquadLead.YesNoIndicator
    Friend WithEvents YesNoIndicator2 As SquadLead.YesNoIndicator
    Friend WithEvents YesNoIndicator3 As SquadLead.YesNoIndicator
    Friend WithEvents YesNoIndicator4 As SquadLead.YesNoIndicator

End Class
