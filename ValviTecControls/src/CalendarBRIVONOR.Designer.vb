<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarBRIVONOR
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.butToday = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MonthYear1 = New MonthYear
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MonthYear1)
        Me.Panel1.Controls.Add(Me.butToday)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(347, 20)
        Me.Panel1.TabIndex = 1
        '
        'butToday
        '
        Me.butToday.Dock = System.Windows.Forms.DockStyle.Right
        Me.butToday.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butToday.Location = New System.Drawing.Point(302, 0)
        Me.butToday.Name = "butToday"
        Me.butToday.Size = New System.Drawing.Size(45, 20)
        Me.butToday.TabIndex = 4
        Me.butToday.Text = "&Today"
        Me.butToday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butToday.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(347, 21)
        Me.Panel2.TabIndex = 2
        '
        'MonthYear1
        '
        Me.MonthYear1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MonthYear1.Dock = System.Windows.Forms.DockStyle.Right
        Me.MonthYear1.Location = New System.Drawing.Point(139, 0)
        Me.MonthYear1.Date = "Nov-2011"
        Me.MonthYear1.Name = "MonthYear1"
        Me.MonthYear1.Size = New System.Drawing.Size(163, 20)
        Me.MonthYear1.TabIndex = 5
        '
        'CalendarBRIVONOR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CalendarBRIVONOR"
        Me.Size = New System.Drawing.Size(347, 278)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents butToday As System.Windows.Forms.Button
    Friend WithEvents MonthYear1 As MonthYear

End Class
