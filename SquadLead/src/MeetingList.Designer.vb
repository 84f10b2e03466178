<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeetingList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MeetingList))
        Me.butAdd = New System.Windows.Forms.Button
        Me.butExit = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ctxMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxNewMeeting = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.CalendarVL1 = New ValviTec.Controls.CalendarBRIVONOR
        Me.Panel1.SuspendLayout()
        Me.ctxMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'butAdd
        '
        Me.butAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAdd.Location = New System.Drawing.Point(7, 24)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(113, 23)
        Me.butAdd.TabIndex = 0
        Me.butAdd.Text = "&Add"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butExit
        '
        Me.butExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butExit.Location = New System.Drawing.Point(7, 53)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(113, 23)
        Me.butExit.TabIndex = 1
        Me.butExit.Text = "E&xit"
        Me.butExit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butAdd)
        Me.Panel1.Controls.Add(Me.butExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(807, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(123, 612)
        Me.Panel1.TabIndex = 5
        '
        'ctxMain
        '
        Me.ctxMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxNewMeeting, Me.ctxEdit, Me.ctxDelete})
        Me.ctxMain.Name = "ctxMain"
        Me.ctxMain.Size = New System.Drawing.Size(137, 70)
        '
        'ctxNewMeeting
        '
        Me.ctxNewMeeting.Name = "ctxNewMeeting"
        Me.ctxNewMeeting.Size = New System.Drawing.Size(136, 22)
        Me.ctxNewMeeting.Text = "&New meeting"
        '
        'ctxEdit
        '
        Me.ctxEdit.Name = "ctxEdit"
        Me.ctxEdit.Size = New System.Drawing.Size(136, 22)
        Me.ctxEdit.Text = "Edit"
        '
        'ctxDelete
        '
        Me.ctxDelete.Name = "ctxDelete"
        Me.ctxDelete.Size = New System.Drawing.Size(136, 22)
        Me.ctxDelete.Text = "&Delete"
        '
        'CalendarVL1
        '
        Me.CalendarVL1.CurrentMonthColor = System.Drawing.Color.White
        Me.CalendarVL1.DayGridLines = True
        Me.CalendarVL1.DayNoFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarVL1.DayNoForeColor = System.Drawing.SystemColors.ControlText
        Me.CalendarVL1.DayPOP = True
        Me.CalendarVL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalendarVL1.HolidayColor = System.Drawing.Color.Yellow
        Me.CalendarVL1.InnerBorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CalendarVL1.InnerScrollbars = False
        Me.CalendarVL1.Location = New System.Drawing.Point(0, 0)
        Me.CalendarVL1.MarkSaturdaysOff = False
        Me.CalendarVL1.MarkSundaysOff = False
        Me.CalendarVL1.Name = "CalendarVL1"
        Me.CalendarVL1.PrevNextMonthColor = System.Drawing.Color.LightGray
        Me.CalendarVL1.Size = New System.Drawing.Size(807, 612)
        Me.CalendarVL1.TabIndex = 6
        Me.CalendarVL1.Value = New Date(2011, 11, 1, 0, 0, 0, 0)
        Me.CalendarVL1.WeekdayColor = System.Drawing.Color.GreenYellow
        Me.CalendarVL1.WeekDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarVL1.WeekDayForeColor = System.Drawing.SystemColors.ControlText
        '
        'MeetingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 612)
        Me.Controls.Add(Me.CalendarVL1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MeetingList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MeetingList"
        Me.Panel1.ResumeLayout(False)
        Me.ctxMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butExit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ctxMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxNewMeeting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarVL1 As ValviTec.Controls.CalendarBRIVONOR
End Class
