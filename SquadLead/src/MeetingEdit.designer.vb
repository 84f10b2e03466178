<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeetingEdit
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MeetingEdit))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.tmeTime = New System.Windows.Forms.Button()
        Me.lblSummary = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.lblChairedby = New System.Windows.Forms.Label()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.lstAssignedUsers = New System.Windows.Forms.ListBox()
        Me.lstAvailableUsers = New System.Windows.Forms.ListBox()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.lblActionpoints = New System.Windows.Forms.Label()
        Me.txtActions = New SquadLead.RichTextEdit()
        Me.txtDetails = New SquadLead.RichTextEdit()
        Me.txtLocation = New SquadLead.DBTextbox()
        Me.txtChairedby = New SquadLead.DBTextbox()
        Me.txtSummary = New SquadLead.DBTextbox()
        Me.lblEnds = New System.Windows.Forms.Label()
        Me.dtpEnds = New System.Windows.Forms.DateTimePicker()
        Me.lblEndtime = New System.Windows.Forms.Label()
        Me.tmrEnds = New System.Windows.Forms.Button()
        Me.txtDuration = New SquadLead.DBTextbox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(595, 551)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 34)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "&Date"
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(86, 30)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(150, 20)
        Me.dtpDate.TabIndex = 1
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(282, 35)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(30, 13)
        Me.lblTime.TabIndex = 4
        Me.lblTime.Text = "&Time"
        '
        'tmeTime
        '
        Me.tmeTime.Location = New System.Drawing.Point(318, 30)
        Me.tmeTime.Name = "tmeTime"
        Me.tmeTime.Size = New System.Drawing.Size(75, 23)
        Me.tmeTime.TabIndex = 5
        Me.tmeTime.UseVisualStyleBackColor = True
        '
        'lblSummary
        '
        Me.lblSummary.AutoSize = True
        Me.lblSummary.Location = New System.Drawing.Point(12, 113)
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.Size = New System.Drawing.Size(50, 13)
        Me.lblSummary.TabIndex = 8
        Me.lblSummary.Text = "&Summary"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(12, 140)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblLocation.TabIndex = 10
        Me.lblLocation.Text = "&Location"
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.Location = New System.Drawing.Point(12, 239)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(39, 13)
        Me.lblDetails.TabIndex = 16
        Me.lblDetails.Text = "D&etails"
        '
        'lblChairedby
        '
        Me.lblChairedby.AutoSize = True
        Me.lblChairedby.Location = New System.Drawing.Point(12, 91)
        Me.lblChairedby.Name = "lblChairedby"
        Me.lblChairedby.Size = New System.Drawing.Size(54, 13)
        Me.lblChairedby.TabIndex = 6
        Me.lblChairedby.Text = "C&hairedby"
        '
        'butRemove
        '
        Me.butRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemove.Location = New System.Drawing.Point(596, 106)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(19, 26)
        Me.butRemove.TabIndex = 14
        Me.butRemove.Text = "<"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butAdd.Location = New System.Drawing.Point(596, 74)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(19, 26)
        Me.butAdd.TabIndex = 13
        Me.butAdd.Text = ">"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'lstAssignedUsers
        '
        Me.lstAssignedUsers.FormattingEnabled = True
        Me.lstAssignedUsers.Location = New System.Drawing.Point(621, 43)
        Me.lstAssignedUsers.Name = "lstAssignedUsers"
        Me.lstAssignedUsers.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAssignedUsers.Size = New System.Drawing.Size(110, 186)
        Me.lstAssignedUsers.TabIndex = 15
        '
        'lstAvailableUsers
        '
        Me.lstAvailableUsers.FormattingEnabled = True
        Me.lstAvailableUsers.Location = New System.Drawing.Point(474, 43)
        Me.lstAvailableUsers.Name = "lstAvailableUsers"
        Me.lstAvailableUsers.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAvailableUsers.Size = New System.Drawing.Size(116, 186)
        Me.lstAvailableUsers.TabIndex = 12
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"SCHEDULED", "COMPLETE", "CANCELLED"})
        Me.cboStatus.Location = New System.Drawing.Point(287, 88)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(108, 21)
        Me.cboStatus.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(244, 91)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "&Status"
        '
        'butDelete
        '
        Me.butDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butDelete.Location = New System.Drawing.Point(86, 551)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(113, 23)
        Me.butDelete.TabIndex = 21
        Me.butDelete.Text = "&Delete"
        Me.butDelete.UseVisualStyleBackColor = True
        Me.butDelete.Visible = False
        '
        'lblActionpoints
        '
        Me.lblActionpoints.AutoSize = True
        Me.lblActionpoints.Location = New System.Drawing.Point(12, 378)
        Me.lblActionpoints.Name = "lblActionpoints"
        Me.lblActionpoints.Size = New System.Drawing.Size(68, 13)
        Me.lblActionpoints.TabIndex = 18
        Me.lblActionpoints.Text = "&Action points"
        '
        'txtActions
        '
        Me.txtActions.EnableAutoDragDrop = True
        Me.txtActions.EnableShadow = True
        Me.txtActions.ExpNeeded = False
        Me.txtActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtActions.IsDirty = False
        Me.txtActions.Location = New System.Drawing.Point(86, 378)
        Me.txtActions.Name = "txtActions"
        Me.txtActions.ShadowText = "Actionpoints - Resolutions - Assignments"
        Me.txtActions.Size = New System.Drawing.Size(655, 167)
        Me.txtActions.TabIndex = 19
        Me.txtActions.Text = ""
        '
        'txtDetails
        '
        Me.txtDetails.EnableAutoDragDrop = True
        Me.txtDetails.EnableShadow = True
        Me.txtDetails.ExpNeeded = False
        Me.txtDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtDetails.IsDirty = False
        Me.txtDetails.Location = New System.Drawing.Point(86, 239)
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ShadowText = "Details and attachments"
        Me.txtDetails.Size = New System.Drawing.Size(655, 133)
        Me.txtDetails.TabIndex = 17
        Me.txtDetails.Text = ""
        '
        'txtLocation
        '
        Me.txtLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtLocation.Location = New System.Drawing.Point(86, 140)
        Me.txtLocation.Multiline = True
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(307, 93)
        Me.txtLocation.TabIndex = 11
        Me.txtLocation.TextAsIs = ""
        '
        'txtChairedby
        '
        Me.txtChairedby.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtChairedby.Location = New System.Drawing.Point(86, 86)
        Me.txtChairedby.Name = "txtChairedby"
        Me.txtChairedby.ReadOnly = True
        Me.txtChairedby.Size = New System.Drawing.Size(150, 21)
        Me.txtChairedby.TabIndex = 7
        Me.txtChairedby.TextAsIs = ""
        '
        'txtSummary
        '
        Me.txtSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtSummary.Location = New System.Drawing.Point(86, 113)
        Me.txtSummary.Name = "txtSummary"
        Me.txtSummary.Size = New System.Drawing.Size(307, 21)
        Me.txtSummary.TabIndex = 9
        Me.txtSummary.TextAsIs = ""
        '
        'lblEnds
        '
        Me.lblEnds.AutoSize = True
        Me.lblEnds.Location = New System.Drawing.Point(12, 63)
        Me.lblEnds.Name = "lblEnds"
        Me.lblEnds.Size = New System.Drawing.Size(31, 13)
        Me.lblEnds.TabIndex = 0
        Me.lblEnds.Text = "E&nds"
        '
        'dtpEnds
        '
        Me.dtpEnds.Location = New System.Drawing.Point(86, 59)
        Me.dtpEnds.Name = "dtpEnds"
        Me.dtpEnds.Size = New System.Drawing.Size(150, 20)
        Me.dtpEnds.TabIndex = 1
        '
        'lblEndtime
        '
        Me.lblEndtime.AutoSize = True
        Me.lblEndtime.Location = New System.Drawing.Point(282, 64)
        Me.lblEndtime.Name = "lblEndtime"
        Me.lblEndtime.Size = New System.Drawing.Size(30, 13)
        Me.lblEndtime.TabIndex = 4
        Me.lblEndtime.Text = "Ti&me"
        '
        'tmrEnds
        '
        Me.tmrEnds.Location = New System.Drawing.Point(318, 59)
        Me.tmrEnds.Name = "tmrEnds"
        Me.tmrEnds.Size = New System.Drawing.Size(75, 23)
        Me.tmrEnds.TabIndex = 5
        Me.tmrEnds.UseVisualStyleBackColor = True
        '
        'txtDuration
        '
        Me.txtDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtDuration.Location = New System.Drawing.Point(399, 43)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.ReadOnly = True
        Me.txtDuration.Size = New System.Drawing.Size(69, 21)
        Me.txtDuration.TabIndex = 7
        Me.txtDuration.TextAsIs = ""
        '
        'MeetingEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(753, 592)
        Me.Controls.Add(Me.butDelete)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.butRemove)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.lstAssignedUsers)
        Me.Controls.Add(Me.lstAvailableUsers)
        Me.Controls.Add(Me.lblChairedby)
        Me.Controls.Add(Me.txtActions)
        Me.Controls.Add(Me.txtDetails)
        Me.Controls.Add(Me.lblActionpoints)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.txtDuration)
        Me.Controls.Add(Me.txtChairedby)
        Me.Controls.Add(Me.txtSummary)
        Me.Controls.Add(Me.lblSummary)
        Me.Controls.Add(Me.tmrEnds)
        Me.Controls.Add(Me.lblEndtime)
        Me.Controls.Add(Me.tmeTime)
        Me.Controls.Add(Me.dtpEnds)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblEnds)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MeetingEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MeetingEdit"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents tmeTime As System.Windows.Forms.Button
    Friend WithEvents lblSummary As System.Windows.Forms.Label
    Friend WithEvents txtSummary As SquadLead.DBTextbox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtLocation As SquadLead.DBTextbox
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtDetails As SquadLead.RichTextEdit
    Friend WithEvents lblChairedby As System.Windows.Forms.Label
    Friend WithEvents txtChairedby As SquadLead.DBTextbox
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lstAssignedUsers As System.Windows.Forms.ListBox
    Friend WithEvents lstAvailableUsers As System.Windows.Forms.ListBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents txtActions As SquadLead.RichTextEdit
    Friend WithEvents lblActionpoints As System.Windows.Forms.Label
    Friend WithEvents lblEnds As System.Windows.Forms.Label
    Friend WithEvents dtpEnds As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEndtime As System.Windows.Forms.Label
    Friend WithEvents tmrEnds As System.Windows.Forms.Button
    Friend WithEvents txtDuration As SquadLead.DBTextbox
End Class
