Imports System.IO
Imports Xunit

''' <summary>Document types, documents, quick notes, custom text and the rich text editor (jobs 18 to 21).</summary>
Public Class DocumentTests

    Private Shared Function DocTypes() As DocmentTypes
        newMain.DocumentTypesToolStripMenuItem.PerformClick()
        Return newMain.MdiChildren.OfType(Of DocmentTypes).Single
    End Function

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
                   Assert.Equal({"Minutes", "Specs"}, Panel.tvwDocuments.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Where(Function(t) t <> "Plans").ToArray)
                   d.lstDocTypes.SelectedItem = "Specs#2"
                   d.NumericUpDown1.Value = 0
                   Click(d, "butModifyDoctype")
                   newMain.RefreshDocs()
                   Assert.Equal({"Specs", "Minutes"}, Panel.tvwDocuments.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Where(Function(t) t <> "Plans").ToArray)
                   d.lstDocTypes.SelectedItem = "Minutes#1"
                   Reply(DialogResult.Yes)
                   Click(d, "butDeleteDoctype")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJDOCTYPES WHERE DOCUMENTTYPE='Minutes'"))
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
                   Dim source As String = Path.Combine(Path.GetTempPath, "plan-" & Guid.NewGuid.ToString("N") & ".txt")
                   Dim content As Byte() = Text.Encoding.UTF8.GetBytes(String.Join(vbLf, Enumerable.Repeat("The plan of the project.", 200)))
                   File.WriteAllBytes(source, content)
                   newMain.RefreshDocs()
                   Panel.tvwDocuments.SelectedNode = Panel.tvwDocuments.Nodes(0)
                   Panel.ctxDocuments.Show(Panel.tvwDocuments, New Point(5, 5))
                   Panel.tlstpAddNew.PerformClick()
                   Panel.ctxDocuments.Close()
                   Dim up As Documents = newMain.MdiChildren.OfType(Of Documents).Last
                   up.txtVersion.Text = ""
                   ChooseFile(source)
                   Reply(DialogResult.OK)
                   up.butAttachnewdoc.PerformClick()
                   Assert.Equal("Please input the version number of the document", Messages.Last)
                   up.txtVersion.Text = "1.0"
                   ChooseFile(source)
                   up.butAttachnewdoc.PerformClick()
                   Dim name As String = Path.GetFileName(source)
                   Dim stored As Byte() = CType(Db.Scalar("SELECT DOCUMENT FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0 AND VERSION='1.0'", name), Byte())
                   Assert.True(stored.Length < content.Length)
                   Assert.Equal(content, DecompressFileBytes(stored, content.Length))
                   Assert.Equal(CLng(content.Length), Db.Scalar("SELECT SIZE FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0", name))
                   up.Close()
                   ' The panel lists it under its type; its details window saves a copy.
                   Dim node As TreeNode = Panel.tvwDocuments.Nodes("Plans").Nodes(0)
                   Assert.Equal(name & "(4 K)", node.Text)
                   Panel.tvwDocuments.SelectedNode = node
                   Panel.ctxDocuments.Show(Panel.tvwDocuments, New Point(5, 5))
                   Panel.tlstpOpenDetails.PerformClick()
                   Panel.ctxDocuments.Close()
                   Dim details As Documents = newMain.MdiChildren.OfType(Of Documents).Last
                   Assert.Equal("1.0", details.txtVersion.Text)
                   Dim copy As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".txt")
                   ChooseFile(copy)
                   UI.DoubleClick(details.txtDocname)
                   Assert.Equal(content, File.ReadAllBytes(copy))
                   details.Close()
                   ' Open for reading writes it to the temp folder for the desktop's opener.
                   Reply(DialogResult.OK)
                   Panel.ctxDocuments.Show(Panel.tvwDocuments, New Point(5, 5))
                   Panel.tlstpOpenRead.PerformClick()
                   Panel.ctxDocuments.Close()
                   Assert.Equal(content, File.ReadAllBytes(Path.Combine(TEMP_DIR_PATH, name)))
                   Panel.tvwDocuments.SelectedNode = Panel.tvwDocuments.Nodes("Plans").Nodes(0)
                   Reply(DialogResult.Yes)
                   Panel.ctxDocuments.Show(Panel.tvwDocuments, New Point(5, 5))
                   Panel.tlstpRemove.PerformClick()
                   Panel.ctxDocuments.Close()
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTNAME=@p0", name))
               End Sub)
    End Sub

End Class
