<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllocationSheet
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
    Friend WithEvents TopHeader As System.Windows.Forms.Panel
    Friend WithEvents Resourcenames As System.Windows.Forms.Panel
    Friend WithEvents TopCross As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TopHeader = New System.Windows.Forms.Panel
        Me.TopCross = New System.Windows.Forms.Label
        Me.Resourcenames = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TopHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopHeader
        '
        Me.TopHeader.Controls.Add(Me.TopCross)
        Me.TopHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopHeader.Location = New System.Drawing.Point(0, 0)
        Me.TopHeader.Name = "TopHeader"
        Me.TopHeader.Size = New System.Drawing.Size(797, 40)
        Me.TopHeader.TabIndex = 0
        '
        'TopCross
        '
        Me.TopCross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopCross.Dock = System.Windows.Forms.DockStyle.Left
        Me.TopCross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopCross.Location = New System.Drawing.Point(0, 0)
        Me.TopCross.Name = "TopCross"
        Me.TopCross.Size = New System.Drawing.Size(78, 40)
        Me.TopCross.TabIndex = 0
        Me.TopCross.Text = "Days   -->" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "-------------" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Resources" & ""
        Me.TopCross.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Resourcenames
        '
        Me.Resourcenames.Dock = System.Windows.Forms.DockStyle.Left
        Me.Resourcenames.Location = New System.Drawing.Point(0, 40)
        Me.Resourcenames.Name = "Resourcenames"
        Me.Resourcenames.Size = New System.Drawing.Size(78, 431)
        Me.Resourcenames.TabIndex = 2
        '
        'AllocationSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Resourcenames)
        Me.Controls.Add(Me.TopHeader)
        Me.Name = "AllocationSheet"
        Me.Size = New System.Drawing.Size(797, 471)
        Me.TopHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
