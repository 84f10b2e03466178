''' <summary>
''' Shows the logged-in user's meetings on a month calendar and lets the user add, edit or delete
''' them. RefreshMeetings is the single path for loading data. It clears the shown month and fills
''' each day's list from a query on the shared CMD and RDR objects. Load, month changes, a confirmed
''' delete and any editor dialog closed with OK all call it again. A right-click stores the chosen
''' meeting's ID in MTID for the Edit and Delete menu items.
''' </summary>
Friend Class MeetingList

    ''' <summary>
    ''' Holds the ID of the meeting right-clicked last, read by ctxEdit_Click and ctxDelete_Click.
    ''' </summary>
    Private MTID As Integer

    Private Sub butAdd_Click(sender As System.Object, e As System.EventArgs) Handles butAdd.Click
        ' Passing 0 without setting forModify opens the editor for a new meeting, as
        ' ctxNewMeeting_Click also does.
        Dim _frm As New MeetingEdit(0)

        If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshMeetings()
        End If
    End Sub

    Private Sub RefreshMeetings()
        Try
            CalendarVL1.ClearCurrentMonthContents()
            S(StatusMessage.Loading_meetings_for_the_month)

            ' Matches meetings the user chairs or appears in, where PARTICIPANTS is a
            ' comma-separated list: between commas, after the last comma, before the first one, or
            ' as the whole value. The date
            ' range runs from day 1 to DaysInMonth of the shown month, so a 30-day month ends at
            ' day 30.
            Dim SQL As String = "SELECT DATETIME,SUMMARY,STATUS,MEETINGID FROM FACTUALDATA.MEETINGS WHERE " & _
                                "((CHAIREDBY='{1}' OR  PARTICIPANTS LIKE'%,{1},%' OR PARTICIPANTS LIKE'%,{1}' OR PARTICIPANTS LIKE'{1},%' OR PARTICIPANTS='{1}')) " & _
                                "  AND DATE(DATETIME) BETWEEN '" & CalendarVL1.Year & "-" & CalendarVL1.Month & "-01' AND '" & CalendarVL1.Year & _
                                "-" & CalendarVL1.Month & "-" & System.DateTime.DaysInMonth(CalendarVL1.Year, CalendarVL1.Month) & _
                                "' ORDER BY DATETIME"

            ' Only {1} appears in the SQL, so Selected_project is ignored; doubling single quotes
            ' keeps a name with an apostrophe inside its literal.
            CMD.CommandText = String.Format(SQL, Selected_project, Replace(WHOLOGGEDIN, "'", "''"))
            RDR = CMD.ExecuteReader

            While RDR.Read
                Dim lsvItem As New ListViewItem
                ' Statuses other than these three keep the default background.
                Select Case RDR.Item(2)
                    Case "CANCELLED"
                        lsvItem.BackColor = Color.LightGray
                    Case "SCHEDULED"
                        lsvItem.BackColor = Color.Red
                    Case "COMPLETE"
                        lsvItem.BackColor = Color.Cyan
                End Select
                ' A meeting at 14:05 with summary Review shows as "02:05 PM Review".
                lsvItem.Text = Format(CDate(RDR(0)), "hh:mm tt") & " " & RDR(1)
                ' The meeting ID stored here is what the double-click and right-click handlers
                ' read back.
                lsvItem.Tag = RDR(3)

                ' The day of the month picks the day's list; the query limits rows to the shown
                ' month, so the day always exists there.
                CalendarVL1.DayListItems(CDate(RDR(0)).Day).Add(lsvItem)
            End While

            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butExit_Click(sender As System.Object, e As System.EventArgs) Handles butExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MeetingList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        S(StatusMessage.Loading_meetings_for_the_month)
        ' Sets the shown year and month, which the query reads, before the first refresh.
        CalendarVL1.Value = DateTime.Now
        CalendarVL1.DayPOP = My.Settings.CalPop
        RefreshMeetings()
    End Sub

    Private Sub CalendarVL1_DateDoubleClicked(ByVal clkDate As Date, ByVal lsvitem As ListViewItem, ByVal e As MouseEventArgs) Handles CalendarVL1.DateDoubleClicked
        ' A double-click on an empty part of a day passes no item, so there is no meeting to open.
        If lsvitem Is Nothing Then
            Exit Sub
        End If
        Dim X As New MeetingEdit(CLng(lsvitem.Tag))
        X.forModify = True
        If X.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshMeetings()
        End If
    End Sub

    Private Sub CalendarVL1_MonthChanged(ByVal curDate As Date) Handles CalendarVL1.MonthChanged
        RefreshMeetings()
    End Sub

    Private Sub CalendarVL1_DayMouseDown(ByVal clkDate As Date, ByVal lsvItem As System.Windows.Forms.ListView, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CalendarVL1.DayMouseDown

        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        ' With no selection, Edit and Delete are disabled, so an older MTID from an earlier click
        ' cannot be acted on.
        If lsvItem.SelectedItems.Count = 0 Then
            ctxEdit.Enabled = False
            ctxDelete.Enabled = False
        Else
            MTID = CInt(lsvItem.SelectedItems(0).Tag)
            ctxEdit.Enabled = True
            ctxDelete.Enabled = True
        End If
        ctxMain.Show(MousePosition, ToolStripDropDownDirection.BelowRight)
    End Sub

    Private Sub ctxEdit_Click(sender As Object, e As System.EventArgs) Handles ctxEdit.Click
        Dim _frm As New MeetingEdit(MTID)
        _frm.forModify = True
        If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshMeetings()
        End If
    End Sub

    Private Sub ctxNewMeeting_Click(sender As Object, e As System.EventArgs) Handles ctxNewMeeting.Click
        Dim _frm As New MeetingEdit(0)
        If _frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            RefreshMeetings()
        End If
    End Sub

    Private Sub ctxDelete_Click(sender As Object, e As System.EventArgs) Handles ctxDelete.Click
        Try
            ' A declined confirmation leaves the meeting and the calendar unchanged.
            If ConfirmDelete(ItemType.Project_Meeting) = False Then Exit Sub

            Dim SQL As String = "DELETE FROM FACTUALDATA.MEETINGS WHERE MEETINGID={0}"
            CMD.CommandText = String.Format(SQL, MTID)
            CMD.ExecuteNonQuery()
            RefreshMeetings()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
End Class
