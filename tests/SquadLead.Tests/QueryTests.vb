Imports System.IO
Imports Xunit

''' <summary>Project variables and report queries (jobs 12 and 13).</summary>
Public Class QueryTests

    Private Shared Function OpenVariables() As Variables
        newMain.VariablesToolStripMenuItem.PerformClick()
        ' Single fails if the menu opened a second Variables window.
        Return newMain.MdiChildren.OfType(Of Variables).Single
    End Function

    Private Shared Sub AddVariable(ByVal v As Variables, ByVal name As String, ByVal kind As String, ByVal description As String)
        v.txtNewVariable.Text = name
        v.cboType.SelectedItem = kind
        v.txtDescription.Text = description
        ' The same button both validates and stores, so a refused entry leaves no row.
        Click(v, "butAddVariable")
    End Sub

    <Fact>
    Public Sub VariablesAreAddedAndRemoved()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Dim v As Variables = OpenVariables()
                   ' An empty description is refused: no row is stored for $ONE.
                   AddVariable(v, "$ONE", "CHARLIST", "")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJVARS WHERE VARIABLE='$ONE'"))
                   AddVariable(v, "$ONE", "NUMLIST", "Some numbers")
                   Assert.Equal("NUMLIST|Some numbers", Db.Scalar("SELECT VARIABLEFUNCTION||'|'||VARDES FROM FACTUALDATA.PROJVARS WHERE PROJECT='Apollo' AND VARIABLE='$ONE'"))
                   v.lsvVariables.Items("$ONE").Selected = True
                   Reply(DialogResult.Yes)
                   Click(v, "butRemoveVariable")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJVARS WHERE VARIABLE='$ONE'"))
                   v.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' A saved query run with a variable of each kind asked for in VariableValues (a non-number for
    ''' NUMLIST refused first), its results in the grid and as an HTML table.
    ''' </summary>
    <Fact>
    Public Sub QueryRunsWithEachKindOfVariableAndIsSavedAsHtml()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' The LTID of the new task is the number the NUMLIST variable must supply to
                   ' match it.
                   Dim id As Integer = TaskTests.NewTask("Query me", "Core", "carol")
                   Dim ltid As Integer = CInt(Db.Scalar("SELECT LTID FROM FACTUALDATA.TASKS WHERE TASKID=@p0", id))
                   Dim v As Variables = OpenVariables()
                   AddVariable(v, "$STAT", "CHARLIST", "Statuses")
                   AddVariable(v, "$IDS", "NUMLIST", "Task numbers")
                   AddVariable(v, "$DAY", "DATETYPE", "Start on or before")
                   AddVariable(v, "$TS", "TIMESTAMP", "Updated before")
                   AddVariable(v, "$ME", "CURUSER", "Me")
                   v.Close()
                   newMain.QueryToolStripMenuItem.PerformClick()
                   Dim q As ViewTasks = newMain.MdiChildren.OfType(Of ViewTasks).Single
                   q.txtQueryname.Text = "Open tasks"
                   ' Each $ name in the text is replaced by the value asked for when the query is
                   ' selected; $ME sits inside quotes, so it becomes a quoted user name.
                   q.txtQuery.Text = "SELECT SUMMARY, TASKSTATUS FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo' AND TASKSTATUS IN ($STAT) " &
                                     "AND LTID IN ($IDS) AND PSDATE <= $DAY AND LASTUPTTIME < $TS AND CREATEDBY='$ME'"
                   q.btnAddquery.PerformClick()
                   ' A newly saved query is not public by default.
                   Assert.Equal("N", Db.Scalar("SELECT ISPUBLIC FROM FACTUALDATA.QUERIES WHERE PROJECT='Apollo' AND QUERYNAME='Open tasks'"))
                   ' Each variable's dialog, and the message box refusing the non-number.
                   Dim answer As Action(Of Form) =
                       Sub(f)
                           ' A dialog that is not VariableValues, such as the message box refusing
                           ' a non-number, is simply closed with OK.
                           If Not TypeOf f Is VariableValues Then
                               f.DialogResult = DialogResult.OK
                               Return
                           End If
                           Dim d As VariableValues = CType(f, VariableValues)
                           Select Case d.Vartype
                               Case VarFun.CHARLIST
                                   d.txtInput.Text = "ASSIGNED" & vbCrLf & "UNASSIGNED"
                               Case VarFun.NUMLIST
                                   ' "twelve" makes the first OK fail. Later runs the rest after
                                   ' this handler returns: the refusal message is answered by
                                   ' another queued handler, then a valid list with a trailing
                                   ' empty line is confirmed, and LTID IN (ltid,0) shows the empty
                                   ' line is dropped.
                                   d.txtInput.Text = ltid & vbCrLf & "twelve"
                                   Later(Sub()
                                             Click(d, "OK_Button")
                                             d.txtInput.Text = ltid & vbCrLf & "0" & vbCrLf
                                             Click(d, "OK_Button")
                                         End Sub)
                                   ' Return skips the shared OK click below, because Later already
                                   ' clicks it.
                                   Return
                               Case VarFun.DATETYPE
                                   d.dtpDate.Value = Date.Today
                               Case VarFun.TIMESTAMP
                                   ' Tomorrow's timestamp lets a task updated today pass
                                   ' LASTUPTTIME < $TS.
                                   d.dtpDate.Value = Date.Now.AddDays(1)
                           End Select
                           Click(d, "OK_Button")
                       End Sub
                   ' Five handlers are queued for the dialogs raised by selecting the query, the
                   ' refusal message included.
                   For i As Integer = 1 To 5
                       OnDialog(answer)
                   Next
                   ' Selecting the saved query starts the prompts and the substitution.
                   q.lstQueries.SelectedItem = "Open tasks"
                   Assert.Contains("Please provide numbers only, one per line.", Messages)
                   Assert.Contains("IN ('ASSIGNED','UNASSIGNED')", q.txtQuery.Text)
                   Assert.Contains("LTID IN (" & ltid & ",0)", q.txtQuery.Text)
                   ' Dates are inserted as quoted yyyy-MM-dd text.
                   Assert.Contains("PSDATE <= '" & Format(Date.Today, "yyyy-MM-dd") & "'", q.txtQuery.Text)
                   Assert.Contains("CREATEDBY='alice'", q.txtQuery.Text)
                   q.btnFetchresults.PerformClick()
                   Assert.Equal({"SUMMARY", "TASKSTATUS"}, q.lsvResults.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray)
                   Assert.Equal("Query me|ASSIGNED", String.Join("|", q.lsvResults.Items.Cast(Of ListViewItem).Single.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                   Dim file As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
                   ' ChooseFile answers the save dialog with this path.
                   ChooseFile(file)
                   q.butSave.PerformClick()
                   Dim html As String = IO.File.ReadAllText(file)
                   Assert.Contains("<th>SUMMARY</th><th>TASKSTATUS</th>", html)
                   ' The HTML table adds a leading column that numbers rows from 1, which the grid
                   ' does not show.
                   Assert.Contains("<td>1</td><td>Query me</td><td>ASSIGNED</td>", html)
                   ' A NULL in a result is shown empty.
                   q.txtQuery.Text = "SELECT SUMMARY, NULL AS nothing FROM FACTUALDATA.TASKS WHERE TASKID=" & id
                   q.btnFetchresults.PerformClick()
                   ' The NULL column gives an empty subitem, so the joined text ends with the
                   ' separator.
                   Assert.Equal("Query me|", String.Join("|", q.lsvResults.Items.Cast(Of ListViewItem).Single.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
                   ' Listed for another project, the window holds that project's variables alone.
                   q.RefreshContents("Zeus")
                   ' VariableCol is read by reflection; Zeus has none of Apollo's variables, so
                   ' the collection is empty.
                   Assert.Equal(0, CType(Field(q, "VariableCol"), ICollection).Count)
                   ' The query is not public: a privileged user does not see it.
                   Db.LoginAs("dave", "dave-pw", "Apollo")
                   newMain.QueryToolStripMenuItem.PerformClick()
                   ' dave sees only public queries and the user's own, so alice's private query is
                   ' missing.
                   Assert.False(newMain.MdiChildren.OfType(Of ViewTasks).Single.lstQueries.Items.Contains("Open tasks"))
               End Sub)
    End Sub

End Class
