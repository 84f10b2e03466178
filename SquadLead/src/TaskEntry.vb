' Creates a new project task or edits an existing one in FACTUALDATA.TASKS. On load, the form
' fills its pickers from the database through the reused CMD. It then either presets defaults and
' the next LTID, or fills every control from the stored task row while INITLOAD holds back change
' tracking. Each control's change handler raises its own flag and enables the save button; on
' save, those flags become an UPDATE that sets only the flagged columns, while a new task gets a
' full INSERT. ForModify and TaskID must be set before the form loads, because SetPermissions and
' the load path branch on them.
Option Explicit On
Imports Npgsql
Imports ValviTec.Libraries
Friend Class TaskEntry
    Friend ForModify As Boolean 'False if new task. True if modifying task
    Friend TaskID As UInteger 'the task id to modify

    'indicates which fields have been changed
    Friend MOD_C As Boolean
    ''' <summary>
    ''' Each flag ending in _C is raised by the matching control's change handler (ESD_C by the
    ''' expected start picker, and so on). Only butMakeentry_Click reads them, to choose the SET
    ''' clauses. Nothing here clears them, so they accumulate until the form closes after a save.
    ''' </summary>
    Friend ESD_C As Boolean
    Friend EED_C As Boolean
    Friend ASD_C As Boolean
    Friend AED_C As Boolean
    Friend EDU_C As Boolean
    Friend ADU_C As Boolean
    Friend STAT_C As Boolean
    Friend TYP_C As Boolean
    Friend DET_C As Boolean
    Friend ASS_C As Boolean
    Friend SUMM_C As Boolean
    Friend COMM_C As Boolean
    ''' <summary>
    ''' Module name handed to LoadModules when a new task is created, so it is preselected if the
    ''' project has it; in edit mode the stored module is used instead.
    ''' </summary>
    Friend Modle As String = ""
    Friend RSD_C As Boolean
    Friend RED_C As Boolean
    Friend RDU_C As Boolean
    Friend PRG_C As Boolean
    Friend WK1_C As Boolean
    Friend WK2_C As Boolean
    'INITLOAD important indicates that controls are getting initialized and hence no fields
    'should be marked as changed
    Private INITLOAD As Boolean
    ''' <summary>
    ''' Raised only by chkReplanned_CheckedChanged outside initialization; it decides whether the
    ''' REPLANNED column is written by the UPDATE.
    ''' </summary>
    Friend REP_C As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Checks the required fields, builds either a partial UPDATE or a full INSERT on CMD, runs it,
    ''' refreshes the main task list, optionally offers notification mail, then closes the form. An
    ''' exception is passed to DE, and the close steps are skipped.
    ''' </summary>
    Private Sub butMakeentry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butMakeentry.Click
        Try

            ' If any of the four EY checks on module, task type, status or summary is true,
            ' RaiseError gets the blank-field code and the method returns before CMD's parameters
            ' are touched.
            If EY(cboModules) Or EY(cboTasktype) Or EY(cboStatus) Or EY(txtSummary) Then

                RaiseError(EvtCode.One_of_the_fields_left_blank)
                Exit Sub
            End If
            ' CMD is reused by every query in this form, so parameters left over from the loaders
            ' must be cleared before this statement's set is added.
            CMD.Parameters.Clear()
            Dim Q As String = ""
            If ForModify Then
                S(StatusMessage.Modifying_task)

                With CMD.Parameters
                    Q = "UPDATE FACTUALDATA.TASKS SET "
                    ' The assigned list is joined into one comma-separated string; items u1 and u2
                    ' give "u1,u2," and the last character is then cut to leave "u1,u2".
                    If ASS_C Then
                        Dim z As String = ""
                        For i As Integer = 0 To lstAssignedUsers.Items.Count - 1 Step 1
                            z = z + lstAssignedUsers.Items(i) + ","

                        Next
                        ' Having assignees moves the status off index 0 to index 1, and an empty
                        ' list forces index 0. Changing SelectedIndex fires
                        ' cboStatus_SelectedIndexChanged, which raises STAT_C because INITLOAD is
                        ' false, so the adjusted status is also written by the STAT_C check
                        ' further down.
                        If z.Length > 0 Then
                            z = z.Substring(0, z.Length - 1)
                            If cboStatus.SelectedIndex = 0 Then cboStatus.SelectedIndex = 1
                        Else
                            cboStatus.SelectedIndex = 0
                        End If
                        .AddWithValue("ASSIGNEDTO", z)
                        Q += " ASSIGNEDTO=:ASSIGNEDTO,"
                    End If
                    If MOD_C Then
                        .AddWithValue("MODULE", cboModules.Text.Trim)
                        Q += " MODULE=:MODULE,"
                    End If

                    If WK1_C Then
                        .AddWithValue("WKEND1", chkIncludeSat.Checked)
                        Q += " WKEND1=:WKEND1,"
                    End If
                    If WK2_C Then
                        .AddWithValue("WKEND2", chkIncludeSun.Checked)
                        Q += " WKEND2=:WKEND2,"
                    End If

                    If TYP_C Then
                        .AddWithValue("TASKTYPE", cboTasktype.Text.Trim)
                        Q += " TASKTYPE=:TASKTYPE,"
                    End If
                    If STAT_C Then
                        .AddWithValue("TASKSTATUS", cboStatus.Text.Trim)
                        Q += " TASKSTATUS=:TASKSTATUS,"
                    End If
                    If SUMM_C Then
                        .AddWithValue("SUMMARY", txtSummary.Text.Trim)
                        Q += " SUMMARY=:SUMMARY,"
                    End If
                    ' The rich text of details and comments is stored through CompressBytes as a
                    ' bytea parameter; the load path reverses it with DecompressBytes. Any edit
                    ' resends the whole text.
                    If DET_C Then
                        .Add("DETAILS", NpgsqlTypes.NpgsqlDbType.Bytea)
                        .Item("DETAILS").Value = CompressBytes(txtDetails.Rtf)
                        Q += " DETAILS=:DETAILS,"
                    End If
                    If COMM_C Then
                        .Add("COMMENTS", NpgsqlTypes.NpgsqlDbType.Bytea)
                        .Item("COMMENTS").Value = CompressBytes(txtComments.Rtf)
                        Q += " COMMENTS=:COMMENTS,"
                    End If
                    ' Dates are sent as yyyy-MM-dd text from InDate, so only the calendar day of
                    ' each picker is written.
                    If ESD_C Then
                        .AddWithValue("PSDATE", InDate(dtpExpectedstart.Value))
                        Q += " PSDATE=:PSDATE,"
                    End If
                    If EED_C Then
                        .AddWithValue("PEDATE", InDate(dtpExpectedend.Value))
                        Q += " PEDATE=:PEDATE,"
                    End If
                    If EDU_C Then
                        .AddWithValue("PDURATION", upduExpected.Value)
                        Q += " PDURATION=:PDURATION,"
                    End If
                    ' Changed replanned values are sent whenever the Replanned box is checked.
                    ' Unchecking sends REPLANNED alone and leaves the stored replanned dates as
                    ' they were.
                    If REP_C Then
                        .AddWithValue("REPLANNED", chkReplanned.Checked)
                        Q += " REPLANNED=:REPLANNED,"
                    End If
                    If chkReplanned.Checked Then
                        If RSD_C Then
                            .AddWithValue("RSDATE", InDate(dtpReplannedStart.Value))
                            Q += " RSDATE=:RSDATE,"
                        End If
                        If RED_C Then
                            .AddWithValue("REDATE", InDate(dtpReplannedEnd.Value))
                            Q += " REDATE=:REDATE,"
                        End If
                        If RDU_C Then
                            .AddWithValue("RDURATION", upduReplanned.Value)
                            Q += " RDURATION=:RDURATION,"
                        End If
                    End If


                    If ADU_C Then
                        .AddWithValue("ADURATION", upduActual.Value)
                        Q += " ADURATION=:ADURATION,"
                    End If
                    If AED_C Then
                        .AddWithValue("AEDATE", InDate(dtpActualend.Value))
                        Q += " AEDATE=:AEDATE,"
                    End If
                    If ASD_C Then
                        .AddWithValue("ASDATE", InDate(dtpActualstart.Value))
                        Q += " ASDATE=:ASDATE,"
                    End If
                    If PRG_C Then
                        .AddWithValue("PROGRESS", cboProg.Text)
                        Q += " PROGRESS=:PROGRESS,"
                    End If
                    ' The audit columns are always set, and this fixed tail absorbs the trailing
                    ' comma of the last flagged clause. With only SUMM_C raised, the text reads
                    ' "UPDATE FACTUALDATA.TASKS SET  SUMMARY=:SUMMARY,
                    ' LASTUPTID=:LASTUPTID,LASTUPTTIME=:LASTUPTTIME WHERE TASKID=" followed by the
                    ' id; with no flag at all, only the two audit columns change.
                    .AddWithValue("LASTUPTID", WHOLOGGEDIN)
                    ' The timestamp goes in as text from the local clock, in 24-hour yyyy-MM-dd
                    ' HH:mm:ss form.
                    .AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                    Q = Q + " LASTUPTID=:LASTUPTID,LASTUPTTIME=:LASTUPTTIME WHERE TASKID=" + CStr(TaskID)
                End With
            Else
                'add new task
                S(StatusMessage.Adding_new_task)
                ' A new task writes every column whether or not its flag is set. The assignee join
                ' and status adjustment mirror the ASS_C branch above, so an unassigned new task
                ' is saved with status index 0.
                With CMD.Parameters

                    Dim z As String = ""
                    For i As Integer = 0 To lstAssignedUsers.Items.Count - 1 Step 1
                        z = z + lstAssignedUsers.Items(i) + ","

                    Next
                    If z.Length > 0 Then
                        z = z.Substring(0, z.Length - 1)
                        If cboStatus.SelectedIndex = 0 Then cboStatus.SelectedIndex = 1
                    Else
                        cboStatus.SelectedIndex = 0
                    End If
                    .AddWithValue("ASSIGNEDTO", z)
                    ' PROJECT comes from Selected_project, the same value the loaders filter by,
                    ' so the modules, types and users offered all belong to the project the task
                    ' is saved under.
                    .AddWithValue("PROJECT", Selected_project)
                    .AddWithValue("MODULE", cboModules.Text.Trim)
                    .AddWithValue("TASKTYPE", cboTasktype.Text.Trim)
                    .AddWithValue("TASKSTATUS", cboStatus.Text.Trim)
                    .AddWithValue("SUMMARY", txtSummary.Text.Trim)
                    .Add("DETAILS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    .Item("DETAILS").Value = CompressBytes(txtDetails.Rtf)
                    .Add("COMMENTS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    .Item("COMMENTS").Value = CompressBytes(txtComments.Rtf)

                    .AddWithValue("PSDATE", InDate(dtpExpectedstart.Value))
                    .AddWithValue("PEDATE", InDate(dtpExpectedend.Value))
                    .AddWithValue("PDURATION", upduExpected.Value)
                    .AddWithValue("RSDATE", InDate(dtpReplannedStart.Value))
                    .AddWithValue("REDATE", InDate(dtpReplannedEnd.Value))
                    .AddWithValue("RDURATION", upduReplanned.Value)
                    ' On insert, the replanned dates and duration are sent whatever the Replanned
                    ' box says, unlike the update path.
                    .AddWithValue("REPLANNED", chkReplanned.Checked)
                    .AddWithValue("WKEND1", chkIncludeSat.Checked)
                    .AddWithValue("WKEND2", chkIncludeSun.Checked)

                    .AddWithValue("ADURATION", upduActual.Value)
                    .AddWithValue("AEDATE", InDate(dtpActualend.Value))
                    .AddWithValue("ASDATE", InDate(dtpActualstart.Value))
                    .AddWithValue("LASTUPTID", WHOLOGGEDIN)
                    ' The creator and the last updater are both the logged-in user here; CREATEDBY
                    ' is never part of the UPDATE.
                    .AddWithValue("CREATEDBY", WHOLOGGEDIN)
                    .AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                    ' LTID is the per-project number that GetLtID put in lblLTID, sent as the
                    ' label's trimmed text.
                    .AddWithValue("LTID", lblLTID.Text.Trim)
                    .AddWithValue("PROGRESS", cboProg.Text)
                End With

                ' Each :name placeholder matches a parameter added above, and values bind by name,
                ' so the order the parameters were added in does not matter.
                Q = "INSERT INTO FACTUALDATA.TASKS(PROJECT,MODULE,ASSIGNEDTO,CREATEDBY,TASKTYPE,TASKSTATUS,SUMMARY,DETAILS,PSDATE,PEDATE,PDURATION,RSDATE,REDATE,RDURATION,REPLANNED,ADURATION,ASDATE,AEDATE,COMMENTS,LASTUPTID,LASTUPTTIME,LTID,PROGRESS,WKEND1,WKEND2)VALUES(:PROJECT,:MODULE,:ASSIGNEDTO,:CREATEDBY,:TASKTYPE,:TASKSTATUS,:SUMMARY,:DETAILS,:PSDATE,:PEDATE,:PDURATION,:RSDATE,:REDATE,:RDURATION,:REPLANNED,:ADURATION,:ASDATE,:AEDATE,:COMMENTS,:LASTUPTID,:LASTUPTTIME,:LTID,:PROGRESS,:WKEND1,:WKEND2)"

            End If
            CMD.CommandText = Q
            CMD.ExecuteNonQuery()
            ' The main task list is refreshed straight after the write, before any mail prompt
            ' appears.
            newMain.RefreshTasks()
            ' Notification is offered only when the user type is neither PrivilegedUser nor
            ' ProjectUser and FH.MailSend is true.
            If Not (UserIs = UserType.PrivilegedUser) And Not (UserIs = UserType.ProjectUser) And FH.MailSend Then
                'MAIL HERE
                If ENABLEMAIL And SMTP = "" Then
                    Do While SMTPPW = ""
                        SMTPPassword.lblMail.Text = MYEMAIL
                        SMTPPassword.ShowDialog()
                    Loop

                End If
                If MsgBox("Do you want to notify the users/author", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' An edit passes its TaskID with True; a new task passes 0 with False, since
                    ' its generated TASKID is not read back here.
                    If ForModify Then
                        SendEmail("Tasks", TaskID, True)
                    Else
                        SendEmail("Tasks", 0, False)
                    End If

                End If
            End If

            S(StatusMessage.Ready_sir)

            ' After a successful save the form is closed and disposed, so the ForModify and flag
            ' state is not reused.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            DE(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Formats a DateTime as yyyy-MM-dd text, dropping the time of day, for every date column in
    ''' both the INSERT and the UPDATE.
    ''' </summary>
    Friend Function InDate(ByVal d As DateTime) As String
        Return Format(d, "yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' Lists the project's module names in name order, then selects SCH if it is among them, or
    ''' else the first module. If SCH is given but not found, nothing is selected and the combo
    ''' keeps its text. Items are appended without clearing, so each call adds the full list again.
    ''' </summary>
    Friend Sub LoadModules(Optional ByVal SCH As String = "")
        Try
            S(StatusMessage.Getting_modules)
            Dim Q As String = "SELECT MODULENAME FROM FACTUALDATA.MODULES WHERE PROJECT=:PROJECT   ORDER BY MODULENAME"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("PROJECT", Selected_project)
            CMD.CommandText = Q
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                cboModules.Items.Add(RDR(0).ToString.Trim)
            Loop
            ' Setting Text or SelectedIndex fires cboModules_SelectedIndexChanged. During edit
            ' load, INITLOAD stops that from raising MOD_C; on a new task the flag goes up, but
            ' the INSERT ignores flags.
            If SCH <> "" And cboModules.Items.Count > 0 Then
                If cboModules.Items.Contains(SCH) Then cboModules.Text = SCH
            ElseIf cboModules.Items.Count > 0 Then
                cboModules.SelectedIndex = 0
            End If
            ' The reader is closed before CMD runs another query on the same connection, which
            ' LoadUsers and LoadTypes do next.
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)

        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills lstAvailableUsers with the project's resource user IDs. When SCH holds a stored
    ''' ASSIGNEDTO string, each listed name is moved across to lstAssignedUsers.
    ''' </summary>
    Friend Sub LoadUsers(Optional ByVal SCH As String = "")
        Try
            ' A privileged user creating a task can only pick themself: the available list gets
            ' WHOLOGGEDIN alone and no query runs.
            If ForModify = False And UserIs = UserType.PrivilegedUser Then
                lstAvailableUsers.Items.Add(WHOLOGGEDIN)
                Exit Sub
            End If
            S(StatusMessage.Getting_resources)
            Dim Q As String = "SELECT USERID FROM FACTUALDATA.PROJRES WHERE PROJECTID=:PROJECTID  ORDER BY USERID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("PROJECTID", Selected_project)
            CMD.CommandText = Q
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                lstAvailableUsers.Items.Add(RDR(0))
            Loop
            If SCH <> "" Then
                ' SCH "u1,u2" adds u1 and u2 to the assigned list and removes each from the
                ' available list if present. A name that is not among the project resources still
                ' shows as assigned.
                Dim t() As String = SCH.Split(","c)
                For i As Integer = 0 To t.GetUpperBound(0)

                    lstAssignedUsers.Items.Add(t(i))
                    If lstAvailableUsers.Items.Contains(t(i)) Then lstAvailableUsers.Items.Remove(t(i))


                Next
            End If

            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadModules for task types, but only rows with ISBUG='N' are
    ''' listed, so bug types never appear in this form.
    ''' </summary>
    Friend Sub LoadTypes(Optional ByVal SCH As String = "")
        Try
            S(StatusMessage.Getting_task_types)
            Dim Q As String = "SELECT TYPEID FROM FACTUALDATA.TYPES WHERE PROJECT=:PROJECT AND ISBUG='N' ORDER BY TYPEID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("PROJECT", Selected_project)
            CMD.CommandText = Q
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                cboTasktype.Items.Add(RDR(0))
            Loop
            If SCH <> "" And cboTasktype.Items.Count > 0 Then
                If cboTasktype.Items.Contains(SCH) Then cboTasktype.Text = SCH
            ElseIf cboTasktype.Items.Count > 0 Then
                cboTasktype.SelectedIndex = 0
            End If
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try


    End Sub

    ''' <summary>
    ''' SetPermissions runs first and reads ForModify. Status and progress start at index 0 before
    ''' any stored value replaces them.
    ''' </summary>
    Private Sub TaskEntry_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            SetPermissions()
            cboStatus.SelectedIndex = 0
            cboProg.SelectedIndex = 0
            txtComments.ExpNeeded = True
            txtDetails.ExpNeeded = True
            If Not ForModify Then
                'add new tasks
                butRefLTID.Enabled = True
                ' A new task gets the next LTID and the module from Modle; users and types get no
                ' preset.
                GetLtID()
                'add all users to available
                LoadModules(Modle)
                LoadUsers()
                LoadTypes()

            Else
                'modifying task
                INITLOAD = True 'dont let any change flags go up while initing
                ' The save button stays disabled until some change handler raises a flag, so an
                ' unchanged task cannot be resubmitted.
                butMakeentry.Enabled = False
                butRefLTID.Enabled = False

                Me.Text = "Modify task " + CStr(TaskID)
                S(StatusMessage.Getting_task_information)
                Dim Q As String = "SELECT PROJECT,MODULE,ASSIGNEDTO,CREATEDBY,TASKTYPE,TASKSTATUS,SUMMARY,DETAILS,PSDATE,PEDATE,PDURATION,RSDATE,REDATE,RDURATION,REPLANNED,ASDATE,AEDATE,ADURATION,COMMENTS,LTID,PROGRESS,WKEND1,WKEND2 FROM FACTUALDATA.TASKS WHERE TASKID={0}"
                Q = String.Format(Q, TaskID)
                CMD.CommandText = Q
                butMakeentry.Text = "&Modify Entry"

                RDR = CMD.ExecuteReader
                Dim module_ As String = ""
                Dim user_ As String = ""
                Dim type_ As String = ""
                ' Columns are read by position in SELECT order; index 0, PROJECT, is selected but
                ' not used. If no row matches, the controls keep their defaults and the loaders
                ' get empty presets.
                If RDR.Read Then
                    ' Module, users and type are held in locals because their combos and lists are
                    ' filled only after this reader closes, by loaders that run their own queries
                    ' on CMD.
                    module_ = RDR(1)
                    user_ = RDR(2)
                    lblBy.Text = "By : " + RDR(3)
                    lblBy.Visible = True
                    type_ = RDR(4)
                    cboStatus.Text = RDR(5)
                    txtSummary.Text = RDR(6)
                    txtDetails.Rtf = DecompressBytes(RDR(7))
                    ' The order of these assignments lets the stored values win over derived ones.
                    ' Setting expected start copies it into actual start, and setting expected end
                    ' recomputes the expected duration and copies into actual end, which
                    ' recomputes the actual duration. The stored durations and actual dates are
                    ' assigned afterwards and overwrite those copies.
                    dtpExpectedstart.Value = RDR(8)
                    dtpExpectedend.Value = RDR(9)
                    upduExpected.Value = RDR(10)
                    dtpReplannedStart.Value = RDR(11)
                    dtpReplannedEnd.Value = RDR(12)
                    upduReplanned.Value = RDR(13)
                    ' When the stored value differs from the current state, setting Checked fires
                    ' chkReplanned_CheckedChanged. That enables or disables the three replanned
                    ' controls to match, after SetPermissions has already set them.
                    chkReplanned.Checked = RDR(14)
                    dtpActualstart.Value = RDR(15)
                    dtpActualend.Value = RDR(16)
                    upduActual.Value = RDR(17)
                    txtComments.Rtf = DecompressBytes(RDR(18))
                    lblLTID.Text = RDR(19)
                    cboProg.Text = RDR(20)
                    chkIncludeSat.Checked = RDR(21)
                    chkIncludeSun.Checked = RDR(22)

                End If
                RDR.Close()
                RDR.Dispose()
                LoadModules(module_.Trim)
                LoadUsers(user_)
                LoadTypes(type_)

                ' Change tracking starts only here, after every control, list and combo has been
                ' filled.
                INITLOAD = False
                S(StatusMessage.Ready_sir)

            End If

        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the next LTID for the selected project as MAX(LTID)+1, or 1 when the project has no
    ''' tasks and MAX returns NULL. If the highest stored LTID is 41, it shows 42. butRefLTID
    ''' re-runs this on demand.
    ''' </summary>
    Private Sub GetLtID()
        Try
            Dim Q As String = "SELECT MAX(LTID) FROM FACTUALDATA.TASKS WHERE PROJECT=:PROJECT"

            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("PROJECT", Selected_project)
            CMD.CommandText = Q
            RDR = CMD.ExecuteReader
            If RDR.Read Then
                If RDR(0) Is System.DBNull.Value Then
                    lblLTID.Text = 1
                Else
                    lblLTID.Text = CInt(RDR(0).ToString.Trim) + 1
                End If

            Else
                lblLTID.Text = "1"
            End If
            RDR.Close()
            RDR.Dispose()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Moves every selected available user to the assigned list. Each pass takes selection index 0
    ''' because removing that item shifts the remaining selection down; with three users selected,
    ''' three passes each move the current first one.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butAdd.Click
        Try
            If lstAvailableUsers.SelectedItems Is Nothing Then Exit Sub
            For i As Integer = 0 To lstAvailableUsers.SelectedItems.Count - 1 Step 1
                lstAssignedUsers.Items.Add(lstAvailableUsers.SelectedItems(0))
                lstAvailableUsers.Items.RemoveAt(lstAvailableUsers.SelectedIndices(0))
            Next
            ' Any move marks the assignee list as changed and enables saving.
            If Not INITLOAD Then
                ASS_C = True
                butMakeentry.Enabled = True
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub lstAssignedUsers_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As EventArgs) Handles lstAssignedUsers.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Mirrors butAdd_Click in the other direction, returning each selected assignee to the
    ''' available list.
    ''' </summary>
    Private Sub butRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butRemove.Click
        Try
            If lstAssignedUsers.SelectedItems.Count = 0 Then Exit Sub
            For i As Integer = 0 To lstAssignedUsers.SelectedItems.Count - 1 Step 1
                lstAvailableUsers.Items.Add(lstAssignedUsers.SelectedItems(0))
                lstAssignedUsers.Items.RemoveAt(lstAssignedUsers.SelectedIndices(0))

            Next
            If Not INITLOAD Then
                ASS_C = True
                butMakeentry.Enabled = True
            End If

        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enables controls according to UserIs. Leads and admins get the core planning fields, and a
    ''' privileged user gets every field on a new task but only status and the actual fields when
    ''' modifying. A project user gets only status and the actual fields, with details read-only
    ''' when modifying. A control not named in a branch, and every control for any other user type,
    ''' keeps its existing state.
    ''' </summary>
    Friend Sub SetPermissions()
        'Sets permissions for form
        Select Case UserIs
            Case UserType.ProjectLead, UserType.ProjectAdmin
                    cboModules.Enabled = True
                    cboStatus.Enabled = True
                    cboTasktype.Enabled = True
                    dtpExpectedstart.Enabled = True
                    dtpExpectedend.Enabled = True
                    upduExpected.Enabled = True
                    dtpActualend.Enabled = True
                    dtpActualstart.Enabled = True
                    upduActual.Enabled = True
                    butAdd.Enabled = True
                    butRemove.Enabled = True
                    txtSummary.Enabled = True
            Case UserType.PrivilegedUser
                If ForModify Then
                    cboModules.Enabled = False
                    cboStatus.Enabled = True
                    cboTasktype.Enabled = False
                    dtpExpectedstart.Enabled = False
                    dtpExpectedend.Enabled = False
                    dtpReplannedEnd.Enabled = False
                    dtpReplannedStart.Enabled = False
                    upduReplanned.Enabled = False
                    chkReplanned.Enabled = False
                    chkIncludeSat.Enabled = False
                    chkIncludeSun.Enabled = False
                    upduExpected.Enabled = False
                    dtpActualend.Enabled = True
                    dtpActualstart.Enabled = True
                    upduActual.Enabled = True
                    butAdd.Enabled = False
                    butRemove.Enabled = False
                    txtSummary.Enabled = False
                    txtDetails.ReadOnly = True
                Else
                    cboModules.Enabled = True
                    cboStatus.Enabled = True
                    cboTasktype.Enabled = True
                    dtpExpectedstart.Enabled = True
                    dtpExpectedend.Enabled = True
                    upduExpected.Enabled = True
                    dtpActualend.Enabled = True
                    dtpActualstart.Enabled = True
                    upduActual.Enabled = True
                    butAdd.Enabled = True
                    butRemove.Enabled = True
                    txtSummary.Enabled = True
                    dtpReplannedEnd.Enabled = True
                    dtpReplannedStart.Enabled = True
                    upduReplanned.Enabled = True
                    chkIncludeSat.Enabled = True
                    chkIncludeSun.Enabled = True
                    chkReplanned.Enabled = True
                End If

            Case UserType.ProjectUser
                    cboModules.Enabled = False
                    cboStatus.Enabled = True
                    cboTasktype.Enabled = False
                    dtpExpectedstart.Enabled = False
                    dtpExpectedend.Enabled = False
                    upduExpected.Enabled = False
                    dtpActualend.Enabled = True
                    dtpActualstart.Enabled = True
                    upduActual.Enabled = True
                    dtpReplannedEnd.Enabled = False
                    dtpReplannedStart.Enabled = False
                    chkReplanned.Enabled = False
                    upduReplanned.Enabled = False
                    chkIncludeSat.Enabled = False
                    chkIncludeSun.Enabled = False
                    butAdd.Enabled = False
                    butRemove.Enabled = False
                    txtSummary.Enabled = False
                    If ForModify Then
                        txtDetails.ReadOnly = True
                    End If

        End Select
    End Sub

    ''' <summary>
    ''' Centres GroupBox1 in the form; a form 800 wide with a box 600 wide puts the box at x 100.
    ''' Errors during resizing are ignored.
    ''' </summary>
    Private Sub TaskEntry_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        GroupBox1.Location = New System.Drawing.Point((Me.Width - GroupBox1.Width) / 2, (Me.Height - GroupBox1.Height) / 2)
    End Sub

    ''' <summary>
    ''' Raises EDU_C when the expected duration control reports a content change outside
    ''' initialization.
    ''' </summary>
    Private Sub upduExpected_ContentModified() Handles upduExpected.ContentModified
        If Not INITLOAD Then
            EDU_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub upduExpected_Load(ByVal sender As Object, ByVal e As EventArgs) Handles upduExpected.Load

    End Sub

    Private Sub cboModules_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboModules.SelectedIndexChanged
        If Not INITLOAD Then
            MOD_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboStatus.SelectedIndexChanged
        If Not INITLOAD Then
            STAT_C = True

            butMakeentry.Enabled = True
            ' Choosing COMPLETE moves progress to index 20, which in turn raises PRG_C through
            ' cboProg_SelectedIndexChanged.
            If cboStatus.Text = "COMPLETE" Then cboProg.SelectedIndex = 20

        End If
    End Sub

    Private Sub cboTasktype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTasktype.SelectedIndexChanged
        If Not INITLOAD Then
            TYP_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub dtpExpectedstart_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpExpectedstart.ValueChanged
        If Not INITLOAD Then
            ESD_C = True
            butMakeentry.Enabled = True
        End If
        ' Actual start follows expected start on every change, even during load. Outside
        ' initialization, the copy fires dtpActualstart_ValueChanged, so ASD_C goes up too.
        dtpActualstart.Value = dtpExpectedstart.Value
    End Sub

    Private Sub dtpExpectedend_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpExpectedend.ValueChanged
        If Not INITLOAD Then
            EED_C = True : butMakeentry.Enabled = True
        End If
        ' Expected duration is eight hours per calendar day, counting both ends, in h-prefixed
        ' text. A start on the 3rd and an end on the 5th give |2|+1 = 3 days, so "h-24". Math.Abs
        ' makes an end before the start count like the reverse. The copy into actual end then
        ' recomputes the actual duration.
        upduExpected.Value = "h-" + CStr((Math.Abs(DateDiff(DateInterval.Day, dtpExpectedstart.Value, dtpExpectedend.Value)) + 1) * 8)
        dtpActualend.Value = dtpExpectedend.Value
    End Sub

    Private Sub dtpActualstart_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpActualstart.ValueChanged
        If Not INITLOAD Then
            ASD_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub dtpActualend_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpActualend.ValueChanged
        If Not INITLOAD Then
            AED_C = True
            butMakeentry.Enabled = True
        End If
        ' Uses the same eight-hours-per-day formula on the actual dates, and it also runs during
        ' load, before the stored actual duration is assigned.
        upduActual.Value = "h-" + CStr((Math.Abs(DateDiff(DateInterval.Day, dtpActualstart.Value, dtpActualend.Value)) + 1) * 8)
    End Sub

    Private Sub upduActual_ContentModified() Handles upduActual.ContentModified
        If Not INITLOAD Then
            ADU_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub upduActual_Load(ByVal sender As Object, ByVal e As EventArgs) Handles upduActual.Load

    End Sub

    Private Sub txtSummary_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSummary.TextChanged
        If Not INITLOAD Then
            SUMM_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub txtDetails_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDetails.TextChanged
        If Not INITLOAD Then
            DET_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub txtComments_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtComments.TextChanged
        If Not INITLOAD Then
            COMM_C = True
            butMakeentry.Enabled = True
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub butRefLTID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butRefLTID.Click
        GetLtID()
    End Sub

    Private Sub lstAvailableUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstAvailableUsers.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enables or disables the replanned start, end and duration controls to match the box, even
    ''' during load. Only outside initialization does it raise REP_C.
    ''' </summary>
    Private Sub chkReplanned_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkReplanned.CheckedChanged
        If chkReplanned.Checked Then
            'include replanned details
            dtpReplannedEnd.Enabled = True
            dtpReplannedStart.Enabled = True
            upduReplanned.Enabled = True
        Else
            'dont include on replanned details
            dtpReplannedEnd.Enabled = False
            dtpReplannedStart.Enabled = False
            upduReplanned.Enabled = False
        End If
        If INITLOAD Then Exit Sub
        REP_C = True : butMakeentry.Enabled = True
    End Sub

    ''' <summary>
    ''' A replanned start change raises RSD_C but does not recompute the replanned duration; only a
    ''' change of the end date does.
    ''' </summary>
    Private Sub dtpReplannedStart_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpReplannedStart.ValueChanged
        If INITLOAD Then Exit Sub
        RSD_C = True : butMakeentry.Enabled = True
    End Sub

    Private Sub dtpReplannedEnd_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpReplannedEnd.ValueChanged
        ' Unlike the expected and actual end handlers, this returns before recomputing during
        ' load, so the stored replanned duration is never replaced while loading. Outside load it
        ' uses the same eight-hours-per-day formula.
        If INITLOAD Then Exit Sub
        RED_C = True
        upduReplanned.Value = "h-" + CStr((Math.Abs(DateDiff(DateInterval.Day, dtpReplannedStart.Value, dtpReplannedEnd.Value)) + 1) * 8)
        butMakeentry.Enabled = True
    End Sub

    Private Sub upduReplanned_ContentModified() Handles upduReplanned.ContentModified
        If INITLOAD Then Exit Sub
        RDU_C = True : butMakeentry.Enabled = True
    End Sub

    Private Sub upduReplanned_Load(ByVal sender As Object, ByVal e As EventArgs) Handles upduReplanned.Load

    End Sub

    Private Sub cboProg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboProg.SelectedIndexChanged
        If INITLOAD Then Exit Sub
        PRG_C = True : butMakeentry.Enabled = True
    End Sub

    ''' <summary>
    ''' The Saturday and Sunday boxes raise WK1_C and WK2_C, which write WKEND1 and WKEND2.
    ''' </summary>
    Private Sub chkIncludeSat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIncludeSat.CheckedChanged
        If INITLOAD Then Exit Sub
        WK1_C = True : butMakeentry.Enabled = True
    End Sub

    Private Sub chkIncludeSun_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIncludeSun.CheckedChanged
        If INITLOAD Then Exit Sub
        WK2_C = True : butMakeentry.Enabled = True
    End Sub
End Class
