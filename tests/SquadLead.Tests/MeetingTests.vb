Imports Xunit

''' <summary>Meetings: scheduling, the calendar, edits and deletes, today's meetings on the clock (job 22).</summary>
Public Class MeetingTests

    ''' <summary>Clicks a time button and picks the time in TimeSlider.</summary>
    Private Shared Sub PickTime(ByVal button As Button, ByVal time As String)
        ' The handler is registered before the click because the click opens the modal TimeSlider;
        ' the handler sets the time and closes the dialog with OK.
        OnDialog(Sub(f)
                     CType(f, TimeSlider).Time = time
                     f.DialogResult = DialogResult.OK
                 End Sub)
        button.PerformClick()
    End Sub

    Private Shared Function TodaysMeetings() As Integer
        ' Counts the meetings held in the clock panel lister's non-public MeetingCollection field,
        ' read by reflection.
        Return CType(Field(newMain.DocumentList1.Lister1, "MeetingCollection"), ICollection).Count
    End Function

    Private Shared Function CalendarOf(ByVal day As Date) As MeetingList
        ' Double-clicking the clock's lister opens a MeetingList; the newest one is taken because
        ' earlier windows may still be open.
        UI.DoubleClick(newMain.DocumentList1.Lister1)
        Dim list As MeetingList = newMain.MdiChildren.OfType(Of MeetingList).Last
        ' Setting Value moves the calendar to the month of that day.
        list.CalendarVL1.Value = day
        Return list
    End Function

    <Fact>
    Public Sub MeetingIsRefusedThenScheduledAndShownToItsParticipants()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   ' The count taken before scheduling keeps meetings seeded by Db.Prepare out of
                   ' the comparison.
                   Dim before As Integer = TodaysMeetings()
                   newMain.ScheduleAMeetingToolStripMenuItem.PerformClick()
                   Dim m As MeetingEdit = newMain.MdiChildren.OfType(Of MeetingEdit).Last
                   Assert.Equal("alice", m.txtChairedby.Text)
                   ' With both times left at their defaults, start equals end, and OK is refused
                   ' with a message box.
                   Reply(DialogResult.OK)
                   m.OK_Button.PerformClick()
                   Assert.Equal("Looks like you have start and end times same", Messages.Last)
                   PickTime(m.tmeTime, "10:00 AM")
                   ' An end of 9:30 before a start of 10:00 gives the second refusal.
                   PickTime(m.tmrEnds, "09:30 AM")
                   Reply(DialogResult.OK)
                   m.OK_Button.PerformClick()
                   Assert.Equal("End time cannot be before start", Messages.Last)
                   PickTime(m.tmrEnds, "11:30 AM")
                   ' 10:00 AM to 11:30 AM is 90 minutes, shown as 1 hour and 30 minutes in this
                   ' text form.
                   Assert.Equal("1 hours,30 minutes", m.txtDuration.Text)
                   m.txtSummary.Text = "Sprint review"
                   m.txtLocation.Text = "Room 2"
                   m.lstAvailableUsers.SelectedItem = "bob"
                   m.butAdd.PerformClick()
                   m.OK_Button.PerformClick()
                   Dim today As String = Format(Date.Today, "yyyy-MM-dd")
                   Assert.Equal(today & " 10:00:00|" & today & " 11:30:00|alice|bob|Room 2",
                                Db.Scalar("SELECT TO_CHAR(DATETIME,'YYYY-MM-DD HH24:MI:SS')||'|'||TO_CHAR(ENDTIME,'YYYY-MM-DD HH24:MI:SS')||'|'||CHAIREDBY||'|'||PARTICIPANTS||'|'||LOCATION FROM FACTUALDATA.MEETINGS WHERE SUMMARY='Sprint review'"))
                   Assert.Equal(before + 1, TodaysMeetings())
                   ' The participant sees it on the clock and in the calendar, opened from the clock;
                   ' a meeting of "bobby" is not bob's.
                   Db.Scalar("INSERT INTO FACTUALDATA.MEETINGS (PROJECT,DATETIME,ENDTIME,SUMMARY,CHAIREDBY,PARTICIPANTS,STATUS) VALUES ('Apollo',CURRENT_DATE + TIME '13:00',CURRENT_DATE + TIME '14:00','Of bobby','carol','dave,bobby','SCHEDULED')")
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Assert.Equal(before + 1, TodaysMeetings())
                   Dim list As MeetingList = CalendarOf(Date.Today)
                   ' DayListItems takes a day of the month; each item's text is the start time
                   ' followed by the summary.
                   Dim items = list.CalendarVL1.DayListItems(Date.Today.Day).Cast(Of ListViewItem)
                   Assert.Contains("10:00 AM Sprint review", items.Select(Function(i) i.Text))
                   Assert.DoesNotContain("01:00 PM Of bobby", items.Select(Function(i) i.Text))
                   ' The seeded row is removed so that later tests do not see it.
                   Db.Scalar("DELETE FROM FACTUALDATA.MEETINGS WHERE SUMMARY='Of bobby'")
                   list.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MeetingModifiedThenDeletedFromTheCalendar()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   ' A day one month ahead lies outside the calendar's current month.
                   Dim day As Date = Date.Today.AddMonths(1)
                   newMain.ScheduleAMeetingToolStripMenuItem.PerformClick()
                   Dim m As MeetingEdit = newMain.MdiChildren.OfType(Of MeetingEdit).Last
                   ' Start and end each have their own date picker, so both are set.
                   m.dtpDate.Value = day
                   m.dtpEnds.Value = day
                   PickTime(m.tmeTime, "02:00 PM")
                   PickTime(m.tmrEnds, "03:00 PM")
                   m.txtSummary.Text = "Planning"
                   m.lstAvailableUsers.SelectedItem = "carol"
                   m.butAdd.PerformClick()
                   m.OK_Button.PerformClick()
                   Dim id As Integer = CInt(Db.Scalar("SELECT MEETINGID FROM FACTUALDATA.MEETINGS WHERE SUMMARY='Planning'"))
                   ' The calendar's month query: next month's meeting is not in this month.
                   Dim list As MeetingList = CalendarOf(Date.Today)
                   ' Gathers the Tag, which is the meeting id, of every item on every day of the
                   ' current month.
                   Assert.DoesNotContain(id, Enumerable.Range(1, Date.DaysInMonth(Date.Today.Year, Date.Today.Month)).SelectMany(Function(d) list.CalendarVL1.DayListItems(d).Cast(Of ListViewItem)).Select(Function(i) CInt(i.Tag)))
                   list.CalendarVL1.Value = day
                   ' Single requires exactly one meeting on that day.
                   Assert.Equal(id, CInt(list.CalendarVL1.DayListItems(day.Day).Cast(Of ListViewItem).Single.Tag))
                   list.Close()
                   ' The participant changes only its location: only the chair may change
                   ' participants, only changed fields are written, and no time is picked again.
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   ' carol is a participant and not the chair, so the button that adds
                   ' participants is disabled.
                   Dim edit As New MeetingEdit(id) With {.forModify = True}
                   Assert.False(edit.butAdd.Enabled)
                   ' The summary is changed directly in the table before the form is shown and
                   ' saved; the assertion below expects it to be kept along with the new location.
                   Db.Scalar("UPDATE FACTUALDATA.MEETINGS SET SUMMARY='Planning (moved)' WHERE MEETINGID=@p0", id)
                   edit.Show()
                   edit.txtLocation.Text = "Room 5"
                   edit.OK_Button.PerformClick()
                   ' LASTUPTID records carol as the last updater, and the participant list is
                   ' unchanged.
                   Assert.Equal("Planning (moved)|Room 5|carol|carol", Db.Scalar("SELECT SUMMARY||'|'||LOCATION||'|'||LASTUPTID||'|'||PARTICIPANTS FROM FACTUALDATA.MEETINGS WHERE MEETINGID=@p0", id))
                   ' Deleted from the calendar's menu after confirmation.
                   list = CalendarOf(day)
                   ' The day's ListView is reached through the ListView property of its first
                   ' item.
                   Dim lv As ListView = list.CalendarVL1.DayListItems(day.Day)(0).ListView
                   lv.Items(0).Selected = True
                   ' OnMouseDown is protected, so it is invoked by reflection with a right-button
                   ' event at (5,5), as a right click on the selected item would raise it.
                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lv, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                   Reply(DialogResult.Yes)
                   list.ctxDelete.PerformClick()
                   ' COUNT(*) comes back as a Long, hence 0L.
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.MEETINGS WHERE MEETINGID=@p0", id))
               End Sub)
    End Sub

    <Fact>
    Public Sub CalendarDayPopsUpUnderThePointerAndShrinksWhenItLeaves()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   ' The CalPop setting turns on the growing of calendar day cells under the
                   ' pointer.
                   Global.SquadLead.My.MySettings.Default.CalPop = True
                   Dim list As MeetingList = CalendarOf(Date.Today)
                   ' dayBCol is the calendar's non-public list of day cells, read by reflection;
                   ' index 10 picks one of them.
                   Dim day As Control = CType(CType(Field(list.CalendarVL1, "dayBCol"), IList)(10), Control)
                   Dim items As Control = CType(Field(day, "lstItems"), Control)
                   Dim small As Size = day.Size
                   ' Mono raises leave and enter events while the cell grows under the still pointer.
                   Cursor.Position = items.PointToScreen(New Point(items.Width \ 2, items.Height \ 2))
                   WaitFor(Function() day.Width > small.Width)
                   ' Moving the pointer to the screen's corner takes it off the cell, which must
                   ' return to exactly its first size.
                   Cursor.Position = New Point(0, 0)
                   WaitFor(Function() day.Size = small)
                   list.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CalendarStartsOnTodayAndKnowsTheTypeOfEachDay()
        UI.Run(Sub()
                   ' The control is built directly, without a database or login.
                   Dim c As New ValviTec.Controls.CalendarBRIVONOR
                   Assert.Equal(Date.Today, c.Value)
                   ' August 2026 starts on a Saturday, so its 28th sits in the fifth row.
                   c.Value = New Date(2026, 8, 1)
                   ' DayType is a non-public indexed property, read by reflection with the index
                   ' 28.
                   Dim dayType As Reflection.PropertyInfo = c.GetType.GetProperty("DayType", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   Assert.Equal(ValviTec.Controls.Enumerators.TypeofDay.CurrentMonth, dayType.GetValue(c, {28}))
                   ' Neither building the control nor setting its value raised a message box.
                   Assert.Empty(Messages)
               End Sub)
    End Sub

End Class
