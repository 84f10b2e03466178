<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Daybox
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Daybox))
        Me.lblDayno = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkMakebig = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblDayno
        '
        Me.lblDayno.BackColor = System.Drawing.Color.White
        Me.lblDayno.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDayno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDayno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayno.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDayno.Location = New System.Drawing.Point(0, 0)
        Me.lblDayno.Name = "lblDayno"
        Me.lblDayno.Size = New System.Drawing.Size(144, 16)
        Me.lblDayno.TabIndex = 0
        Me.lblDayno.Text = "1"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "today.ico")
        Me.ImageList1.Images.SetKeyName(1, "big.ico")
        Me.ImageList1.Images.SetKeyName(2, "normal.ico")
        '
        'chkMakebig
        '
        Me.chkMakebig.AutoSize = True
        Me.chkMakebig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkMakebig.ImageIndex = 0
        Me.chkMakebig.Location = New System.Drawing.Point(26, 3)
        Me.chkMakebig.Name = "chkMakebig"
        Me.chkMakebig.Size = New System.Drawing.Size(13, 12)
        Me.chkMakebig.TabIndex = 1
        Me.chkMakebig.UseVisualStyleBackColor = True
        '
        'Daybox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font

        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.chkMakebig)
        Me.Controls.Add(Me.lblDayno)
        Me.Name = "Daybox"
        Me.Size = New System.Drawing.Size(144, 126)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDayno As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lstItems As System.Windows.Forms.ListView
    Friend WithEvents chkMakebig As System.Windows.Forms.CheckBox

End Class
