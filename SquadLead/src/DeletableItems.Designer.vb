<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeletableItems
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeletableItems))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.butRemove = New System.Windows.Forms.Button
        Me.butSave = New System.Windows.Forms.Button
        Me.butRefresh = New System.Windows.Forms.Button
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.imglItems = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butRemove)
        Me.Panel1.Controls.Add(Me.butSave)
        Me.Panel1.Controls.Add(Me.butRefresh)
        Me.Panel1.Controls.Add(Me.chkSelectAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 445)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 36)
        Me.Panel1.TabIndex = 1
        '
        'butRemove
        '
        Me.butRemove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRemove.Location = New System.Drawing.Point(97, 7)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(142, 23)
        Me.butRemove.TabIndex = 2
        Me.butRemove.Text = "&Remove all selected"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butSave.Image = Global.SquadLead.My.Resources.Resources.Save
        Me.butSave.Location = New System.Drawing.Point(549, 5)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(24, 23)
        Me.butSave.TabIndex = 4
        Me.butSave.UseVisualStyleBackColor = True
        '
        'butRefresh
        '
        Me.butRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.butRefresh.Image = Global.SquadLead.My.Resources.Resources.Reload
        Me.butRefresh.Location = New System.Drawing.Point(519, 5)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(24, 23)
        Me.butRefresh.TabIndex = 3
        Me.butRefresh.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(12, 11)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 0
        Me.chkSelectAll.Text = "Select &All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(584, 445)
        Me.ListView1.SmallImageList = Me.imglItems
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'imglItems
        '
        Me.imglItems.ImageStream = CType(resources.GetObject("imglItems.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglItems.TransparentColor = System.Drawing.Color.Transparent
        Me.imglItems.Images.SetKeyName(0, "Unassigned.ico")
        Me.imglItems.Images.SetKeyName(1, "assignedtoothers.ico")
        Me.imglItems.Images.SetKeyName(2, "Progress.ico")
        Me.imglItems.Images.SetKeyName(3, "Concern.ico")
        Me.imglItems.Images.SetKeyName(4, "Complete.ico")
        Me.imglItems.Images.SetKeyName(5, "Delete.ico")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Unassigned.ico")
        Me.ImageList1.Images.SetKeyName(1, "assignedtoothers.ico")
        Me.ImageList1.Images.SetKeyName(2, "Progress.ico")
        Me.ImageList1.Images.SetKeyName(3, "Concern.ico")
        Me.ImageList1.Images.SetKeyName(4, "Complete.ico")
        Me.ImageList1.Images.SetKeyName(5, "Delete.ico")
        '
        'DeletableItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 481)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DeletableItems"
        Me.Text = "DeletableItems"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents imglItems As System.Windows.Forms.ImageList
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents butRefresh As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents butRemove As System.Windows.Forms.Button
End Class
