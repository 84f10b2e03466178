Imports System.IO
Imports Xunit

''' <summary>Tasks: entry, the task tree, mark as and delete, the report, deleting selected tasks and the graph (jobs 10, 14 to 16).</summary>
Public Class TaskTests

    ''' <summary>
    ''' Reads newMain's tvwTasks by name through UI.Field, which tries properties and then fields up
    ''' the type chain, and casts it to FilterItems; every helper below that walks the tree goes
    ''' through here.
    ''' </summary>
    Friend Shared Function Tree() As FilterItems
        Return CType(Field(newMain, "tvwTasks"), FilterItems)
    End Function

    ''' <summary>Tasks > New task, filled in and entered; the notice question is answered No.</summary>
    Friend Shared Function NewTask(ByVal summary As String, ByVal moduleName As String, ByVal ParamArray assignees() As String) As Integer
        ' Composes FilledTask and Entered, so the id returned is the largest TASKID after the
        ' click, not one read from the form.
        Return Entered(FilledTask(summary, moduleName, assignees))
    End Function

    ''' <summary>Tasks > New task, filled in but not yet entered.</summary>
    Friend Shared Function FilledTask(ByVal summary As String, ByVal moduleName As String, ByVal ParamArray assignees() As String) As TaskEntry
        newMain.NewTaskToolStripMenuItem.PerformClick()
        ' Each click opens another TaskEntry MDI child, and the last TaskEntry in MdiChildren is
        ' taken as the one this click opened; earlier ones left open stay in the list.
        Dim t As TaskEntry = newMain.MdiChildren.OfType(Of TaskEntry).Last
        t.cboModules.SelectedItem = moduleName
        t.txtSummary.Text = summary
        For Each u As String In assignees
            ' Each assignee is selected in lstAvailableUsers and moved with butAdd, one at a time,
            ' so the order of assignees is the order they are added; with none, no user is added.
            t.lstAvailableUsers.SelectedItem = u
            t.butAdd.PerformClick()
        Next
        ' This text is what the tests later find, decompressed, in DETAILS and in the report's
        ' DETAILS column.
        t.txtDetails.Text = "Details of " & summary
        Return t
    End Function

    ''' <summary>Make Entry on a new task, the notice question answered No; the new task's id.</summary>
    Friend Shared Function Entered(ByVal t As TaskEntry) As Integer
        ' Privileged and project users are not asked, so a No is queued only for other roles; an
        ' answer queued but not used would be given to the next modal window instead.
        If UserIs <> UserType.PrivilegedUser And UserIs <> UserType.ProjectUser Then Reply(DialogResult.No)
        t.butMakeentry.PerformClick()
        ' MAX(TASKID) over the whole table is the new task's id only while no larger id is added
        ' in between; a refused entry would return an older task's id.
        Return CInt(Db.Scalar("SELECT MAX(TASKID) FROM FACTUALDATA.TASKS"))
    End Function

    ''' <summary>The task's node under a group of the tree, after choosing its module.</summary>
    Friend Shared Function Node(ByVal moduleName As String, ByVal group As String, ByVal taskId As Integer) As TreeNode
        ' Clearing first leaves only moduleName selected; the tests call Node after each login and
        ' row change and expect the tree to reflect them.
        Tree.lsvModules.SelectedItems.Clear()
        Tree.lsvModules.Items(moduleName).Selected = True
        ' A missing group gives Nothing rather than an exception, so Assert.Null covers an absent
        ' group as well as an absent task.
        If Not Tree.trvItems.Nodes.ContainsKey(group) Then Return Nothing
        ' Task nodes carry the task id in Tag; comparing both as strings matches whatever type Tag
        ' holds.
        Return Tree.trvItems.Nodes(group).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) CStr(n.Tag) = CStr(taskId))
    End Function

    ''' <summary>An item of the task tree's menu, opened on the selected node as a right-click opens it.</summary>
    Friend Shared Sub TaskMenu(ByVal item As ToolStripMenuItem)
        ' Showing the menu at a point inside trvItems opens it as a right-click would, so the item
        ' acts on the node selected just before; Close hides it again before the next call.
        Tree.ctxTasks.Show(Tree.trvItems, New Point(5, 5))
        item.PerformClick()
        Tree.ctxTasks.Close()
    End Sub

    <Fact>
    Public Sub TaskIsRefusedBlankThenEnteredAndOnlyChangesAreWritten()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' LTID is counted per project: one more than Apollo's largest, or 1 when Apollo
                   ' has none, and the entered task must get exactly that.
                   Dim nextLtid As Integer = CInt(Db.Scalar("SELECT COALESCE(MAX(LTID),0)+1 FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo'"))
                   newMain.NewTaskToolStripMenuItem.PerformClick()
                   Dim blank As TaskEntry = newMain.MdiChildren.OfType(Of TaskEntry).Last
                   ' The blank form's refusal is a message box answered OK; its text is then the
                   ' last entry in Messages.
                   Reply(DialogResult.OK)
                   blank.butMakeentry.PerformClick()
                   Assert.Equal("One of the fields left blank", Messages.Last)
                   blank.Close()
                   Dim id As Integer = NewTask("Write the parser", "Core", "bob")
                   ' Expects bob as assignee, alice as creator, ASSIGNED, Development, h-8 and
                   ' today as planned start, joined with | in one query so a single failure shows
                   ' every column that differs.
                   Assert.Equal(nextLtid & "|bob|alice|ASSIGNED|Development|h-8|" & Format(Date.Today, "yyyy-MM-dd"),
                                Db.Scalar("SELECT LTID||'|'||ASSIGNEDTO||'|'||CREATEDBY||'|'||TASKSTATUS||'|'||TASKTYPE||'|'||PDURATION||'|'||PSDATE FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   ' DETAILS is stored as bytes that DecompressBytes turns back into text, so the
                   ' typed details are checked after the round trip.
                   Assert.Contains("Details of Write the parser", DecompressBytes(CType(Db.Scalar("SELECT DETAILS FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id), Byte())))
                   ' Opened from the tree for modify: a column changed elsewhere meanwhile stays as it is.
                   Tree.trvItems.SelectedNode = Node("Core", "assbyme", id)
                   TaskMenu(Tree.tlstpShowtask)
                   ' Single with the TaskID filter fails if the menu opened no form for the task
                   ' or two.
                   Dim t As TaskEntry = newMain.MdiChildren.OfType(Of TaskEntry).Single(Function(f) f.TaskID = id)
                   Assert.True(t.ForModify)
                   Assert.Equal("Write the parser", t.txtSummary.Text)
                   ' This update stands for a change made elsewhere while the form is open; the
                   ' check after entry expects only the summary to be written, keeping Review and
                   ' bob,carol.
                   Db.Scalar("UPDATE FACTUALDATA.TASKS SET TASKTYPE='Review',ASSIGNEDTO='bob,carol' WHERE TASKID=@p0", id)
                   t.txtSummary.Text = "Write the parser and tests"
                   ' The click is made directly, not through Entered, so its No is queued here.
                   Reply(DialogResult.No)
                   t.butMakeentry.PerformClick()
                   Assert.Equal("Write the parser and tests|Review|bob,carol", Db.Scalar("SELECT SUMMARY||'|'||TASKTYPE||'|'||ASSIGNEDTO FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   ' Entered as replanned, then only its replanned end changed.
                   t = FilledTask("Replan the parser", "Core")
                   ' Checking chkReplanned before Entered makes the new row's REPLANNED true.
                   t.chkReplanned.Checked = True
                   Dim replanned As Integer = Entered(t)
                   Assert.Equal(True, Db.Scalar("SELECT REPLANNED FROM FACTUALDATA.TASKS WHERE TASKID=@p0", replanned))
                   Tree.trvItems.SelectedNode = Node("Core", "assbyme", replanned)
                   TaskMenu(Tree.tlstpShowtask)
                   t = newMain.MdiChildren.OfType(Of TaskEntry).Single(Function(f) f.TaskID = replanned)
                   ' Only the replanned end changes, to three days from today, and REDATE must
                   ' then read that date.
                   t.dtpReplannedEnd.Value = Date.Today.AddDays(3)
                   Reply(DialogResult.No)
                   t.butMakeentry.PerformClick()
                   Assert.Equal(Format(Date.Today.AddDays(3), "yyyy-MM-dd"), Db.Scalar("SELECT TO_CHAR(REDATE,'YYYY-MM-DD') FROM FACTUALDATA.TASKS WHERE TASKID=@p0", replanned))
               End Sub)
    End Sub

    <Fact>
    Public Sub TreeGroupsFollowTheRole()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' alice creates a task for bob, so under bob's login it must appear in asstome.
                   Dim byAlice As Integer = NewTask("Plan the release", "UI", "bob")
                   ' Inserted directly with ASSIGNEDTO 'carol,bobby': bob's name occurs only
                   ' inside 'bobby', and the tree must not list it under asstome, so assignees are
                   ' matched by whole name.
                   Dim ofBobby As Integer = CInt(Db.Scalar("INSERT INTO FACTUALDATA.TASKS(PROJECT,MODULE,ASSIGNEDTO,CREATEDBY,TASKSTATUS,SUMMARY,LTID) VALUES('Apollo','UI','carol,bobby','alice','ASSIGNED','Of bobby',950) RETURNING TASKID"))
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Dim byBob As Integer = NewTask("Draw the icons", "UI", "carol")
                   Assert.NotNull(Node("UI", "asstome", byAlice))
                   Assert.Null(Node("UI", "asstome", ofBobby))
                   ' Removed at once so it does not take part in the groups checked later.
                   Db.Scalar("DELETE FROM FACTUALDATA.TASKS WHERE TASKID=@p0", ofBobby)
                   Assert.NotNull(Node("UI", "assbyme", byBob))
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Assert.NotNull(Node("UI", "assbyme", byAlice))
                   Assert.NotNull(Node("UI", "assothers", byBob))
                   ' alice's login shows two tab pages and carol's one; carol's tree holds a
                   ' single group since her only task is byBob.
                   Assert.Equal(2, Tree.tabMain.TabPages.Count)
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   Assert.NotNull(Node("UI", "asstome", byBob))
                   Assert.Equal(1, Tree.trvItems.Nodes.Count)
                   Assert.Equal(1, Tree.tabMain.TabPages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub MarkAsAndDelete()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Dim id As Integer = NewTask("Fix the build", "Core", "dave")
                   Tree.trvItems.SelectedNode = Node("Core", "assbyme", id)
                   ' Mark as concern must set status CONCERN, progress 100% and alice as last
                   ' updater in one step.
                   TaskMenu(Tree.tlstpMarkasConcern)
                   Assert.Equal("CONCERN|100%|alice", Db.Scalar("SELECT TASKSTATUS||'|'||PROGRESS||'|'||LASTUPTID FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   ' The node is looked up again after the mark so the menu acts on the current
                   ' node.
                   Tree.trvItems.SelectedNode = Node("Core", "assbyme", id)
                   ' The first delete is answered No and must leave the row; the second, answered
                   ' Yes, removes the row and its node.
                   Reply(DialogResult.No)
                   TaskMenu(Tree.tlstpDelete)
                   Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   Reply(DialogResult.Yes)
                   TaskMenu(Tree.tlstpDelete)
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   Assert.Null(Node("Core", "assbyme", id))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReportListsTheUsersTasksAndSavesThemAsHtml()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("dave", "dave-pw", "Apollo")
                   ' dave's task is created under dave's login so alice's report must leave it
                   ' out.
                   NewTask("Dave's own task", "Core", "dave")
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Dim id As Integer = NewTask("Report me", "Core", "bob")
                   newMain.ReportOnTasksToolStripMenuItem.PerformClick()
                   Dim r As ConsolidatedReport = newMain.MdiChildren.OfType(Of ConsolidatedReport).Last
                   r.chkTDetails.Checked = True
                   r.butRefresh.PerformClick()
                   ' The expected count is every Apollo task created by alice or whose ASSIGNEDTO
                   ' contains alice; IsNewRow excludes the grid's empty entry row.
                   Dim mine As Long = CLng(Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo' AND (CREATEDBY='alice' OR ASSIGNEDTO LIKE '%alice%')"))
                   Assert.Equal(mine, r.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
                   Dim row As DataGridViewRow = r.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("SUMMARY").Value) = "Report me")
                   Assert.Equal("Details of Report me", CStr(row.Cells("DETAILS").Value).Trim)
                   ' A fresh temp path keeps an earlier file from satisfying the checks;
                   ' ChooseFile queues the dialog's answer before the click opens it.
                   Dim file As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
                   ChooseFile(file)
                   r.butSave.PerformClick()
                   Dim html As String = IO.File.ReadAllText(file)
                   Assert.Contains("<th>SUMMARY</th>", html)
                   Assert.Contains("<td>Report me</td>", html)
                   ' The HTML must hold the same total the grid was checked against.
                   Assert.Contains("<td>" & mine & "</td>", html)
                   Assert.Contains("End of Report", html)
                   Assert.DoesNotContain("Dave's own task", html)
               End Sub)
    End Sub

    ''' <summary>The text of the first PDF that the PDF printer (cups-pdf, into ~/PDF) writes from now on.</summary>
    Private Shared Function PrintedText(ByVal since As Date) As String
        ' The folder may not exist until the first job, so its existence is checked inside the
        ' loop on every try.
        Dim folder As New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim text As String = Nothing
        WaitFor(Function()
                    ' Only files written at or after since count, so PDFs of earlier runs are
                    ' ignored; the first match is taken.
                    Dim pdf As FileInfo = If(folder.Exists, folder.GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime >= since), Nothing)
                    If pdf Is Nothing Then Return False
                    ' pdftotext with - as output writes the text to standard output, which is read
                    ' fully before WaitForExit so a full pipe cannot stall the process.
                    Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    text = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    ' A non-zero exit makes WaitFor try again until its 40 seconds run out.
                    Return p.ExitCode = 0
                End Function, 40)
        Return text
    End Function

    <Fact>
    Public Sub PrintPreviewDrawsTheReportOnPagesThenPrintPrintsIt()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' generate_series adds 400 rows, LTID 1001 to 1400, enough to spread the report
                   ' over more than one page.
                   Db.Scalar("INSERT INTO FACTUALDATA.TASKS(PROJECT,MODULE,CREATEDBY,TASKSTATUS,SUMMARY,LTID) SELECT 'Apollo','Core','alice','UNASSIGNED','Printed task '||g,1000+g FROM generate_series(1,400) g")
                   newMain.ReportOnTasksToolStripMenuItem.PerformClick()
                   Dim r As ConsolidatedReport = newMain.MdiChildren.OfType(Of ConsolidatedReport).Last
                   Dim pages As Integer = 0
                   Dim more As Boolean = True
                   ' The handler counts pages and keeps the last HasMorePages, which the closing
                   ' condition below reads.
                   AddHandler r.PrintDocument1.PrintPage, Sub(s, e)
                                                              pages += 1
                                                              more = e.HasMorePages
                                                          End Sub
                   ' Windows are answered in the order they open: the first by OK, the second by
                   ' the closing handler, any further one by UI's default Cancel.
                   Reply(DialogResult.OK)
                   OnDialog(Sub(f) CloseWhen(f, Function() Not more))
                   r.butPrintPreview.PerformClick()
                   ' Exactly these three texts or captions must appear, so an extra or missing
                   ' window fails here.
                   Assert.Equal({"Select a project", "Print", ""}, Messages.ToArray)
                   ' Print after the preview sends a job whose pages hold the headers and cell texts.
                   Dim since As Date = Date.Now.AddSeconds(-1)
                   Reply(DialogResult.OK)
                   r.butPrint.PerformClick()
                   ' The rows go before the remaining asserts so a failure there does not leave
                   ' them for later tests.
                   Db.Scalar("DELETE FROM FACTUALDATA.TASKS WHERE SUMMARY LIKE 'Printed task %'")
                   ' pages counts both the preview's pages and the print's, and more must be False
                   ' after the print's last page.
                   Assert.True(pages >= 2, pages & " pages")
                   Assert.False(more)
                   Dim printed As String = PrintedText(since)
                   Assert.Contains("SUMMARY", printed)
                   Assert.Contains("Printed task 400", printed)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteSelectedTasksAndSaveTheList()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Dim id As Integer = NewTask("Remove me", "UI", "bob")
                   ' TASKTYPE is set to NULL so the list must still show, and delete, a row with
                   ' an empty column.
                   Db.Scalar("UPDATE FACTUALDATA.TASKS SET TASKTYPE=NULL WHERE TASKID=@p0", id)
                   newMain.DeleteSelectedtasksToolStripMenuItem.PerformClick()
                   Dim d As DeletableItems = newMain.MdiChildren.OfType(Of DeletableItems).Last
                   Dim total As Long = CLng(Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo'"))
                   ' The list holds every Apollo task, not only alice's.
                   Assert.Equal(total, d.ListView1.Items.Count)
                   Dim file As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
                   ChooseFile(file)
                   d.butSave.PerformClick()
                   Assert.Contains("<td>Remove me</td>", IO.File.ReadAllText(file))
                   ' Checking chkSelectAll checks every item and clearing it unchecks them, so
                   ' only the one task is checked before butRemove; exactly one row less proves
                   ' it.
                   d.chkSelectAll.Checked = True
                   Assert.Equal(d.ListView1.Items.Count, d.ListView1.CheckedItems.Count)
                   d.chkSelectAll.Checked = False
                   d.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = CStr(id)).Checked = True
                   d.butRemove.PerformClick()
                   Assert.Equal(total - 1, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub GraphCountsTasksPerModuleAndStatus()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' With no assignees the task is UNASSIGNED, so that curve's UI bar is at least
                   ' one.
                   NewTask("Unassigned one", "UI")
                   newMain.butgraphs.PerformClick()
                   Dim g As Graphs = newMain.MdiChildren.OfType(Of Graphs).Single
                   Dim pane As ZedGraph.GraphPane = g.ZedGraphControl1.GraphPane
                   Dim modules() As String = pane.XAxis.Scale.TextLabels
                   ' Bars line up with the X axis text labels, so a module's index in TextLabels
                   ' is its point index in each curve.
                   Dim ui As Integer = Array.IndexOf(modules, "UI")
                   Dim bar As ZedGraph.CurveItem = pane.CurveList("UNASSIGNED")
                   Assert.Equal(CDbl(Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo' AND MODULE='UI' AND TASKSTATUS='UNASSIGNED'")), bar.Points(ui).Y)
                   ' Six curves, one for each status the graph counts.
                   Assert.Equal(6, pane.CurveList.Count)
                   g.Close()
               End Sub)
    End Sub

End Class
