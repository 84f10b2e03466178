<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterItems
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilterItems))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lsvModules = New System.Windows.Forms.ListView()
        Me.colHModule = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colHDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxModules = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxModulesNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxModulesAddNewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imglItems = New System.Windows.Forms.ImageList(Me.components)
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.ctxTasks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlstpNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMultiEntries = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMarkas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMarkasProgress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMarkasConcern = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMarkasComplete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpMarkasInvalid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpSendReminder = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpShowtask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlstpDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbpMods = New System.Windows.Forms.TabPage()
        Me.tbpRes = New System.Windows.Forms.TabPage()
        Me.tvwResources = New System.Windows.Forms.TreeView()
        Me.ctxResource = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxNewFromRes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxShowFromRes = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ctxModules.SuspendLayout()
        Me.ctxTasks.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tbpMods.SuspendLayout()
        Me.tbpRes.SuspendLayout()
        Me.ctxResource.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lsvModules)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.trvItems)
        Me.SplitContainer1.Size = New System.Drawing.Size(236, 367)
        Me.SplitContainer1.SplitterDistance = 96
        Me.SplitContainer1.TabIndex = 0
        '
        'lsvModules
        '
        Me.lsvModules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colHModule, Me.colHDescription})
        Me.lsvModules.ContextMenuStrip = Me.ctxModules
        Me.lsvModules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvModules.FullRowSelect = True
        Me.lsvModules.GridLines = True
        Me.lsvModules.HideSelection = False
        Me.lsvModules.Location = New System.Drawing.Point(0, 0)
        Me.lsvModules.MultiSelect = False
        Me.lsvModules.Name = "lsvModules"
        Me.lsvModules.Size = New System.Drawing.Size(236, 96)
        Me.lsvModules.SmallImageList = Me.imglItems
        Me.lsvModules.TabIndex = 1
        Me.lsvModules.UseCompatibleStateImageBehavior = False
        Me.lsvModules.View = System.Windows.Forms.View.Details
        '
        'colHModule
        '
        Me.colHModule.Text = "Module"
        Me.colHModule.Width = 108
        '
        'colHDescription
        '
        Me.colHDescription.Text = "Description"
        Me.colHDescription.Width = 158
        '
        'ctxModules
        '
        Me.ctxModules.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxModulesNew})
        Me.ctxModules.Name = "ctxModules"
        Me.ctxModules.Size = New System.Drawing.Size(117, 26)
        '
        'ctxModulesNew
        '
        Me.ctxModulesNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxModulesAddNewItem})
        Me.ctxModulesNew.Name = "ctxModulesNew"
        Me.ctxModulesNew.Size = New System.Drawing.Size(116, 22)
        Me.ctxModulesNew.Text = "&Add new"
        '
        'ctxModulesAddNewItem
        '
        Me.ctxModulesAddNewItem.Name = "ctxModulesAddNewItem"
        Me.ctxModulesAddNewItem.Size = New System.Drawing.Size(152, 22)
        '
        'imglItems
        '
        Me.imglItems.ImageStream = CType(resources.GetObject("imglItems.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglItems.TransparentColor = System.Drawing.Color.Transparent
        Me.imglItems.Images.SetKeyName(0, "Module.ico")
        Me.imglItems.Images.SetKeyName(1, "Assignedbyme.ico")
        Me.imglItems.Images.SetKeyName(2, "Assignedtome.ico")
        Me.imglItems.Images.SetKeyName(3, "Assigned-otherrs.ico")
        Me.imglItems.Images.SetKeyName(4, "Unassigned.ico")
        Me.imglItems.Images.SetKeyName(5, "assignedtoothers.ico")
        Me.imglItems.Images.SetKeyName(6, "Progress.ico")
        Me.imglItems.Images.SetKeyName(7, "Concern.ico")
        Me.imglItems.Images.SetKeyName(8, "Complete.ico")
        Me.imglItems.Images.SetKeyName(9, "Delete.ico")
        Me.imglItems.Images.SetKeyName(10, "funcreqs.ico")
        Me.imglItems.Images.SetKeyName(11, "busreqs.ico")
        Me.imglItems.Images.SetKeyName(12, "busreqchange.ico")
        Me.imglItems.Images.SetKeyName(13, "busreqDep.ico")
        Me.imglItems.Images.SetKeyName(14, "busreqchangeDep.ico")
        Me.imglItems.Images.SetKeyName(15, "user.ico")
        '
        'trvItems
        '
        Me.trvItems.ContextMenuStrip = Me.ctxTasks
        Me.trvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvItems.FullRowSelect = True
        Me.trvItems.HideSelection = False
        Me.trvItems.HotTracking = True
        Me.trvItems.ImageIndex = 0
        Me.trvItems.ImageList = Me.imglItems
        Me.trvItems.Location = New System.Drawing.Point(0, 0)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.SelectedImageIndex = 0
        Me.trvItems.Size = New System.Drawing.Size(236, 267)
        Me.trvItems.TabIndex = 2
        '
        'ctxTasks
        '
        Me.ctxTasks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstpNew, Me.tlstpMultiEntries, Me.tlstpMarkas, Me.tlstpSendReminder, Me.tlstpShowtask, Me.ToolStripSeparator1, Me.tlstpDelete})
        Me.ctxTasks.Name = "ctxTasks"
        Me.ctxTasks.ShowImageMargin = False
        Me.ctxTasks.Size = New System.Drawing.Size(122, 142)
        '
        'tlstpNew
        '
        Me.tlstpNew.Enabled = False
        Me.tlstpNew.Name = "tlstpNew"
        Me.tlstpNew.Size = New System.Drawing.Size(121, 22)
        Me.tlstpNew.Text = "&New..."
        '
        'tlstpMultiEntries
        '
        Me.tlstpMultiEntries.Enabled = False
        Me.tlstpMultiEntries.Name = "tlstpMultiEntries"
        Me.tlstpMultiEntries.Size = New System.Drawing.Size(121, 22)
        Me.tlstpMultiEntries.Text = "&Multiple entries"
        '
        'tlstpMarkas
        '
        Me.tlstpMarkas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstpMarkasProgress, Me.tlstpMarkasConcern, Me.tlstpMarkasComplete, Me.tlstpMarkasInvalid})
        Me.tlstpMarkas.Enabled = False
        Me.tlstpMarkas.Name = "tlstpMarkas"
        Me.tlstpMarkas.Size = New System.Drawing.Size(121, 22)
        Me.tlstpMarkas.Text = "&Mark as"
        '
        'tlstpMarkasProgress
        '
        Me.tlstpMarkasProgress.Name = "tlstpMarkasProgress"
        Me.tlstpMarkasProgress.Size = New System.Drawing.Size(127, 22)
        Me.tlstpMarkasProgress.Text = "&PROGRESS"
        '
        'tlstpMarkasConcern
        '
        Me.tlstpMarkasConcern.Name = "tlstpMarkasConcern"
        Me.tlstpMarkasConcern.Size = New System.Drawing.Size(127, 22)
        Me.tlstpMarkasConcern.Text = "&CONCERN"
        '
        'tlstpMarkasComplete
        '
        Me.tlstpMarkasComplete.Name = "tlstpMarkasComplete"
        Me.tlstpMarkasComplete.Size = New System.Drawing.Size(127, 22)
        Me.tlstpMarkasComplete.Text = "&COMPLETE"
        '
        'tlstpMarkasInvalid
        '
        Me.tlstpMarkasInvalid.Name = "tlstpMarkasInvalid"
        Me.tlstpMarkasInvalid.Size = New System.Drawing.Size(127, 22)
        Me.tlstpMarkasInvalid.Text = "&INVALID"
        '
        'tlstpSendReminder
        '
        Me.tlstpSendReminder.Enabled = False
        Me.tlstpSendReminder.Name = "tlstpSendReminder"
        Me.tlstpSendReminder.Size = New System.Drawing.Size(121, 22)
        Me.tlstpSendReminder.Text = "&Send Reminder"
        '
        'tlstpShowtask
        '
        Me.tlstpShowtask.Enabled = False
        Me.tlstpShowtask.Name = "tlstpShowtask"
        Me.tlstpShowtask.Size = New System.Drawing.Size(121, 22)
        Me.tlstpShowtask.Text = "Show &task"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(118, 6)
        '
        'tlstpDelete
        '
        Me.tlstpDelete.Enabled = False
        Me.tlstpDelete.Name = "tlstpDelete"
        Me.tlstpDelete.Size = New System.Drawing.Size(121, 22)
        Me.tlstpDelete.Text = "&Delete"
        '
        'tabMain
        '
        Me.tabMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabMain.Controls.Add(Me.tbpMods)
        Me.tabMain.Controls.Add(Me.tbpRes)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(250, 402)
        Me.tabMain.TabIndex = 2
        '
        'tbpMods
        '
        Me.tbpMods.Controls.Add(Me.SplitContainer1)
        Me.tbpMods.Location = New System.Drawing.Point(4, 25)
        Me.tbpMods.Name = "tbpMods"
        Me.tbpMods.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMods.Size = New System.Drawing.Size(242, 373)
        Me.tbpMods.TabIndex = 0
        Me.tbpMods.Text = "Modulewise"
        Me.tbpMods.UseVisualStyleBackColor = True
        '
        'tbpRes
        '
        Me.tbpRes.Controls.Add(Me.tvwResources)
        Me.tbpRes.Location = New System.Drawing.Point(4, 25)
        Me.tbpRes.Name = "tbpRes"
        Me.tbpRes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRes.Size = New System.Drawing.Size(242, 373)
        Me.tbpRes.TabIndex = 1
        Me.tbpRes.Text = "Resourcewise"
        Me.tbpRes.UseVisualStyleBackColor = True
        '
        'tvwResources
        '
        Me.tvwResources.ContextMenuStrip = Me.ctxResource
        Me.tvwResources.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwResources.ImageIndex = 0
        Me.tvwResources.ImageList = Me.imglItems
        Me.tvwResources.Location = New System.Drawing.Point(3, 3)
        Me.tvwResources.Name = "tvwResources"
        Me.tvwResources.SelectedImageIndex = 0
        Me.tvwResources.Size = New System.Drawing.Size(236, 367)
        Me.tvwResources.TabIndex = 0
        '
        'ctxResource
        '
        Me.ctxResource.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxNewFromRes, Me.ctxShowFromRes})
        Me.ctxResource.Name = "ctxTasks"
        Me.ctxResource.ShowImageMargin = False
        Me.ctxResource.Size = New System.Drawing.Size(99, 48)
        '
        'ctxNewFromRes
        '
        Me.ctxNewFromRes.Name = "ctxNewFromRes"
        Me.ctxNewFromRes.Size = New System.Drawing.Size(98, 22)
        Me.ctxNewFromRes.Text = "&New..."
        '
        'ctxShowFromRes
        '
        Me.ctxShowFromRes.Enabled = False
        Me.ctxShowFromRes.Name = "ctxShowFromRes"
        Me.ctxShowFromRes.Size = New System.Drawing.Size(98, 22)
        Me.ctxShowFromRes.Text = "Show &task"
        '
        'FilterItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMain)
        Me.Name = "FilterItems"
        Me.Size = New System.Drawing.Size(250, 402)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ctxModules.ResumeLayout(False)
        Me.ctxTasks.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tbpMods.ResumeLayout(False)
        Me.tbpRes.ResumeLayout(False)
        Me.ctxResource.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lsvModules As System.Windows.Forms.ListView
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents imglItems As System.Windows.Forms.ImageList
    Friend WithEvents colHModule As System.Windows.Forms.ColumnHeader
    Friend WithEvents colHDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctxTasks As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlstpMarkas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpMarkasProgress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpMarkasConcern As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpMarkasComplete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpMarkasInvalid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpSendReminder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpShowtask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxModules As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxModulesNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxModulesAddNewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpMultiEntries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tbpMods As System.Windows.Forms.TabPage
    Friend WithEvents tbpRes As System.Windows.Forms.TabPage
    Friend WithEvents tvwResources As System.Windows.Forms.TreeView
    Friend WithEvents ctxResource As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxNewFromRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxShowFromRes As System.Windows.Forms.ToolStripMenuItem
End Class
