''' <summary>
''' Dialog that adds a meeting to the selected project, or shows, edits and deletes an existing row
''' in FACTUALDATA.MEETINGS. The constructor either loads the stored row (nonzero id) or fills
''' defaults, then fills the two participant lists through LoadUsers, all while INITLOAD is True so
''' the change handlers stay quiet. After that, each handler sets one field flag and enables OK. The
''' OK handler then writes either an UPDATE naming only the flagged columns (forModify True) or an
''' INSERT with every column. Every query here runs through the same CMD and RDR objects, so a
''' reader is closed before the next query and parameters are cleared before new ones are added.
''' </summary>
Friend Class MeetingEdit
    ''' <summary>
    ''' Chooses UPDATE when True and INSERT when False in the OK handler; nothing in this class sets
    ''' it.
    ''' </summary>
    Friend forModify As Boolean
    ''' <summary>
    ''' Key of the loaded meeting, put into the UPDATE and DELETE WHERE clauses; it stays zero for a
    ''' new meeting.
    ''' </summary>
    Private CurrentMTID As Long
    ''' <summary>
    ''' Set to True while the constructor fills the controls, so the events that filling raises set
    ''' no flag and leave OK disabled.
    ''' </summary>
    Private INITLOAD As Boolean = True
    REM -- UPDATION FLAGS FOR FIELDS
    Private ASS_C, SUMM_C, DET_C, DT_C, TM_C, LOC_C, STAT_C, ACT_C As Boolean

    ''' <summary>
    ''' Checks the duration text, builds the SQL and parameters, runs the statement, refreshes
    ''' today's meetings in the main window and closes with OK; any failure goes to DE and leaves
    ''' the dialog open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            Dim SQL As String = ""
            Dim DT As String
            ' LoadMeetingID and the date and time handlers fill txtDuration, so it is empty only
            ' for a new meeting whose times were never picked.
            If String.IsNullOrEmpty(txtDuration.Text) = True Then
                MsgBox("Looks like you have start and end times same", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The duration text starts with a minus only when the end precedes the start: start
            ' 10:00, end 09:30 gives elapsed -30, Int(-0.5) = -1 and -30 Mod 60 = -30, so the text
            ' is "-1 hours,-30 minutes".
            If txtDuration.Text.Substring(0, 1) = "-" Then
                MsgBox("End time cannot be before start", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' CMD is reused, so parameters from an earlier query such as PROJECTID from LoadUsers
            ' must not reach this statement.
            CMD.Parameters.Clear()
            If forModify = True Then
                S(StatusMessage.Modifying_meeting)
                SQL = "UPDATE FACTUALDATA.MEETINGS SET "
                ' Start and end are always written as a pair, because either picker or either time
                ' button may have changed.
                If DT_C = True Or TM_C = True Then
                    ' Rebuilds the picker value from its date part plus the time-button text, so
                    ' the stored timestamp takes its clock time from the button; this assignment
                    ' also raises dtpDate_ValueChanged.
                    dtpDate.Value = dtpDate.Value.Date & " " & tmeTime.Text
                    DT = Format(dtpDate.Value, "yyyy-MM-dd HH:mm:ss")
                    CMD.Parameters.AddWithValue("DATETIME", DT)
                    SQL = SQL & "DATETIME=:DATETIME,"
                    dtpEnds.Value = dtpEnds.Value.Date & " " & tmrEnds.Text
                    DT = Format(dtpEnds.Value, "yyyy-MM-dd HH:mm:ss")
                    CMD.Parameters.AddWithValue("ENDTIME", DT)
                    SQL = SQL & "ENDTIME=:ENDTIME,"
                End If

                If SUMM_C = True Then CMD.Parameters.AddWithValue("SUMMARY", txtSummary.Text.Trim) : SQL = SQL & "SUMMARY=:SUMMARY,"
                If DET_C = True Then
                    ' Rich text is compressed into a bytea column; LoadMeetingID reverses this
                    ' with DecompressBytes.
                    CMD.Parameters.Add("DETAILS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    CMD.Parameters("DETAILS").Value = CompressBytes(txtDetails.Rtf)
                    SQL = SQL & "DETAILS=:DETAILS,"
                End If
                If LOC_C = True Then
                    CMD.Parameters.AddWithValue("LOCATION", txtLocation.Text.Trim)
                    SQL = SQL & "LOCATION=:LOCATION,"
                End If
                If STAT_C = True Then
                    CMD.Parameters.AddWithValue("STATUS", cboStatus.Text.Trim)
                    SQL = SQL & "STATUS=:STATUS,"
                End If
                If ACT_C = True Then
                    CMD.Parameters.Add("ACTIONS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    CMD.Parameters("ACTIONS").Value = CompressBytes(txtActions.Rtf)
                    SQL = SQL & "ACTIONS=:ACTIONS,"
                End If

                If ASS_C = True Then
                    Dim Users As String = ""
                    For i As Integer = 0 To lstAssignedUsers.Items.Count - 1
                        Users = Users + lstAssignedUsers.Items.Item(i) + ","
                    Next
                    ' Drops the trailing comma: "ann,bob," becomes "ann,bob", and an empty list
                    ' stays "" and is saved as such.
                    If Users.Length > 0 Then Users = Users.Substring(0, Users.Length - 1)
                    CMD.Parameters.AddWithValue("PARTICIPANTS", Users)
                    SQL = SQL & "PARTICIPANTS=:PARTICIPANTS,"
                End If
                ' The last-update columns are always added, so even with no flag set the UPDATE is
                ' valid and still stamps the user and time.
                CMD.Parameters.AddWithValue("LASTUPTID", WHOLOGGEDIN)
                SQL = SQL & "LASTUPTID=:LASTUPTID,"
                CMD.Parameters.AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                ' This final clause has no comma and ends the SET list, which is why every
                ' optional clause above ends with one.
                SQL = SQL & "LASTUPTTIME=:LASTUPTTIME WHERE MEETINGID=" & CurrentMTID
            Else


                ' An insert writes every column regardless of the change flags.
                SQL = "INSERT INTO FACTUALDATA.MEETINGS (PROJECT,DATETIME,ENDTIME,SUMMARY,DETAILS,ACTIONS,LOCATION,CHAIREDBY,PARTICIPANTS,STATUS,LASTUPTID,LASTUPTTIME) VALUES(:PROJECT,:DATETIME,:ENDTIME,:SUMMARY,:DETAILS,:ACTIONS,:LOCATION,:CHAIREDBY,:PARTICIPANTS,:STATUS,:LASTUPTID,:LASTUPTTIME)"
                S(StatusMessage.Adding_meeting)
                With CMD.Parameters
                    dtpDate.Value = dtpDate.Value.Date & " " & tmeTime.Text
                    DT = Format(dtpDate.Value, "yyyy-MM-dd HH:mm:ss")
                    .AddWithValue("DATETIME", DT)
                    dtpEnds.Value = dtpEnds.Value.Date & " " & tmrEnds.Text
                    DT = Format(dtpEnds.Value, "yyyy-MM-dd HH:mm:ss")
                    .AddWithValue("ENDTIME", DT)
                    .AddWithValue("SUMMARY", txtSummary.Text.Trim)
                    .Add("DETAILS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    .Add("ACTIONS", NpgsqlTypes.NpgsqlDbType.Bytea)
                    CMD.Parameters("DETAILS").Value = CompressBytes(txtDetails.Rtf)
                    CMD.Parameters("ACTIONS").Value = CompressBytes(txtActions.Rtf)
                    .AddWithValue("LOCATION", txtLocation.Text.Trim)
                    .AddWithValue("LASTUPTID", WHOLOGGEDIN)
                    .AddWithValue("LASTUPTTIME", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
                    .AddWithValue("PROJECT", Selected_project)
                    ' The chair is the logged-in user, not the text shown in txtChairedby.
                    .AddWithValue("CHAIREDBY", WHOLOGGEDIN)
                    .AddWithValue("STATUS", cboStatus.Text.Trim)
                    Dim Users As String = ""
                    For i As Integer = 0 To lstAssignedUsers.Items.Count - 1
                        Users = Users + lstAssignedUsers.Items.Item(i) + ","
                    Next
                    If Users.Length > 0 Then Users = Users.Substring(0, Users.Length - 1)
                    CMD.Parameters.AddWithValue("PARTICIPANTS", Users)
                End With
            End If
            CMD.CommandText = SQL
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            ' The main window's meeting list is reloaded before the dialog closes, so it shows the
            ' saved row.
            newMain.DocumentList1.LoadTodaysMeetings()
            S(StatusMessage.Ready_sir)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' A nonzero mtID opens that meeting for viewing and editing, and zero prepares a blank new
    ''' meeting.
    ''' </summary>
    Sub New(ByVal mtID As Long)


        ' This call is required by the designer.
        InitializeComponent()
        INITLOAD = True

        ' Add any initialization after the InitializeComponent() call.
        If mtID <> 0 Then
            ' OK stays disabled until a change handler enables it after loading.
            OK_Button.Enabled = False
            CurrentMTID = mtID
            LoadMeetingID(mtID)
            butDelete.Visible = True
        Else
            ' Both time buttons start at 09:00 AM, so a new meeting begins with zero duration and
            ' txtDuration stays empty until a time or date is changed.
            tmeTime.Text = "09:00 AM" 'Default first spinner value
            dtpDate.Value = dtpDate.Value.Date & " " & tmeTime.Text 'Replace the time of the date picker with the one from the time button
            tmrEnds.Text = "09:00 AM" 'Default first spinner value
            dtpEnds.Value = dtpEnds.Value.Date & " " & tmrEnds.Text 'Replace the time of the date picker with the one from the time button for closing time

            txtChairedby.Text = WHOLOGGEDIN
            cboStatus.SelectedIndex = 0
            LoadUsers()
        End If
        ' Only from here on do control changes count as user edits.
        INITLOAD = False
    End Sub

    ''' <summary>
    ''' Reads one meeting row into the controls by its id, then fills the participant lists from its
    ''' PARTICIPANTS text; if no row matches, the controls keep their defaults and only the
    ''' project's users are listed.
    ''' </summary>
    Private Sub LoadMeetingID(ByVal mtid As Long)
        Try
            S(StatusMessage.Getting_meeting_details)
            Dim SQL As String = "SELECT DATETIME,ENDTIME,CHAIREDBY,PARTICIPANTS,SUMMARY,LOCATION,DETAILS,STATUS,ACTIONS FROM FACTUALDATA.MEETINGS WHERE MEETINGID={0}"
            CMD.CommandText = String.Format(SQL, mtid)
            RDR = CMD.ExecuteReader
            Dim userList As String = ""
            If RDR.Read Then
                dtpDate.Value = RDR(0)
                dtpEnds.Value = RDR(1)
                ' The "hh:mm tt" format matches the "09:00 AM" style that the time buttons and
                ' TimeSlider use.
                tmeTime.Text = Format(dtpDate.Value, "hh:mm tt")
                tmrEnds.Text = Format(dtpEnds.Value, "hh:mm tt")
                ' The duration in the time handlers' text, which they skip while INITLOAD is True.
                Dim elapsed As Integer = DateDiff(DateInterval.Minute, dtpDate.Value, dtpEnds.Value)
                ' For example, 150 minutes gives "2 hours,30 minutes" and 120 gives "2 hours".
                txtDuration.Text = Int(elapsed / 60) & " hours" & If(elapsed Mod 60 = 0, "", "," & (elapsed Mod 60) & " minutes")
                txtChairedby.Text = RDR(2).ToString.Trim
                txtSummary.Text = RDR(4).ToString.Trim
                txtLocation.Text = RDR(5).ToString.Trim
                txtDetails.Rtf = DecompressBytes(RDR(6))
                cboStatus.Text = RDR(7).ToString.Trim
                userList = RDR(3).ToString.Trim
                txtActions.Rtf = DecompressBytes(RDR(8))

                'Only the chair may change the participants
                If txtChairedby.Text <> WHOLOGGEDIN Then
                    butAdd.Enabled = False
                    butRemove.Enabled = False
                End If
            End If
            ' The reader is closed before LoadUsers, which runs a new query on the same CMD and
            ' reuses RDR; that is why the participants text was held in userList.
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
            LoadUsers(userList)

        Catch ex As Exception
            DE(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Lists the selected project's users as available. It then moves each name in the
    ''' comma-separated SCH into the assigned list and removes it from the available list when it is
    ''' present there.
    ''' </summary>
    Friend Sub LoadUsers(Optional ByVal SCH As String = "")
        Try
            S(StatusMessage.Getting_user_list)
            Dim SQL As String = "SELECT USERID FROM FACTUALDATA.PROJRES WHERE PROJECTID=:PROJECTID  ORDER BY USERID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("PROJECTID", Selected_project)
            CMD.CommandText = SQL
            CMD.Connection = CON
            RDR = CMD.ExecuteReader

            While RDR.Read
                lstAvailableUsers.Items.Add(RDR(0))
            End While

            ' A participant who is not a project user is still listed as assigned; with "ann,bob",
            ' both names go to the assigned list.
            If SCH <> "" Then
                Dim participants() As String = SCH.Split(","c)
                For n As Integer = 0 To participants.GetUpperBound(0)
                    lstAssignedUsers.Items.Add(participants(n))
                    If lstAvailableUsers.Items.Contains(participants(n)) = True Then lstAvailableUsers.Items.Remove(participants(n))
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
    ''' Moves the selected available users to the assigned list and flags the participants as
    ''' changed.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Try
            If lstAvailableUsers.SelectedItems Is Nothing Then Exit Sub

            ' Each pass takes the first selected item; removing it shifts the next selected item
            ' to index 0, so three selected names take three passes.
            For n As Integer = 0 To lstAvailableUsers.SelectedItems.Count - 1
                lstAssignedUsers.Items.Add(lstAvailableUsers.SelectedItems.Item(0))
                lstAvailableUsers.Items.RemoveAt(lstAvailableUsers.SelectedIndices(0))
            Next
            If INITLOAD = False Then ASS_C = True : OK_Button.Enabled = True
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A date change flags both timestamps for saving and recomputes the duration text shown.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        If INITLOAD = False Then
            DT_C = True
            OK_Button.Enabled = True
            Dim elapsed As Integer = DateDiff(DateInterval.Minute, dtpDate.Value, dtpEnds.Value)
            ' Int floors the hour count: 135 minutes gives 2.25, then 2, and 120 is not 135, so
            ' the text is "2 hours,15 minutes".
            If Int(elapsed / 60) * 60 = elapsed Then
                txtDuration.Text = Int((elapsed) / 60) & " hours"
            Else
                txtDuration.Text = Int((elapsed) / 60) & " hours" & "," & (elapsed Mod 60) & " minutes"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both time buttons, whose text changes share the TM_C flag.
    ''' </summary>
    Private Sub tmeTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmeTime.TextChanged, tmrEnds.TextChanged
        If INITLOAD = False Then TM_C = True : OK_Button.Enabled = True
    End Sub
    Private Sub txtSummary_TextAlignChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSummary.TextAlignChanged

    End Sub
    Private Sub txtSummary_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSummary.TextChanged
        If INITLOAD = False Then SUMM_C = True : OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirror of butAdd_Click: moves selected assigned users back to the available list, one
    ''' first-selected item per pass.
    ''' </summary>
    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        Try
            If lstAssignedUsers.SelectedItems.Count = 0 Then Exit Sub

            For n As Integer = 0 To lstAssignedUsers.SelectedItems.Count - 1
                lstAvailableUsers.Items.Add(lstAssignedUsers.SelectedItems.Item(0))
                lstAssignedUsers.Items.RemoveAt(lstAssignedUsers.SelectedIndices(0))
            Next
            If INITLOAD = False Then ASS_C = True : OK_Button.Enabled = True
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub txtDetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetails.TextChanged
        If INITLOAD = False Then DET_C = True : OK_Button.Enabled = True
    End Sub

    Private Sub txtLocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocation.TextChanged
        If INITLOAD = False Then LOC_C = True : OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a TimeSlider on the current start time, or 09:00 AM if it is blank. Choosing OK copies
    ''' its Time to the button and into dtpDate, then recomputes the duration.
    ''' </summary>
    Private Sub tmeTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmeTime.Click
        Dim ts As TimeSlider
        If tmeTime.Text <> "" Then
            ts = New TimeSlider(tmeTime.Text)
        Else
            ts = New TimeSlider("09:00 AM")
        End If

        If ts.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tmeTime.Text = ts.Time
            ' Setting both values raises the text and value handlers, which set TM_C and DT_C once
            ' loading is over.
            dtpDate.Value = dtpDate.Value.Date & " " & tmeTime.Text

            Dim elapsed As Integer = DateDiff(DateInterval.Minute, dtpDate.Value, dtpEnds.Value)
            If Int(elapsed / 60) * 60 = elapsed Then
                txtDuration.Text = Int((elapsed) / 60) & " hours"
            Else
                txtDuration.Text = Int((elapsed) / 60) & " hours" & "," & (elapsed Mod 60) & " minutes"
            End If
        End If
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        If INITLOAD = False Then STAT_C = True : OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs when the form is shown, after the constructor has already filled both rich-text boxes.
    ''' </summary>
    Private Sub MeetingEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtActions.ExpNeeded = True
        txtDetails.ExpNeeded = True
    End Sub

    ''' <summary>
    ''' Deletes the loaded meeting after confirmation; the button is shown only for a meeting opened
    ''' with a nonzero id.
    ''' </summary>
    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        Try
            If ConfirmDelete(ItemType.Project_Meeting) = False Then Exit Sub

            Dim SQL As String = "DELETE FROM FACTUALDATA.MEETINGS WHERE MEETINGID={0}"
            CMD.CommandText = String.Format(SQL, CurrentMTID)
            CMD.ExecuteNonQuery()
            ' Returns OK, the same result a save gives.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            DE(ex)

        End Try
    End Sub

    Private Sub txtActions_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActions.TextChanged
        If INITLOAD = False Then ACT_C = True : OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as tmeTime_Click for the end time, writing into tmrEnds and dtpEnds.
    ''' </summary>
    Private Sub tmrEnds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrEnds.Click
        Dim ts As TimeSlider
        If tmrEnds.Text <> "" Then
            ts = New TimeSlider(tmrEnds.Text)
        Else
            ts = New TimeSlider("09:00 AM")
        End If

        If ts.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tmrEnds.Text = ts.Time
            dtpEnds.Value = dtpEnds.Value.Date & " " & tmrEnds.Text

            Dim elapsed As Integer = DateDiff(DateInterval.Minute, dtpDate.Value, dtpEnds.Value)
            If Int(elapsed / 60) * 60 = elapsed Then
                txtDuration.Text = Int((elapsed) / 60) & " hours"
            Else
                txtDuration.Text = Int((elapsed) / 60) & " hours" & "," & (elapsed Mod 60) & " minutes"
            End If
        End If
    End Sub

    ''' <summary>
    ''' An end-date change sets the shared DT_C flag, since start and end are saved together, and
    ''' recomputes the duration.
    ''' </summary>
    Private Sub dtpEnds_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnds.ValueChanged
        If INITLOAD = False Then
            DT_C = True
            OK_Button.Enabled = True
            Dim elapsed As Integer = DateDiff(DateInterval.Minute, dtpDate.Value, dtpEnds.Value)
            If Int(elapsed / 60) * 60 = elapsed Then
                txtDuration.Text = Int((elapsed) / 60) & " hours"
            Else
                txtDuration.Text = Int((elapsed) / 60) & " hours" & "," & (elapsed Mod 60) & " minutes"
            End If
        End If
    End Sub
End Class
