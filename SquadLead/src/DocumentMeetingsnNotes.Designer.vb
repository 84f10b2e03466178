<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentMeetingsnNotes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentMeetingsnNotes))
        Me.ctxDocuments = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlstpOpenRead = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpAddNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpOpenDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlstpRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxNotes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imglQN = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Lister1 = New ValviTec.Controls.Lister()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tvwQuicknotes = New System.Windows.Forms.TreeView()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tvwDocuments = New System.Windows.Forms.TreeView()
        Me.lblDocuments = New System.Windows.Forms.Label()
        Me.ctxDocuments.SuspendLayout()
        Me.ctxNotes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctxDocuments
        '
        Me.ctxDocuments.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstpOpenRead, Me.tlstpAddNew, Me.tlstpOpenDetails, Me.tlstpRemove})
        Me.ctxDocuments.Name = "ctxDocuments"
        Me.ctxDocuments.ShowImageMargin = False
        Me.ctxDocuments.Size = New System.Drawing.Size(142, 92)
        '
        'tlstpOpenRead
        '
        Me.tlstpOpenRead.Enabled = False
        Me.tlstpOpenRead.Name = "tlstpOpenRead"
        Me.tlstpOpenRead.Size = New System.Drawing.Size(141, 22)
        Me.tlstpOpenRead.Text = "&Open document"
        '
        'tlstpAddNew
        '
        Me.tlstpAddNew.Enabled = False
        Me.tlstpAddNew.Name = "tlstpAddNew"
        Me.tlstpAddNew.Size = New System.Drawing.Size(141, 22)
        Me.tlstpAddNew.Text = "&Add new document"
        '
        'tlstpOpenDetails
        '
        Me.tlstpOpenDetails.Enabled = False
        Me.tlstpOpenDetails.Name = "tlstpOpenDetails"
        Me.tlstpOpenDetails.Size = New System.Drawing.Size(141, 22)
        Me.tlstpOpenDetails.Text = "Open &details"
        '
        'tlstpRemove
        '
        Me.tlstpRemove.Enabled = False
        Me.tlstpRemove.Name = "tlstpRemove"
        Me.tlstpRemove.Size = New System.Drawing.Size(141, 22)
        Me.tlstpRemove.Text = "&Remove document"
        '
        'ctxNotes
        '
        Me.ctxNotes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewNoteToolStripMenuItem, Me.OpenNotesToolStripMenuItem, Me.DeleteNotesToolStripMenuItem})
        Me.ctxNotes.Name = "ctxNotes"
        Me.ctxNotes.ShowImageMargin = False
        Me.ctxNotes.Size = New System.Drawing.Size(111, 70)
        '
        'NewNoteToolStripMenuItem
        '
        Me.NewNoteToolStripMenuItem.Name = "NewNoteToolStripMenuItem"
        Me.NewNoteToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.NewNoteToolStripMenuItem.Text = "&New note"
        '
        'OpenNotesToolStripMenuItem
        '
        Me.OpenNotesToolStripMenuItem.Name = "OpenNotesToolStripMenuItem"
        Me.OpenNotesToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.OpenNotesToolStripMenuItem.Text = "&Open notes"
        '
        'DeleteNotesToolStripMenuItem
        '
        Me.DeleteNotesToolStripMenuItem.Name = "DeleteNotesToolStripMenuItem"
        Me.DeleteNotesToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.DeleteNotesToolStripMenuItem.Text = "&Delete notes"
        '
        'imglQN
        '
        Me.imglQN.ImageStream = CType(resources.GetObject("imglQN.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglQN.TransparentColor = System.Drawing.Color.Transparent
        Me.imglQN.Images.SetKeyName(0, "user.ico")
        Me.imglQN.Images.SetKeyName(1, "note.ico")
        Me.imglQN.Images.SetKeyName(2, "sharednote.ico")
        Me.imglQN.Images.SetKeyName(3, "reviewednote.ico")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Lister1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 133)
        Me.Panel1.TabIndex = 10
        '
        'Lister1
        '
        Me.Lister1.BackgroundImage = CType(resources.GetObject("Lister1.BackgroundImage"), System.Drawing.Image)
        Me.Lister1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Lister1.Location = New System.Drawing.Point(55, 3)
        Me.Lister1.Name = "Lister1"
        Me.Lister1.Size = New System.Drawing.Size(158, 127)
        Me.Lister1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Today meetings"
        '
        'tvwQuicknotes
        '
        Me.tvwQuicknotes.ContextMenuStrip = Me.ctxNotes
        Me.tvwQuicknotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwQuicknotes.ImageIndex = 0
        Me.tvwQuicknotes.ImageList = Me.imglQN
        Me.tvwQuicknotes.Location = New System.Drawing.Point(0, 374)
        Me.tvwQuicknotes.Name = "tvwQuicknotes"
        Me.tvwQuicknotes.SelectedImageIndex = 0
        Me.tvwQuicknotes.Size = New System.Drawing.Size(300, 111)
        Me.tvwQuicknotes.TabIndex = 15
        '
        'lblNotes
        '
        Me.lblNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(0, 354)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(300, 20)
        Me.lblNotes.TabIndex = 14
        Me.lblNotes.Text = "Quick user notes"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 351)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(300, 3)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'tvwDocuments
        '
        Me.tvwDocuments.ContextMenuStrip = Me.ctxDocuments
        Me.tvwDocuments.Dock = System.Windows.Forms.DockStyle.Top
        Me.tvwDocuments.Location = New System.Drawing.Point(0, 173)
        Me.tvwDocuments.Name = "tvwDocuments"
        Me.tvwDocuments.Size = New System.Drawing.Size(300, 178)
        Me.tvwDocuments.TabIndex = 12
        '
        'lblDocuments
        '
        Me.lblDocuments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDocuments.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDocuments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocuments.Location = New System.Drawing.Point(0, 153)
        Me.lblDocuments.Name = "lblDocuments"
        Me.lblDocuments.Size = New System.Drawing.Size(300, 20)
        Me.lblDocuments.TabIndex = 11
        Me.lblDocuments.Text = "Documents"
        '
        'DocumentMeetingsnNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvwQuicknotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.tvwDocuments)
        Me.Controls.Add(Me.lblDocuments)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DocumentMeetingsnNotes"
        Me.Size = New System.Drawing.Size(300, 485)
        Me.ctxDocuments.ResumeLayout(False)
        Me.ctxNotes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctxDocuments As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlstpOpenRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpAddNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpOpenDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlstpRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglQN As System.Windows.Forms.ImageList
    Friend WithEvents ctxNotes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tvwQuicknotes As System.Windows.Forms.TreeView
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents tvwDocuments As System.Windows.Forms.TreeView
    Friend WithEvents lblDocuments As System.Windows.Forms.Label
    Friend WithEvents Lister1 As ValviTec.Controls.Lister
End Class
