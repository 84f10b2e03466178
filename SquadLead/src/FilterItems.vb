' Shows the selected project's tasks in two tabs. The first tab is a module list that feeds a tree
' of tasks grouped by how they relate to the logged-in user. The second tab lists each project
' user with the tasks assigned to them. The constructor detaches the second tab, and SetUserLevel
' re-attaches or removes it by role while rebuilding the tree's root nodes. RefreshModules, which
' also runs on every tab switch, fills whichever tab is active. Selecting a module calls GetItems
' once per root node, and every query runs on ComFun.CON through the shared RDR reader, so each
' reader is closed before the next command starts.
Option Explicit On
Imports Npgsql
Imports System.ComponentModel
Imports System.Drawing
Friend Class FilterItems
    Inherits System.Windows.Forms.UserControl

    Public Event ItemClicked(ByVal id As UInteger)
    ''' <summary>
    ''' Raised by both "new" menu items with the control's own type, so the host can open an entry
    ''' form of the matching kind.
    ''' </summary>
    Friend Event NewItemClicked(ByVal itype As ComFun.ControlType)
    Friend tType As ComFun.ControlType
    ''' <summary>
    ''' Setting the type also sets BugIndicator, but only Tasks maps to a character; every other
    ''' kind leaves BugIndicator as it was.
    ''' </summary>
    Friend Property Type() As ComFun.ControlType
        Get
            Return tType
        End Get
        Set(ByVal value As ComFun.ControlType)
            tType = value
            Select Case tType
                Case ComFun.ControlType.Tasks
                    BugIndicator = "T"c
            End Select
        End Set
    End Property
    Friend BugIndicator As Char
    ''' <summary>
    ''' InitializeComponent must run first because every later line touches designer controls; Type
    ''' is set before SetUserLevel can ever read it.
    ''' </summary>
    Friend Sub New(ByVal kind As ComFun.ControlType)
        InitializeComponent()
        Type = kind
        ' The reference is kept before removal so that SetUserLevel can re-add this same page
        ' object later; after RemoveAt the control starts with only the module tab.
        Me.ResWTabpage = Me.tabMain.TabPages.Item(1)
        Me.tabMain.TabPages.RemoveAt(1)
        Me.tlstpShowtask.Text = "&Show task"
        Me.ctxModulesAddNewItem.Text = "&Task"
        ' Removes the second entry of the task context menu, so the menu indices from here on
        ' differ from the designer layout.
        Me.ctxTasks.Items.RemoveAt(1)
        Me.tabMain.TabPages.Item(0).Text = "By Module"
        Me.trvItems.Font = My.Settings.TreeFont
        Me.lsvModules.Font = My.Settings.TreeFont
    End Sub
    ''' <summary>
    ''' Rebuilds the role-based root nodes keyed "asstome", "assbyme" and "assothers".
    ''' lsvModules_SelectedIndexChanged and GetItems look these keys up by name, so the roles
    ''' handled here must match the roles handled there. Only the Tasks type builds anything; other
    ''' types just leave the tree empty.
    ''' </summary>
    Friend Sub SetUserLevel()
        Dim nd As TreeNode
        Me.trvItems.Nodes.Clear()
        Select Case Type
            Case ComFun.ControlType.Tasks
                Select Case ComFun.UserIs
                    Case ComFun.UserType.ProjectAdmin
                        nd = Me.trvItems.Nodes.Add("asstome", "Assigned to me", 2, 2)
                        nd = Me.trvItems.Nodes.Add("assbyme", "Assigned by me", 1, 1)
                        nd = Me.trvItems.Nodes.Add("assothers", "All others", 3, 3)
                        ' A count of 1 means the resource page is detached, so it is added only
                        ' then and never twice.
                        If tabMain.TabPages.Count = 1 Then
                            tabMain.TabPages.Add(Me.ResWTabpage)
                        Else
                        End If
                    Case ComFun.UserType.ProjectLead
                        nd = Me.trvItems.Nodes.Add("asstome", "Assigned to me", 2, 2)
                        nd = Me.trvItems.Nodes.Add("assbyme", "Assigned by me", 1, 1)
                        nd = Me.trvItems.Nodes.Add("assothers", "All others", 3, 3)
                        If tabMain.TabPages.Count = 1 Then
                            tabMain.TabPages.Add(Me.ResWTabpage)
                        Else
                        End If
                    Case ComFun.UserType.PrivilegedUser
                        nd = Me.trvItems.Nodes.Add("asstome", "Assigned to me", 2, 2)
                        ' A count of 2 means the resource page is attached at index 1, so removing
                        ' index 1 hides it for this role.
                        If tabMain.TabPages.Count = 2 Then
                            tabMain.TabPages.RemoveAt(1)
                        End If
                    Case ComFun.UserType.ProjectUser
                        nd = Me.trvItems.Nodes.Add("asstome", "Assigned to me", 2, 2)
                        If tabMain.TabPages.Count = 2 Then
                            tabMain.TabPages.RemoveAt(1)
                        End If
                    ' Undefined and SuperAdmin get no root nodes, so the task tree stays empty for
                    ' them.
                    Case ComFun.UserType.Undefined
                    Case ComFun.UserType.SuperAdmin
                End Select
            Case ComFun.ControlType.FRs
            Case ComFun.ControlType.BugReports
            Case ComFun.ControlType.TestCases
            Case ComFun.ControlType.FRsNBugs
            Case ComFun.ControlType.TasksNFRs
        End Select
    End Sub
    ''' <summary>
    ''' Fills the tree with a "None" root plus one root per requirement that has at least one test
    ''' case in the selected scenario. Each node is keyed by REQID and shows "REQID :- SUMMARY", for
    ''' example "12 :- Login". The New menu item is enabled only when the whole load succeeds.
    ''' </summary>
    Friend Sub LoadFRs()
        Dim sel As String = "SELECT REQID,SUMMARY FROM FACTUALDATA.REQUIREMENTS WHERE " & _
                            " PROJECT=@project AND REQID IN (SELECT DISTINCT REQID FROM FACTUALDATA.TESTCASES WHERE " & _
                            " PROJECT=@project AND SCENARIO=@scenario) ORDER BY REQID"
        Try
            Me.trvItems.Nodes.Clear()
            Dim nd As TreeNode
            nd = Me.trvItems.Nodes.Add("None", "None", 10, 10)
            nd.ToolTipText = "None"
            Using q As New NpgsqlCommand(sel, ComFun.CON)
                q.Parameters.AddWithValue("@project", ComFun.Selected_project)
                q.Parameters.AddWithValue("@scenario", ComFun.SELECTED_TC_SCENARIO)
                ' The reader is closed inside the Using block because the next command on the same
                ' connection can only run after it is released.
                RDR = q.ExecuteReader
                Do While RDR.Read
                    nd = Me.trvItems.Nodes.Add(RDR.Item(0).ToString, RDR.Item(0).ToString & " :- " & RDR.Item(1).ToString, 10, 10)
                Loop
                RDR.Close()
                RDR.Dispose()
            End Using
            Me.tlstpNew.Enabled = True
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private ResWTabpage As TabPage
    ''' <summary>
    ''' Index 1 of tabMain is the resource tab; any other index reloads the module list instead.
    ''' </summary>
    Friend Sub RefreshModules()
        Try
            If Me.tabMain.SelectedIndex = 1 Then
                Me.tvwResources.Nodes.Clear()
                S(ComFun.StatusMessage.Getting_resources)
                Dim nd As Windows.Forms.TreeNode
                Using q As New NpgsqlCommand("SELECT USERID FROM FACTUALDATA.PROJRES WHERE PROJECTID=@project ORDER BY USERID", ComFun.CON)
                    q.Parameters.AddWithValue("@project", ComFun.Selected_project)
                    RDR = q.ExecuteReader
                    While RDR.Read
                        ' The node key, text and Tag are all the trimmed user ID;
                        ' GetResourceLevelAssignments passes each node's Text as @user.
                        nd = Me.tvwResources.Nodes.Add(RDR.Item(0).ToString.Trim, RDR.Item(0).ToString.Trim, 15, 15)
                        nd.Tag = RDR.Item(0).ToString.Trim
                    End While
                    RDR.Close()
                    RDR.Dispose()
                End Using
                ' This runs only after RDR is closed, since it issues one query per user on the
                ' same connection.
                Me.GetResourceLevelAssignments()
                S(ComFun.StatusMessage.Ready_sir)
            Else
                ' Rebuilding the role roots clears the task tree, which the module reselection
                ' below refills.
                Me.SetUserLevel()
                ' The selected module name is remembered so it can be reselected after the list is
                ' reloaded.
                Dim lastSel As String = ""
                If Me.lsvModules.SelectedItems.Count > 0 Then lastSel = Me.lsvModules.SelectedItems.Item(0).Text
                Me.lsvModules.Items.Clear()
                S(ComFun.StatusMessage.Getting_modules)
                Using q As New NpgsqlCommand("SELECT MODULENAME,DESCRIPTION FROM FACTUALDATA.MODULES WHERE PROJECT=@project  ", ComFun.CON)
                    q.Parameters.AddWithValue("@project", ComFun.Selected_project)
                    RDR = q.ExecuteReader
                    While RDR.Read
                        ' Items are keyed by the trimmed module name, and the next line finds the
                        ' new item by that key to attach its description as a subitem.
                        Me.lsvModules.Items.Add(RDR.Item(0).ToString.Trim, RDR.Item(0).ToString.Trim, 0)
                        Me.lsvModules.Items.Item(RDR.Item(0).ToString.Trim).SubItems.Add(RDR.Item(1).ToString.Trim)
                    End While
                    Me.tvwResources.Nodes.Clear()
                    RDR.Close()
                    RDR.Dispose()
                    ' The reselection reloads the module's tasks on the same connection, so the
                    ' reader is closed first.
                    If Me.lsvModules.Items.ContainsKey(lastSel) Then
                        Me.lsvModules.Items.Item(lastSel).Selected = True
                    End If
                End Using
                S(ComFun.StatusMessage.Ready_sir)
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the top-level user nodes in order, querying each user's tasks and adding them as
    ''' children with a status icon. One command per user runs one after another on the shared
    ''' connection.
    ''' </summary>
    Private Sub GetResourceLevelAssignments()
        Try
            S(ComFun.StatusMessage.Loading_task_list)
            Dim statsNode As Integer
            Dim fetchSql As String
            For i As Integer = 0 To Me.tvwResources.Nodes.Count - 1
                ' ASSIGNEDTO is matched as a comma-separated list. The four patterns cover the
                ' user in the middle, at the end, at the start, or as the whole value. For
                ' example, "ann,bob" matches @user "bob" through '%,bob'.
                fetchSql = "SELECT TASKID,SUMMARY,TASKSTATUS,LTID FROM FACTUALDATA.TASKS WHERE PROJECT=@project AND (ASSIGNEDTO LIKE ('%,' || @user || ',%') OR ASSIGNEDTO LIKE ('%,' || @user) OR ASSIGNEDTO LIKE (@user || ',%') OR ASSIGNEDTO=@user) ORDER BY LTID,TASKSTATUS"
                Using q As New NpgsqlCommand(fetchSql, ComFun.CON)
                q.Parameters.AddWithValue("@project", ComFun.Selected_project)
                q.Parameters.AddWithValue("@user", Me.tvwResources.Nodes.Item(i).Text)
                RDR = q.ExecuteReader
                While RDR.Read
                    ' Maps the status to an image index from 4 to 9; for example, "PASSED" gives 8
                    ' and "FAILED" gives 7. statsNode is declared outside the loop, so an unlisted
                    ' status keeps the index of the previous row, or 0 before any match.
                    Select Case (RDR.Item(2).ToString.Trim)
                        Case "UNASSIGNED"
                            statsNode = 4
                        Case "ASSIGNED"
                            statsNode = 5
                        Case "PROGRESS"
                            statsNode = 6
                        Case "CONCERN", "FAILED"
                            statsNode = 7
                        Case "COMPLETE", "PASSED"
                            statsNode = 8
                        Case "INVALID"
                            statsNode = 9
                    End Select
                    ' The node text is "[LTID] SUMMARY", so LTID 3 with summary "Fix login" gives
                    ' "[3] Fix login". A null LTID makes CInt throw and ends the whole load
                    ' through DE. The Tag holds the TASKID text that the double-click handlers
                    ' convert with CUInt.
                    Dim tasknode As String = "[" & (CInt(RDR.Item(3))) & "] " & RDR.Item(1).ToString
                    Dim nd As New System.Windows.Forms.TreeNode(tasknode, statsNode, statsNode)
                    nd.Tag = RDR.Item(0).ToString
                    Me.tvwResources.Nodes.Item(i).Nodes.Add(nd)
                End While
                RDR.Close()
                RDR.Dispose()
                End Using
            Next
            S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            ' Closing the reader on failure frees the connection for the next command.
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub
    Private ModuleSelected As String
    ''' <summary>
    ''' This handler requires that SetUserLevel has already built the root nodes for the same role.
    ''' A missing key returns Nothing, which makes Clear throw, and the error goes to DE.
    ''' </summary>
    Private Sub lsvModules_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lsvModules.SelectedIndexChanged
        Try
            If lsvModules.SelectedItems.Count = 0 Then Return
            S(ComFun.StatusMessage.Refreshing_task_view)
            ModuleSelected = Me.lsvModules.SelectedItems.Item(0).Text
            Select Case ComFun.UserIs
                Case ComFun.UserType.ProjectAdmin
                    'sub nodes on 'assigned to me' node
                    'sub nodes on 'assigned by me node
                    'sub nodes on 'Others node
                    Me.trvItems.Nodes("assbyme").Nodes.Clear()
                    Me.trvItems.Nodes("assothers").Nodes.Clear()
                    Me.trvItems.Nodes("asstome").Nodes.Clear()
                    ' The three calls fill three groups: tasks created by the current user and not
                    ' assigned exactly to them, tasks whose assignee list contains the current
                    ' user, and tasks neither created by nor assigned to the current user.
                    GetItems(ComFun.WHOLOGGEDIN, "%", "assbyme")
                    GetItems("%", ComFun.WHOLOGGEDIN, "asstome")
                    GetItems("%", "%", "assothers")
                    ' Only roots that received children are expanded, so empty groups stay
                    ' collapsed.
                    If Me.trvItems.Nodes("assbyme").Nodes.Count > 0 Then Me.trvItems.Nodes("assbyme").Expand()
                    If Me.trvItems.Nodes("asstome").Nodes.Count > 0 Then Me.trvItems.Nodes("asstome").Expand()
                    If Me.trvItems.Nodes("assothers").Nodes.Count > 0 Then Me.trvItems.Nodes("assothers").Expand()
                Case ComFun.UserType.ProjectLead
                    'sub nodes on 'assigned to me' node
                    'sub nodes on 'assigned by me node
                    'sub nodes on 'Others node
                    Me.trvItems.Nodes("assbyme").Nodes.Clear()
                    Me.trvItems.Nodes("assothers").Nodes.Clear()
                    Me.trvItems.Nodes("asstome").Nodes.Clear()
                    GetItems(ComFun.WHOLOGGEDIN, "%", "assbyme")
                    GetItems("%", ComFun.WHOLOGGEDIN, "asstome")
                    GetItems("%", "%", "assothers")
                    If Me.trvItems.Nodes("assbyme").Nodes.Count > 0 Then Me.trvItems.Nodes("assbyme").Expand()
                    If Me.trvItems.Nodes("asstome").Nodes.Count > 0 Then Me.trvItems.Nodes("asstome").Expand()
                    If Me.trvItems.Nodes("assothers").Nodes.Count > 0 Then Me.trvItems.Nodes("assothers").Expand()
                Case ComFun.UserType.PrivilegedUser
                    'sub nodes on 'assigned to me' node
                    Me.trvItems.Nodes("asstome").Nodes.Clear()
                    GetItems("%", ComFun.WHOLOGGEDIN, "asstome")
                    If Me.trvItems.Nodes("asstome").Nodes.Count > 0 Then Me.trvItems.Nodes("asstome").Expand()
                Case ComFun.UserType.ProjectUser
                    Me.trvItems.Nodes("asstome").Nodes.Clear()
                    GetItems("%", ComFun.WHOLOGGEDIN, "asstome")
                    If Me.trvItems.Nodes("asstome").Nodes.Count > 0 Then Me.trvItems.Nodes("asstome").Expand()
                Case ComFun.UserType.Undefined
                Case ComFun.UserType.SuperAdmin
            End Select
            S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the WHERE clause from the two arguments, with "%" meaning any value, then appends one
    ''' child per returned task under the root named by keynode. The module always comes from the
    ''' first selected list item, so the method throws when nothing is selected.
    ''' </summary>
    Private Sub GetItems(ByVal auth As String, ByVal touser As String, ByVal keynode As String)
        'auth=created user else %
        'touser= assigned to else %
        Try
            S(StatusMessage.Loading_task_list)
            Dim stsql As String = "SELECT TASKID,SUMMARY,TASKSTATUS,LTID FROM FACTUALDATA.TASKS WHERE PROJECT=@project AND MODULE=@module"
            ' A LIKE against "%" matches any non-null CREATEDBY.
            If auth = "%" Then
                stsql = stsql & " AND CREATEDBY LIKE @auth "
            Else
                ' A named creator also excludes tasks whose ASSIGNEDTO equals the current user
                ' exactly.
                stsql = stsql & " AND CREATEDBY=@auth AND ASSIGNEDTO <>@me"
            End If
            If touser = "%" Then
                stsql = stsql & " AND ASSIGNEDTO LIKE @touser "
            Else
                ' The four patterns find the user anywhere in a comma-separated ASSIGNEDTO, just
                ' as in GetResourceLevelAssignments.
                stsql = stsql & " AND (ASSIGNEDTO LIKE ('%,' || @touser || ',%') OR ASSIGNEDTO LIKE ('%,' || @touser) OR ASSIGNEDTO LIKE (@touser || ',%') OR ASSIGNEDTO=@touser) "
            End If
            ' When both arguments are wildcards, this clause removes every task that lists the
            ' current user in any of the four positions or was created by them, which leaves only
            ' the "All others" set.
            If auth = "%" And touser = "%" Then
                stsql = stsql & " AND (ASSIGNEDTO NOT LIKE ('%,' || @me || ',%') AND ASSIGNEDTO NOT LIKE ('%,' || @me) AND ASSIGNEDTO NOT LIKE (@me || ',%') AND ASSIGNEDTO<>@me) AND CREATEDBY<>@me"
            End If
            ' The ordering by LTID and status is added only for the Tasks type; other types come
            ' back in database order.
            If Me.Type = ComFun.ControlType.Tasks Then
                stsql = stsql & " ORDER BY LTID,TASKSTATUS"
            End If
            Using q As New NpgsqlCommand(stsql, ComFun.CON)
            q.Parameters.AddWithValue("@project", ComFun.Selected_project)
            q.Parameters.AddWithValue("@module", Me.lsvModules.SelectedItems.Item(0).Text)
            q.Parameters.AddWithValue("@auth", auth)
            q.Parameters.AddWithValue("@touser", touser)
            q.Parameters.AddWithValue("@me", ComFun.WHOLOGGEDIN)
            RDR = q.ExecuteReader
            Dim statsNode As Integer
            While RDR.Read
                ' Uses the same status-to-icon mapping as GetResourceLevelAssignments, and it
                ' carries the same rule that an unlisted status keeps the previous row's index.
                Select Case (RDR.Item(2).ToString.Trim)
                    Case "UNASSIGNED"
                        statsNode = 4
                    Case "ASSIGNED"
                        statsNode = 5
                    Case "PROGRESS"
                        statsNode = 6
                    Case "CONCERN", "FAILED"
                        statsNode = 7
                    Case "COMPLETE", "PASSED"
                        statsNode = 8
                    Case "INVALID"
                        statsNode = 9
                End Select
                Dim tasknode As String = "[" & (CInt(RDR.Item(3))) & "] " & RDR.Item(1).ToString
                Dim nd As New System.Windows.Forms.TreeNode(tasknode, statsNode, statsNode)
                nd.Tag = RDR.Item(0).ToString
                Me.trvItems.Nodes(keynode).Nodes.Add(nd)
            End While
            RDR.Close()
            RDR.Dispose()
            End Using
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Root nodes have no parent and are only group headers, so they open nothing. An open
    ''' TaskEntry for the same task is activated instead of opening a second copy.
    ''' </summary>
    Private Sub trvItems_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles trvItems.DoubleClick 'dbl clk
        If Me.trvItems.SelectedNode Is Nothing Then Return
        If Me.trvItems.SelectedNode.Parent Is Nothing Then Return
        Try
            For Each k As Form In newMain.MdiChildren
                If TypeOf k Is TaskEntry Then
                    If CType(k, TaskEntry).TaskID = Me.trvItems.SelectedNode.Tag Then
                        k.Activate()
                        Return
                    End If
                End If
            Next
            Dim t As New TaskEntry
            ' The Tag is the TASKID text stored by GetItems, and CUInt throws if it is not a whole
            ' number, which ends in DE.
            t.TaskID = CUInt(Me.trvItems.SelectedNode.Tag)
            t.ForModify = True
            t.MdiParent = newMain
            t.Show()
            ' The window is maximized after Show, so the form is already attached to the MDI
            ' parent when its state changes.
            t.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The Enter key repeats the double-click behaviour, so the two handlers must stay in step.
    ''' </summary>
    Private Sub trvItems_KeyDown(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles trvItems.KeyDown
        If e.KeyCode <> Keys.Enter Then Return
        If Me.trvItems.SelectedNode Is Nothing Then Return
        If Me.trvItems.SelectedNode.Parent Is Nothing Then Return
        Try
            For Each k As Form In newMain.MdiChildren
                If TypeOf k Is TaskEntry Then
                    If CType(k, TaskEntry).TaskID = Me.trvItems.SelectedNode.Tag Then
                        k.Activate()
                        Return
                    End If
                End If
            Next
            Dim t As New TaskEntry
            t.TaskID = CUInt(Me.trvItems.SelectedNode.Tag)
            t.ForModify = True
            t.MdiParent = newMain
            t.Show()
            t.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' A right-click selects the node under the cursor, so the context menu and its handlers act on
    ''' that node through SelectedNode.
    ''' </summary>
    Private Sub trvItems_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles trvItems.NodeMouseClick
        If e.Button = MouseButtons.Right Then
            Dim ht As TreeViewHitTestInfo = Me.trvItems.HitTest(e.X, e.Y)
            Me.trvItems.SelectedNode = ht.Node
        End If
    End Sub
    ''' <summary>
    ''' The menu has three states: with nothing selected everything is disabled, on a group root
    ''' only the new-item entries depend on role, and on a task node all entries are set by role.
    ''' </summary>
    Private Sub ctxTasks_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxTasks.Opening
        Try
            If Me.trvItems.SelectedNode Is Nothing Then
                Me.tlstpMarkas.Enabled = False
                Me.tlstpShowtask.Enabled = False
                Me.tlstpSendReminder.Enabled = False
                Me.tlstpNew.Enabled = False
                Me.tlstpDelete.Enabled = False
                Me.tlstpMultiEntries.Enabled = False
                Return
            End If
            If Me.trvItems.SelectedNode.Parent Is Nothing Then
                Me.tlstpMarkas.Enabled = False
                Me.tlstpShowtask.Enabled = False
                Me.tlstpSendReminder.Enabled = False
                Me.tlstpDelete.Enabled = False
                ' Admins, leads and privileged users get New. SuperAdmin gets both New and
                ' multiple entries. Every other role has both disabled.
                If ComFun.UserIs = ComFun.UserType.ProjectAdmin Or ComFun.UserIs = ComFun.UserType.ProjectLead Or _
                   ComFun.UserIs = ComFun.UserType.PrivilegedUser Then
                    Me.tlstpNew.Enabled = True
                ElseIf ComFun.UserIs = ComFun.UserType.SuperAdmin Or ComFun.UserIs = ComFun.UserType.ProjectLead Then
                    Me.tlstpNew.Enabled = True
                    Me.tlstpMultiEntries.Enabled = True
                Else
                    Me.tlstpNew.Enabled = False
                    Me.tlstpMultiEntries.Enabled = False
                End If
                Return
            End If
            Me.tlstpMarkas.Enabled = True
            Me.tlstpShowtask.Enabled = True
            Me.tlstpSendReminder.Enabled = True
            ' Reminders also need ComFun.FH.MailSend to be true, and privileged or plain project
            ' users never get them.
            If ComFun.UserIs = ComFun.UserType.PrivilegedUser Or ComFun.UserIs = ComFun.UserType.ProjectUser Or Not ComFun.FH.MailSend Then
                Me.tlstpSendReminder.Enabled = False
            End If
            ' Every role except Undefined, SuperAdmin and ProjectUser reaches this branch, and the
            ' inner condition is true for any of them, so all of these roles get Delete and New.
            If ComFun.UserIs <> ComFun.UserType.Undefined And _
                    ComFun.UserIs <> ComFun.UserType.SuperAdmin And _
                        ComFun.UserIs <> ComFun.UserType.ProjectUser Then
                If (ComFun.UserIs = ComFun.UserType.PrivilegedUser) Or (ComFun.UserIs <> ComFun.UserType.PrivilegedUser) Then
                    Me.tlstpDelete.Enabled = True
                Else
                    Me.tlstpDelete.Enabled = False
                End If
                Me.tlstpNew.Enabled = True
            Else
                Me.tlstpDelete.Enabled = False
                Me.tlstpNew.Enabled = False
            End If
            If ComFun.UserIs = ComFun.UserType.ProjectLead Or ComFun.UserIs = ComFun.UserType.ProjectAdmin Then
                Me.tlstpMultiEntries.Enabled = True
            Else
                Me.tlstpMultiEntries.Enabled = False
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handles all four Mark-as items. The status is the item text minus its first character, the
    ''' &amp; accelerator, so "&amp;Progress" becomes "Progress". Each of the four also sets
    ''' PROGRESS to 100% and stamps the client's local time.
    ''' </summary>
    Private Sub tlstpMarkasComplete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlstpMarkasComplete.Click, tlstpMarkasConcern.Click, _
                                                        tlstpMarkasInvalid.Click, tlstpMarkasProgress.Click
        Try
            Dim sql As String = ""
            S(ComFun.StatusMessage.Modifying_task)
            ' The Tag is converted to an integer before it is joined into the SQL, so only a
            ' number reaches the statement text.
            Dim taskId As Integer = CInt(Me.trvItems.SelectedNode.Tag)
            sql = "UPDATE FACTUALDATA.TASKS SET TASKSTATUS=@status,PROGRESS='100%',LASTUPTID=@user,LASTUPTTIME='" + Format(Date.Now, "yyyy-MM-dd HH:mm:ss") + "' WHERE TASKID=" & taskId
            Using q As New NpgsqlCommand(sql, ComFun.CON)
                q.Parameters.AddWithValue("@status", CType(sender, ToolStripMenuItem).Text.Substring(1))
                q.Parameters.AddWithValue("@user", ComFun.WHOLOGGEDIN)
                q.ExecuteNonQuery()
            End Using
            ' Re-running the selection handler reloads the module's task tree, so the changed
            ' status icon appears.
            Me.lsvModules_SelectedIndexChanged(sender, e)
            S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub tlstpSendReminder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlstpSendReminder.Click
        Try
            ' The selected task's TASKID is passed as a Long together with the fixed category
            ' "Tasks".
            ComFun.SendEmail("Tasks", CType(Me.trvItems.SelectedNode.Tag, Long), True)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub tlstpShowtask_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlstpShowtask.Click
        trvItems_DoubleClick(sender, e)
    End Sub
    Private Sub FilterItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers the first image of imglItems in ImgL under the key "xyzdefault" once the
        ' control loads.
        ImgL.Images.Add("xyzdefault", Me.imglItems.Images.Item(0))
    End Sub
    Private Sub tlstpNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlstpNew.Click
        RaiseEvent NewItemClicked(Me.Type)
    End Sub
    ''' <summary>
    ''' Deletion runs only after ComFun.ConfirmDelete agrees. The shared CMD object gets its
    ''' connection set again before each use.
    ''' </summary>
    Private Sub tlstpDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlstpDelete.Click
        Try
            Dim sql As String = ""
            If Not ComFun.ConfirmDelete(ComFun.ItemType.Project_task) Then Return
            S(ComFun.StatusMessage.Deleting_task)
            Dim taskId As Integer = CInt(Me.trvItems.SelectedNode.Tag)
            sql = "DELETE FROM FACTUALDATA.TASKS WHERE TASKID=" & taskId
            CMD.CommandText = sql
            CMD.Connection = ComFun.CON
            CMD.ExecuteNonQuery()
            ' Reloading through the selection handler removes the deleted task from the tree.
            Me.lsvModules_SelectedIndexChanged(sender, e)
            S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' New is enabled only when a module is selected and the role is lead, admin or privileged
    ''' user.
    ''' </summary>
    Private Sub ctxModules_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxModules.Opening
        If Me.lsvModules.SelectedItems.Count = 0 Then
            ctxModulesNew.Enabled = False
            Exit Sub
        End If
        Select Case ComFun.UserIs
            Case ComFun.UserType.ProjectLead, ComFun.UserType.ProjectAdmin
                ctxModulesNew.Enabled = True
            Case ComFun.UserType.PrivilegedUser
                ctxModulesNew.Enabled = True
            Case ComFun.UserType.Undefined, ComFun.UserType.SuperAdmin, ComFun.UserType.ProjectUser
                ctxModulesNew.Enabled = False
        End Select
    End Sub
    Private Sub ctxModulesAddNewItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxModulesAddNewItem.Click
        Try
            ' The new task form is given the trimmed name of the selected module. Having no
            ' selection throws, and the error goes to DE.
            Dim t As New TaskEntry
            t.MdiParent = newMain
            t.Modle = Me.lsvModules.SelectedItems.Item(0).Text.Trim
            t.Show()
            t.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' Each tab switch reloads whichever tab is now active, including the role-based roots on
        ' the module tab.
        Me.RefreshModules()
    End Sub
    Private Sub ctxNewFromRes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxNewFromRes.Click
        RaiseEvent NewItemClicked(tType)
    End Sub
    Private Sub ctxShowFromRes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxShowFromRes.Click
        tvwResources_DoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Works like the task-tree double-click: user nodes are roots and are ignored, and task nodes
    ''' carry their TASKID in Tag.
    ''' </summary>
    Private Sub tvwResources_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tvwResources.DoubleClick 'dbl clk
        If Me.tvwResources.SelectedNode Is Nothing Then Return
        If Me.tvwResources.SelectedNode.Parent Is Nothing Then Return
        Try
            For Each k As Form In newMain.MdiChildren
                If TypeOf k Is TaskEntry Then
                    If CType(k, TaskEntry).TaskID = Me.tvwResources.SelectedNode.Tag Then
                        k.Activate()
                        Return
                    End If
                End If
            Next
            Dim t As New TaskEntry
            t.TaskID = CUInt(Me.tvwResources.SelectedNode.Tag)
            t.ForModify = True
            t.MdiParent = newMain
            t.Show()
            t.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' HitTest returns no node when clicking empty space, which clears the selection and leaves
    ''' Show disabled when ctxResource_Opening runs.
    ''' </summary>
    Private Sub tvwResources_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tvwResources.MouseClick
        If e.Button = MouseButtons.Right Then
            Dim ht As TreeViewHitTestInfo = Me.tvwResources.HitTest(e.X, e.Y)
            Me.tvwResources.SelectedNode = ht.Node
        End If
    End Sub
    Private Sub tvwResources_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvwResources.NodeMouseDoubleClick
    End Sub
    ''' <summary>
    ''' Show is enabled only for task nodes under a user, never for the user nodes themselves.
    ''' </summary>
    Private Sub ctxResource_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxResource.Opening
        If Me.tvwResources.SelectedNode Is Nothing Then
            Me.ctxShowFromRes.Enabled = False
        ElseIf Me.tvwResources.SelectedNode.Parent Is Nothing Then
            Me.ctxShowFromRes.Enabled = False
        Else
            Me.ctxShowFromRes.Enabled = True
        End If
    End Sub
End Class
