Imports System.IO
Imports Xunit

''' <summary>Document types, documents, quick notes, custom text and the rich text editor (jobs 18 to 21).</summary>
Public Class DocumentTests

    ''' <summary>
    ''' Opens the window through the main menu; Single requires exactly one such child window to be
    ''' open.
    ''' </summary>
    Private Shared Function DocTypes() As DocmentTypes
        newMain.DocumentTypesToolStripMenuItem.PerformClick()
        Return newMain.MdiChildren.OfType(Of DocmentTypes).Single
    End Function

    ''' <summary>
    ''' The number is the type's sequence, which sets its place in the document panel.
    ''' </summary>
    Private Shared Sub AddDocType(ByVal d As DocmentTypes, ByVal name As String, ByVal seq As Integer)
        d.txtNewDoctype.Text = name
        d.NumericUpDown1.Value = seq
        Click(d, "butAddNewDoctype")
    End Sub

    Private Shared Function Panel() As DocumentMeetingsnNotes
        Return newMain.DocumentList1
    End Function

    <Fact>
    Public Sub DocumentTypesKeepTheirOrderInThePanel()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Dim d As DocmentTypes = DocTypes()
                   AddDocType(d, "Specs", 2)
                   AddDocType(d, "Minutes", 1)
                   newMain.RefreshDocs()
                   ' Minutes (1) comes before Specs (2); Plans is filtered out because the upload
                   ' test adds that type.
                   Assert.Equal({"Minutes", "Specs"}, Panel.tvwDocuments.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Where(Function(t) t <> "Plans").ToArray)
                   ' The list shows each type as name#sequence.
                   d.lstDocTypes.SelectedItem = "Specs#2"
                   ' A sequence of 0 puts Specs ahead of Minutes at 1.
                   d.NumericUpDown1.Value = 0
                   Click(d, "butModifyDoctype")
                   newMain.RefreshDocs()
                   Assert.Equal({"Specs", "Minutes"}, Panel.tvwDocuments.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Where(Function(t) t <> "Plans").ToArray)
                   ' A name holding the separator is taken whole, and removing it leaves "Specs".
                   AddDocType(d, "Specs#Old", 3)
                   d.lstDocTypes.SelectedItem = "Specs#Old#3"
                   ' The text box gets "Specs#Old" from "Specs#Old#3", so only the last # splits
                   ' off the number.
                   Assert.Equal("Specs#Old", d.txtNewDoctype.Text)
                   Reply(DialogResult.Yes)
                   Click(d, "butDeleteDoctype")
                   ' STRING_AGG over names starting with Specs returns just "Specs": Specs#Old is
                   ' gone and Specs is untouched.
                   Assert.Equal("Specs", Db.Scalar("SELECT STRING_AGG(DOCUMENTTYPE, ',') FROM FACTUALDATA.PROJDOCTYPES WHERE DOCUMENTTYPE LIKE 'Specs%'"))
                   d.lstDocTypes.SelectedItem = "Minutes#1"
                   Reply(DialogResult.Yes)
                   Click(d, "butDeleteDoctype")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJDOCTYPES WHERE DOCUMENTTYPE='Minutes'"))
                   ' Specs is removed directly so that later tests find no leftover type.
                   Db.Scalar("DELETE FROM FACTUALDATA.PROJDOCTYPES WHERE DOCUMENTTYPE='Specs'")
                   d.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentIsStoredCompressedAndReadBackEqual()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Dim d As DocmentTypes = DocTypes()
                   AddDocType(d, "Plans", 1)
                   d.Close()
                   ' The file name holds spaces and parentheses, and a GUID keeps it unique to
                   ' this run.
                   Dim source As String = Path.Combine(Path.GetTempPath, "plan (draft)-" & Guid.NewGuid.ToString("N") & ".txt")
                   ' 200 lines of 24 characters joined by 199 line feeds give 4800 + 199 = 4999
                   ' bytes of repeated text, which compresses well.
                   Dim content As Byte() = Text.Encoding.UTF8.GetBytes(String.Join(vbLf, Enumerable.Repeat("The plan of the project.", 200)))
                   File.WriteAllBytes(source, content)
                   newMain.RefreshDocs()
                   ' The menu is opened on the first type node, and Add New there opens a
                   ' Documents window.
                   PanelMenu(Panel.ctxDocuments, Panel.tvwDocuments.Nodes(0), Panel.tlstpAddNew)
                   Dim up As Documents = newMain.MdiChildren.OfType(Of Documents).Last
                   up.txtVersion.Text = ""
                   ChooseFile(source)
                   Reply(DialogResult.OK)
                   up.butAttachnewdoc.PerformClick()
                   ' An empty version is refused before anything is stored.
                   Assert.Equal("Please input the version number of the document", Messages.Last)
                   up.txtVersion.Text = "1.0"
                   ChooseFile(source)
                   up.butAttachnewdoc.PerformClick()
                   Dim name As String = Path.GetFileName(source)
                   ' The row is keyed by the bare file name without its folder, plus the version.
                   Dim stored As Byte() = CType(Db.Scalar("SELECT DOCUMENT FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0 AND VERSION='1.0'", name), Byte())
                   Assert.True(stored.Length < content.Length)
                   ' The stored bytes decompress, with the original length given, to the exact
                   ' 4999 bytes written.
                   Assert.Equal(content, DecompressFileBytes(stored, content.Length))
                   ' The stored stream ends with its gzip trailer, the length, and nothing after it.
                   Assert.Equal(content.Length, BitConverter.ToInt32(stored, stored.Length - 4))
                   ' SIZE holds the uncompressed length, 4999, not the stored length.
                   Assert.Equal(CLng(content.Length), Db.Scalar("SELECT SIZE FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0", name))
                   up.Close()
                   ' A second version of the same name; a file that cannot be opened uploads nothing.
                   File.WriteAllText(source, "The second plan.")
                   up = New Documents(False, "", "1.0") With {.MdiParent = newMain}
                   up.Show()
                   up.txtVersion.Text = "2.0"
                   ' FileShare.None keeps the upload from reading the file while it is held, and
                   ' the OK reply answers the error that this raises.
                   Using lock As New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.None)
                       ChooseFile(source)
                       Reply(DialogResult.OK)
                       up.butAttachnewdoc.PerformClick()
                   End Using
                   ' No 2.0 row exists after the failed read.
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJDOCS WHERE VERSION='2.0'"))
                   ' With the lock released, the same file uploads as version 2.0.
                   ChooseFile(source)
                   up.butAttachnewdoc.PerformClick()
                   up.Close()
                   ' The panel lists both under their type; the details window of the first saves a copy of it.
                   Dim node As TreeNode = Panel.tvwDocuments.Nodes("Plans").Nodes.Cast(Of TreeNode).Single(Function(x) CStr(x.Tag) = "1.0")
                   ' 4999 bytes is 4.88 K, and the label shows 4.
                   Assert.Equal(name & "(4 K)", node.Text)
                   PanelMenu(Panel.ctxDocuments, node, Panel.tlstpOpenDetails)
                   Dim details As Documents = newMain.MdiChildren.OfType(Of Documents).Last
                   Assert.Equal("1.0", details.txtVersion.Text)
                   ' A place that cannot be written is reported.
                   ChooseFile("/proc/plan.txt")
                   Reply(DialogResult.OK)
                   UI.DoubleClick(details.txtDocname)
                   Assert.Contains("/proc/plan.txt", Messages.Last)
                   Dim copy As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".txt")
                   ChooseFile(copy)
                   UI.DoubleClick(details.txtDocname)
                   ' The copy equals the original bytes, so the save decompresses the stored
                   ' document.
                   Assert.Equal(content, File.ReadAllBytes(copy))
                   details.Close()
                   ' Open for reading writes it over a longer earlier copy in the temp folder, for the
                   ' desktop's opener.
                   File.WriteAllBytes(Path.Combine(TEMP_DIR_PATH, name), New Byte(content.Length + 99) {})
                   Reply(DialogResult.OK)
                   PanelMenu(Panel.ctxDocuments, node, Panel.tlstpOpenRead)
                   ' The file now matches the 4999 bytes exactly, so the longer old file was
                   ' replaced, not partly overwritten.
                   Assert.Equal(content, File.ReadAllBytes(Path.Combine(TEMP_DIR_PATH, name)))
                   ' A project user may read a document after opening the menu on its type.
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   ' The menu is opened first on the type node and then on the document node, in
                   ' the order a user would right-click them.
                   For Each n As TreeNode In {Panel.tvwDocuments.Nodes("Plans"), Panel.tvwDocuments.Nodes("Plans").Nodes(0)}
                       Panel.tvwDocuments.SelectedNode = n
                       Panel.ctxDocuments.Show(Panel.tvwDocuments, New Point(5, 5))
                       Panel.ctxDocuments.Close()
                   Next
                   ' carol, a project user, still has Open for reading enabled after the type's
                   ' menu was shown.
                   Assert.True(Panel.tlstpOpenRead.Enabled)
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   node = Panel.tvwDocuments.Nodes("Plans").Nodes.Cast(Of TreeNode).Single(Function(x) CStr(x.Tag) = "1.0")
                   Reply(DialogResult.Yes)
                   PanelMenu(Panel.ctxDocuments, node, Panel.tlstpRemove)
                   ' Only version 2.0 is left after removing 1.0.
                   Assert.Equal("2.0", Db.Scalar("SELECT STRING_AGG(VERSION, ',') FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0", name))
                   ' Clears the remaining version so that other runs start without this document.
                   Db.Scalar("DELETE FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0", name)
               End Sub)
    End Sub

    ''' <summary>A menu of the panel (documents or notes), opened on a node as a right-click opens it.</summary>
    Private Shared Sub PanelMenu(ByVal menu As ContextMenuStrip, ByVal node As TreeNode, ByVal item As ToolStripMenuItem)
        ' The node is selected first so that the menu's handlers act on it.
        node.TreeView.SelectedNode = node
        menu.Show(node.TreeView, New Point(5, 5))
        item.PerformClick()
        menu.Close()
    End Sub

    Private Shared Sub WriteNote(ByVal title As String, ByVal isPublic As Boolean)
        ' Each member's notes are under a node keyed by their user name, and the new note goes
        ' under the logged-in user.
        PanelMenu(Panel.ctxNotes, Panel.tvwQuicknotes.Nodes(WHOLOGGEDIN), Panel.NewNoteToolStripMenuItem)
        Dim n As QuickNotes = newMain.MdiChildren.OfType(Of QuickNotes).Last
        n.txtTitle.Text = title
        n.DbRichTextbox1.Text = "Text of " & title
        n.chkIspublic.Checked = isPublic
        n.butSave.PerformClick()
    End Sub

    <Fact>
    Public Sub NotesAreSeenByTheirCreatorAndPublicOnesByOthers()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   WriteNote("Private plan", False)
                   WriteNote("Shared plan", True)
                   ' The panel is read again on each call, because every login rebuilds it; each
                   ' title maps to its image index.
                   Dim carolsNotes = Function() Panel.tvwQuicknotes.Nodes("carol").Nodes.Cast(Of TreeNode).ToDictionary(Function(x) x.Text, Function(x) x.ImageIndex)
                   ' Image 1 marks a private note and image 2 a public one.
                   Assert.Equal(1, carolsNotes()("Private plan"))
                   Assert.Equal(2, carolsNotes()("Shared plan"))
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   ' bob sees only carol's public note.
                   Assert.Equal({"Shared plan"}, carolsNotes().Keys.ToArray)
                   ' Another member changes the public note; its creator sees it marked.
                   PanelMenu(Panel.ctxNotes, Panel.tvwQuicknotes.Nodes("carol").Nodes(0), Panel.OpenNotesToolStripMenuItem)
                   Dim n As QuickNotes = newMain.MdiChildren.OfType(Of QuickNotes).Last
                   Assert.Equal("Text of Shared plan", n.DbRichTextbox1.Text.Trim)
                   n.DbRichTextbox1.Text &= " Seen by bob."
                   n.butSave.PerformClick()
                   ' bob may edit carol's public note but not delete it.
                   Assert.False(Panel.DeleteNotesToolStripMenuItem.Enabled)
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   ' Image 3 shows carol that another member changed her note.
                   Assert.Equal(3, carolsNotes()("Shared plan"))
                   Reply(DialogResult.Yes)
                   PanelMenu(Panel.ctxNotes, Panel.tvwQuicknotes.Nodes("carol").Nodes.Cast(Of TreeNode).First(Function(x) x.Text = "Private plan"), Panel.DeleteNotesToolStripMenuItem)
                   ' Only the shared note remains after the private one is deleted.
                   Assert.Equal({"Shared plan"}, carolsNotes().Keys.ToArray)
                   ' Closing a changed note asks to save it.
                   PanelMenu(Panel.ctxNotes, Panel.tvwQuicknotes.Nodes("carol").Nodes(0), Panel.OpenNotesToolStripMenuItem)
                   n = newMain.MdiChildren.OfType(Of QuickNotes).Last
                   n.DbRichTextbox1.Text = "Changed again"
                   Messages.Clear()
                   ' Answering No closes the note without saving, and the question is the only
                   ' message.
                   Reply(DialogResult.No)
                   n.butClose.PerformClick()
                   Assert.Equal({"Do you want to save the contents?"}, Messages.ToArray)
               End Sub)
    End Sub

    <Fact>
    Public Sub CustomTextIsInsertedByTheEditorsMenu()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   newMain.CustomMenuItemsToolStripMenuItem.PerformClick()
                   Dim c As CustomText = newMain.MdiChildren.OfType(Of CustomText).Single
                   c.txtText.Text = "Regards, Bob"
                   Reply(DialogResult.OK)
                   Click(c, "butAdd")
                   ' Text without a label is refused.
                   Assert.Equal("Label is empty, add one", Messages.Last)
                   c.txtLabel.Text = "Signature"
                   ' Generic makes the label visible in other members' editors.
                   c.chkIsGeneric.Checked = True
                   Click(c, "butAdd")
                   c.lstCustomText.SelectedItem = "Signature"
                   ' Selecting the label loads its text into the text box.
                   Assert.Equal("Regards, Bob", c.txtText.Text.Trim)
                   c.txtText.Text = "Kind regards, Bob"
                   Click(c, "butModify")
                   c.Close()
                   ' The label is generic: another member's editor offers it and inserts its text.
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   Dim editor As New RichTextEdit
                   Dim item As ToolStripItem = editor.BlockText.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Signature")
                   item.PerformClick()
                   ' The menu item inserts the modified text, which shows the modify was saved.
                   Assert.Equal("Kind regards, Bob", editor.Text.Trim)
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   newMain.CustomMenuItemsToolStripMenuItem.PerformClick()
                   c = newMain.MdiChildren.OfType(Of CustomText).Single
                   c.lstCustomText.SelectedItem = "Signature"
                   ' Renamed, it is listed under its new label and deleted by it.
                   c.txtLabel.Text = "Sign-off"
                   Click(c, "butModify")
                   ' Renaming replaces the old label in the list instead of adding a second entry.
                   Assert.Equal({"Sign-off"}, c.lstCustomText.Items.Cast(Of String).ToArray)
                   c.lstCustomText.SelectedItem = "Sign-off"
                   Reply(DialogResult.Yes)
                   Click(c, "butDelete")
                   ' The table is empty, so the rename left no row under the old label.
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.CUSTOMTEXT"))
                   c.Close()
               End Sub)
    End Sub

    ''' <summary>The rich text editor's own menu: style, colour, find, word wrap, full screen.</summary>
    <Fact>
    Public Sub RichTextEditorMenu()
        UI.Run(Sub()
                   Dim host As New Form
                   Dim editor As New RichTextEdit With {.Dock = DockStyle.Fill, .ExpNeeded = True}
                   host.Controls.Add(editor)
                   host.Show()
                   editor.Text = "alpha beta alpha"
                   ' Selects "alpha", the first five characters.
                   editor.Select(0, 5)
                   editor.TextStyle.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "&Bold").PerformClick()
                   Assert.True(editor.SelectionFont.Bold)
                   ' A style picked over text in two fonts leaves it as it is.
                   editor.Select(0, 10)
                   editor.TextStyle.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "&Italic").PerformClick()
                   ' The second colour item is red, as the assertion below checks.
                   editor.TextColorItem.DropDownItems(1).PerformClick()
                   Assert.Equal(Color.Red.ToArgb, editor.SelectionColor.ToArgb)
                   Dim wrap As Boolean = editor.WordWrap
                   editor.WordWrapItem.PerformClick()
                   Assert.Equal(Not wrap, editor.WordWrap)
                   OnDialog(Sub(f)
                                ' The find dialog's only text box takes the search term, and OK
                                ' confirms it.
                                f.Controls.OfType(Of TextBox).Single.Text = "alpha"
                                f.DialogResult = DialogResult.OK
                            End Sub)
                   editor.FindItem.PerformClick()
                   ' The editor keeps the last search term.
                   Assert.Equal("alpha", editor.FNDTXT)
                   OnDialog(Sub(f)
                                Dim full As FullScreenEdit = CType(f, FullScreenEdit)
                                full.DbRichTextbox1.Text = "written in full screen"
                                ' OK in the full-screen editor copies its text back into the
                                ' editor.
                                Click(full, "OK_Button")
                            End Sub)
                   editor.OpenFullScreen.PerformClick()
                   Assert.Equal("written in full screen", editor.Text.Trim)
                   ' Text set by code leaves the focus where the user works.
                   Dim other As New TextBox With {.Dock = DockStyle.Top}
                   host.Controls.Add(other)
                   other.Focus()
                   editor.Text = ""
                   Assert.True(other.Focused)
                   host.Close()
               End Sub)
    End Sub

End Class
