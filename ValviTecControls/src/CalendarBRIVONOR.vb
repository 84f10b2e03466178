' Shows one month as a fixed grid of 42 day boxes, six rows of seven columns, under a row of SUN
' to SAT labels, and each box holds a ListView for entries below its day number. MonthYear1 holds
' the shown month as month-year text. Whenever it changes, MonthYear1_ValueChanged renumbers every
' box, tags it as previous, current or next month, clears all entries and reapplies weekend
' marking. Day number d of the shown month always lives at grid index StartDay + d - 1, and
' CurrentSelected holds the selected index. Value, the arrow-key handler and day clicks change
' MonthYear1.Date before selecting a box, because the index depends on the rebuilt StartDay.
Imports System.Math
Public Class CalendarBRIVONOR
    ''' <summary>
    ''' The 42 boxes are kept in row-major order, with index 0 at the top left in the Sunday column;
    ''' wkdCol keeps the 7 weekday labels in the same column order.
    ''' </summary>
    Dim dayBCol As New List(Of Daybox)
    Dim wkdCol As New List(Of Label)

    ''' <summary>
    ''' Calendar_Resize subtracts Gap once per column and once per row before rounding to whole
    ''' pixels, so neighbouring boxes overlap slightly.
    ''' </summary>
    Dim Gap As Single = 0.5
    ''' <summary>
    ''' The constructor reassigns dayB and lstItems for every box, so they end up pointing at the
    ''' last box built; every box's events are wired with AddHandler instead.
    ''' </summary>
    Dim WithEvents dayB As Daybox
    ''' <summary>
    ''' Stays True until the constructor has filled dayBCol, so MonthYear1_ValueChanged does nothing
    ''' if a month or year change arrives while the list is still empty.
    ''' </summary>
    Dim INITLOAD As Boolean = True
    ''' <summary>
    ''' Ranges from 1 (month starts Monday) to 7 (month starts Sunday) and is never 0, so the first
    ''' row always holds at least one previous-month box.
    ''' </summary>
    Private StartDay As Integer

    Dim _markSundaysoff As Boolean
    Dim _markSaturdays As Boolean

    Public Event DateChanged()
    Public Event MonthChanged(ByVal curDate As Date)
    Dim WithEvents lstItems As ListView


    Public Event DateDoubleClicked(ByVal clkDate As Date, ByVal lsvItem As ListViewItem, ByVal e As MouseEventArgs)
    Public Event DayKeyDown(ByVal dBox As ListView, ByVal e As KeyEventArgs)


    ''' <summary>
    ''' The appearance getters here and below read box 0 or label 0 only, while each setter writes
    ''' all 42 boxes or all 7 labels, so the two agree as long as no single box is changed directly.
    ''' </summary>
    Public Property DayGridLines() As Boolean
        Get

            Return dayBCol(0).lstItems.GridLines

        End Get
        Set(ByVal value As Boolean)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).lstItems.GridLines = value
            Next
        End Set
    End Property

    Public Property DayPOP() As Boolean
        Get
            Return dayBCol(0).DayPOP
        End Get
        Set(ByVal value As Boolean)

            For cnt = 0 To 41 Step 1
                dayBCol(cnt).DayPOP = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Prefixing a day relies on MonthYear1.Date being month-year text that CDate accepts, which
    ''' the rest of the class writes with the "MMM-yyyy" format.
    ''' </summary>
    Public ReadOnly Property Month() As Integer
        Get
            Return CDate("1-" & MonthYear1.Date).Month
        End Get
    End Property

    Public ReadOnly Property Year() As Integer
        Get
            Return CDate("1-" & MonthYear1.Date).Year
        End Get
    End Property

    Public Property InnerScrollbars() As Boolean
        Get
            Return dayBCol(0).lstItems.Scrollable
        End Get
        Set(ByVal value As Boolean)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).lstItems.Scrollable = value
            Next
        End Set

    End Property

    Public Property DayNoFont() As Font

        Get
            Return dayBCol(0).lblDayno.Font

        End Get
        Set(ByVal value As Font)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).lblDayno.Font = value
            Next
        End Set
    End Property

    Public Property WeekDayFont() As Font

        Get
            Return wkdCol(0).Font

        End Get
        Set(ByVal value As Font)
            For cnt = 0 To 6 Step 1
                wkdCol(cnt).Font = value
            Next

        End Set
    End Property

    Public Property WeekDayForeColor() As Color

        Get

            Return wkdCol(0).ForeColor

        End Get
        Set(ByVal value As Color)
            For cnt = 0 To 6 Step 1
                wkdCol(cnt).ForeColor = value
            Next
        End Set
    End Property

    Public Property DayNoForeColor() As Color
        Get
            Return dayBCol(0).lblDayno.ForeColor

        End Get

        Set(ByVal value As Color)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).lblDayno.ForeColor = value
            Next
        End Set
    End Property

    Public Property InnerBorderStyle() As BorderStyle
        Get
            Return dayBCol(0).BorderStyle

        End Get
        Set(ByVal value As BorderStyle)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).BorderStyle = value
            Next
        End Set
    End Property

    Public Property HolidayColor() As Color
        Get
            Return dayBCol(0).HolidayColor

        End Get
        Set(ByVal value As Color)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).HolidayColor = value
            Next
        End Set
    End Property

    Public Property WeekdayColor() As Color
        Get
            Return wkdCol(0).BackColor

        End Get
        Set(ByVal value As Color)
            For cnt = 0 To 6 Step 1
                wkdCol(cnt).BackColor = value
            Next

        End Set
    End Property

    Public Property CurrentMonthColor() As Color
        Get
            Return dayBCol(0).CurrentMonthColor

        End Get
        Set(ByVal value As Color)
            For cnt = 0 To 41 Step 1

                dayBCol(cnt).CurrentMonthColor = value

            Next
        End Set
    End Property

    Public Property PrevNextMonthColor() As Color
        Get
            Return dayBCol(0).PrevNextMonthColor
        End Get
        Set(ByVal value As Color)
            For cnt = 0 To 41 Step 1
                dayBCol(cnt).PrevNextMonthColor = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Day number d maps to box StartDay + d - 1, so with StartDay 3, day 5 is box 7. A number
    ''' outside 1 to CurMdays shows a message box and returns Nothing instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property DayListItems(ByVal dayno As Integer) As ListView.ListViewItemCollection
        Get
            If dayno > CurMdays Then
                MsgBox("The number exceeds the number of days in a month", MsgBoxStyle.Information)
                Return Nothing
            ElseIf dayno < 1 Then

                MsgBox("The day number must be positive and within the range of the month dates", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.Information)
                Return Nothing
            End If
            Return dayBCol(dayno + StartDay - 1).lstItems.Items

        End Get

    End Property

    ''' <summary>
    ''' Both weekend setters reapply marking to the current grid at once, and every rebuild applies
    ''' it again.
    ''' </summary>
    Public Property MarkSundaysOff() As Boolean
        Get
            Return _markSundaysoff

        End Get
        Set(ByVal value As Boolean)
            _markSundaysoff = value
            SetWeekendsoff()
        End Set
    End Property

    Public Property MarkSaturdaysOff() As Boolean
        Get
            Return _markSaturdays

        End Get
        Set(ByVal value As Boolean)
            _markSaturdays = value
            SetWeekendsoff()
        End Set
    End Property

    ''' <summary>
    ''' The getter checks only the upper bound, and returning Nothing gives the enum's zero value.
    ''' The setter writes index StartDay + dayno - 1 with no check.
    ''' </summary>
    Friend Property DayType(ByVal dayno As Integer) As Enumerators.TypeofDay

        Get

            If dayno > CurMdays Then

                MsgBox("The number exceeds the number of days in a month", MsgBoxStyle.Information)
                Return Nothing
            End If
            Return dayBCol(dayno + StartDay - 1).DayType
        End Get
        Set(ByVal value As Enumerators.TypeofDay)
            dayBCol(dayno + StartDay - 1).DayType = value

        End Set
    End Property

    Private Sub Calendar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A failing statement is skipped and layout continues with the next one.
        On Error Resume Next
        Dim w As Integer, h As Single

        w = Me.Width

        h = Me.Height - Panel1.Height - Panel2.Height

        ' w is an Integer, so each column width is rounded to a whole pixel, while h stays a
        ' Single until Size converts it. A 700-pixel-wide control gives boxes 100 wide.
        w = w / 7
        h = h / 6
        ' cidx walks the boxes row by row, matching the Sunday-to-Saturday columns used by
        ' MonthYear1_ValueChanged.
        Dim cidx As Integer = 0
        For rctr = 1 To 6 Step 1
            For ectr = 1 To 7

                dayBCol(cidx).Size = New Size(w, h)
                dayBCol(cidx).MySize = dayBCol(cidx).Size
                ' Rows start below both panels. With w 100, the fifth column gets x = 400 - 4 ×
                ' 0.5 = 398.
                dayBCol(cidx).Location = New Point((ectr - 1) * w - (ectr - 1) * Gap, (rctr - 1) * h + Panel1.Height + Panel2.Height - (rctr - 1) * Gap)
                ' The laid-out size and location are recorded on the box before SetDefaultSize is
                ' called on it.
                dayBCol(cidx).MyLoc = dayBCol(cidx).Location
                dayBCol(cidx).SetDefaultSize()
                cidx += 1
            Next

        Next

        For cntr = 1 To 7 Step 1

            ' Each weekday label uses its column's width and Gap offset, so it sits over that
            ' column at the top of Panel2.
            wkdCol(cntr - 1).Size = New Size(w, Panel2.Height)
            wkdCol(cntr - 1).Location = New Point(CInt((cntr - 1) * w - (cntr - 1) * Gap), 0)

        Next

    End Sub

    ''' <summary>
    ''' Only boxes of the shown month are cleared; entries in previous and next month boxes are
    ''' kept.
    ''' </summary>
    Public Sub ClearCurrentMonthContents()
        For cnt As Integer = StartDay To StartDay + CurMdays - 1 Step 1
            dayBCol(cnt).lstItems.Items.Clear()

        Next
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Each box gets its own ListView, placed under the day number label and anchored on all
        ' four sides so it resizes with the box.
        For cntr = 0 To 41 Step 1
            dayB = New Daybox()

            lstItems = New ListView
            With lstItems
                ' Details view is needed for the single column and its grid lines. The header is
                ' hidden below, and the 500-pixel column is wider than the box.
                .Columns.Add("This is the column header for the calendar", 500)

                .GridLines = True

                .Scrollable = False
            End With
            dayB.lstItems = lstItems
            dayB.Controls.Add(lstItems)
            With lstItems
                .Dock = DockStyle.None
                .Location = New Point(dayB.lblDayno.Left, dayB.lblDayno.Height)
                .Size = New System.Drawing.Size(dayB.lblDayno.Width, dayB.Height - dayB.lblDayno.Height)
                .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                .BorderStyle = Windows.Forms.BorderStyle.None
                .TabStop = False
                .FullRowSelect = True

            End With
            dayB.TabStop = False
            ' Index stores the box's grid position, which dayB_KeyDown uses to step by 1 or 7.
            dayB.Index = cntr
            dayBCol.Add(dayB)

            ' Every box shares these handlers, and the ListView or Daybox that raised the event
            ' arrives as sender.
            AddHandler lstItems.MouseDown, AddressOf lstItems_MouseDown

            AddHandler lstItems.Click, AddressOf lstItems_Click
            AddHandler lstItems.MouseDoubleClick, AddressOf lstItems_MouseDoubleClick


            AddHandler dayB.DayKeyDown, AddressOf dayB_KeyDown

            AddHandler lstItems.KeyDown, AddressOf lstItems_KeyDown
            AddHandler dayB.DaySelected, AddressOf dayB_DaySelected
            Me.Controls.Add(dayB)
            dayB.Visible = True

        Next
        For cnt = 0 To 6 Step 1
            Dim w As New Label
            With w
                .BackColor = Color.GreenYellow
                .BorderStyle = BorderStyle.Fixed3D


                ' Labels run from SUN to SAT, so column 0 is Sunday and column 6 is Saturday, as
                ' SetWeekendsoff expects.
                Select Case cnt
                    Case 0
                        .Text = "SUN"
                    Case 1
                        .Text = "MON"
                    Case 2
                        .Text = "TUE"
                    Case 3
                        .Text = "WED"
                    Case 4
                        .Text = "THU"
                    Case 5
                        .Text = "FRI"
                    Case 6
                        .Text = "SAT"
                End Select
            End With
            wkdCol.Add(w)
            Panel2.Controls.Add(w)
        Next
        INITLOAD = False

        ' Lays out the newly built boxes and labels for the control's current size.
        Calendar_Resize(New Object, New System.EventArgs)

        ' This runs the rebuild directly, so day numbers, types and weekend marks are set before
        ' today is selected, as setting Value raises no month change within the shown month.
        MonthYear1_ValueChanged()
        Value = Date.Now
    End Sub
    Private Sub MonthYear1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' CurMdays is the length of the shown month, PrevMdays and NextMdays are the lengths of its
    ''' neighbours, and CurrentSelected is the selected grid index, starting at 0.
    ''' </summary>
    Dim PrevMdays, NextMdays, CurMdays, CurrentSelected As Integer

    ''' <summary>
    ''' Sundays are boxes 0, 7, …, 35 and Saturdays are boxes 6, 13, …, 41. Only boxes tagged
    ''' neither previous nor next month are changed, so adjacent-month boxes keep their IsHoliday
    ''' state.
    ''' </summary>
    Private Sub SetWeekendsoff()
        If MarkSundaysOff = True Then
            For cntr = 0 To 41 Step 7
                If dayBCol(cntr).DayType <> Enumerators.TypeofDay.PrevMonth And dayBCol(cntr).DayType <> Enumerators.TypeofDay.NextMonth Then
                    dayBCol(cntr).IsHoliday = True
                End If
            Next
        Else
            For cntr = 0 To 41 Step 7
                If dayBCol(cntr).DayType <> Enumerators.TypeofDay.PrevMonth And dayBCol(cntr).DayType <> Enumerators.TypeofDay.NextMonth Then
                    dayBCol(cntr).IsHoliday = False
                End If
            Next
        End If
        If MarkSaturdaysOff = True Then
            For cntr = 6 To 41 Step 7
                If dayBCol(cntr).DayType <> Enumerators.TypeofDay.PrevMonth And dayBCol(cntr).DayType <> Enumerators.TypeofDay.NextMonth Then
                    dayBCol(cntr).IsHoliday = True
                End If
            Next
        Else
            For cntr = 6 To 41 Step 7
                If dayBCol(cntr).DayType <> Enumerators.TypeofDay.PrevMonth And dayBCol(cntr).DayType <> Enumerators.TypeofDay.NextMonth Then
                    dayBCol(cntr).IsHoliday = False
                End If
            Next
        End If
    End Sub

    Private Sub MonthYear1_ValueChanged() Handles MonthYear1.MonthChanged, MonthYear1.YearChanged
        If INITLOAD = True Then Exit Sub
        Dim [cdate] As Date = CDate("01-" & MonthYear1.Date)
        ' The old box is deselected before renumbering, because the same index may show a
        ' different date afterwards.
        dayBCol(CurrentSelected).Selected = False

        CurMdays = DateTime.DaysInMonth([cdate].Year, [cdate].Month)

        ' December precedes January and January follows December, both with 31 days. DaysInMonth
        ' would reject month 0 or 13.
        If [cdate].Month = 1 Then
            PrevMdays = 31
        Else
            PrevMdays = DateTime.DaysInMonth([cdate].Year, [cdate].Month - 1)
        End If
        If [cdate].Month = 12 Then
            NextMdays = 31
        Else
            NextMdays = DateTime.DaysInMonth([cdate].Year, [cdate].Month + 1)
        End If

        [cdate] = CDate(1 & "-" & MonthYear1.Date)

        Dim st As Int32
        ' Sunday maps to 7, not 0, so a month starting on Sunday begins in the second row. The
        ' last day then lands at most at 7 + 31 - 1 = 37, inside the 42 boxes.
        Select Case [cdate].DayOfWeek
            Case DayOfWeek.Monday
                st = 1
            Case DayOfWeek.Tuesday
                st = 2
            Case DayOfWeek.Wednesday
                st = 3
            Case DayOfWeek.Thursday
                st = 4
            Case DayOfWeek.Friday
                st = 5
            Case DayOfWeek.Saturday
                st = 6
            Case DayOfWeek.Sunday
                st = 7
        End Select
        dayBCol(st).Day = 1
        StartDay = st
        dayBCol(st).DayType = Enumerators.TypeofDay.CurrentMonth

        For dayd As Int32 = 1 To CurMdays - 1 Step 1
            dayBCol(st + dayd).Day = dayd + 1
            dayBCol(st + dayd).DayType = Enumerators.TypeofDay.CurrentMonth
        Next

        ' Next-month days count from 1 right after the last current day. With st 3 and 30 days,
        ' day 30 sits at box 32 and next-month days 1 to 9 fill boxes 33 to 41.
        Dim j As Int32 = 1
        For CurN As Int32 = st + CurMdays To 41 Step 1
            dayBCol(CurN).Day = j
            dayBCol(CurN).DayType = Enumerators.TypeofDay.NextMonth
            j += 1
        Next
        ' Previous-month days are filled backwards from box st - 1 to box 0. With st 3 and a
        ' 31-day prior month, boxes 2, 1 and 0 show 31, 30 and 29.
        j = PrevMdays
        For CurP As Int32 = st - 1 To 0 Step -1
            dayBCol(CurP).Day = j
            dayBCol(CurP).DayType = Enumerators.TypeofDay.PrevMonth

            j -= 1
        Next

        ' Every month change clears all entries, so items added through DayListItems last only
        ' while that month is shown.
        For ctr As Integer = 0 To 41 Step 1
            dayBCol(ctr).lstItems.Items.Clear()

        Next
        SetWeekendsoff()

        ' MonthChanged carries the first day of the newly shown month.
        RaiseEvent MonthChanged(CDate("01-" & MonthYear1.Date))
    End Sub

    ''' <summary>
    ''' Uses the same mapping as DayListItems, StartDay + dayno - 1, but with no range check.
    ''' </summary>
    Private Function GettheRightDayBox(ByVal dayno As Integer) As Daybox

        Return dayBCol(StartDay + dayno - 1)

    End Function

    ''' <summary>
    ''' Only current-month boxes are searched, so Nothing is returned when no box of the shown month
    ''' is selected.
    ''' </summary>
    Private Function GetSelected() As Daybox
        For cnt As Integer = StartDay To StartDay + CurMdays - 1 Step 1
            If dayBCol(cnt).Selected = True Then
                Return dayBCol(cnt)
            End If
        Next
        Return Nothing

    End Function

    Private Sub dayB_KeyDown(ByVal sender As Daybox, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The selected current-month box replaces the raising box, so keys act on the selection;
        ' with nothing selected, no key has any effect.
        sender = GetSelected()
        If sender Is Nothing Then Exit Sub
        Dim curD As Integer
        Dim iX As Integer
        Dim nextD As Integer
        Dim iE As Integer
        ' Right from the last day moves to the next month and selects its day 1. Otherwise the
        ' next index is selected, which wraps from column 6 to column 0 of the next row.
        If e.KeyCode = Keys.Right Then
            If sender.Day = CurMdays Then
                sender.Selected = False
                Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(1), "MMM-yyyy")
                ' This relies on the MonthYear1.Date assignment having rebuilt the grid, so
                ' StartDay already refers to the new month. The same holds after every month
                ' change in this handler.
                dayBCol(StartDay).Selected = True
                CurrentSelected = StartDay

            Else
                dayBCol(sender.Index).Selected = False
                dayBCol(sender.Index + 1).Selected = True
                CurrentSelected = sender.Index + 1

            End If

        ElseIf e.KeyCode = Keys.Left Then
            ' Left from day 1 moves to the previous month and selects its last day, using the
            ' rebuilt StartDay and CurMdays.
            If sender.Day = 1 Then
                sender.Selected = False
                Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(-1), "MMM-yyyy")
                dayBCol(StartDay + CurMdays - 1).Selected = True
                CurrentSelected = StartDay + CurMdays - 1

            Else
                dayBCol(sender.Index).Selected = False
                dayBCol(sender.Index - 1).Selected = True
                CurrentSelected = sender.Index - 1


            End If
        ElseIf e.KeyCode = Keys.Up Then
            If sender.Index > 6 Then 'make sure we are not in row 1 the first row already
                sender.selected = False
                ' If the box above shows a previous-month day, its number is saved before the
                ' month change renumbers that box, and the same day is then selected in the
                ' previous month.
                If dayBCol(sender.Index - 7).DayType = Enumerators.TypeofDay.PrevMonth Then
                    Dim absday As Integer = dayBCol(sender.Index - 7).Day
                    Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(-1), "MMM-yyyy")
                    dayBCol(StartDay + absday - 1).Selected = True
                    CurrentSelected = StartDay + absday - 1

                Else
                    dayBCol(sender.Index - 7).Selected = True
                    CurrentSelected = sender.Index - 7


                End If
            Else

                ' In the first row, the day is saved before the rebuild overwrites it and then
                ' stepped back a week. Day 3 with a 30-day previous month gives 30 + 3 - 7 = 26.
                curD = sender.Day
                iX = sender.Index
                sender.Selected = False
                Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(-1), "MMM-yyyy")
                ' Year and Month read MonthYear1 after the change, so this is the previous month's
                ' length.
                Dim mdaysInMonth As Integer = DateTime.DaysInMonth(Year, Month)
                'finally get the difference toget the offset from the begining of the month
                curD = mdaysInMonth + curD - 7
                dayBCol(StartDay + curD - 1).Selected = True
                CurrentSelected = StartDay + curD - 1
            End If
        ElseIf e.KeyCode = Keys.Down Then
            ' Indices 35 and above are in the last row, which has nothing below it, so they take
            ' the Else branch.
            If sender.Index < 35 Then
                sender.Selected = False
                ' If the box below shows a next-month day, its number is saved before the rebuild
                ' and that day is selected in the next month.
                If dayBCol(sender.Index + 7).DayType = Enumerators.TypeofDay.NextMonth Then
                    Dim absDay As Integer = dayBCol(sender.Index + 7).Day
                    Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(1), "MMM-yyyy")
                    dayBCol(StartDay + absDay - 1).Selected = True
                    CurrentSelected = StartDay + absDay - 1
                Else
                    dayBCol(sender.Index + 7).Selected = True
                    CurrentSelected = sender.Index + 7
                End If
            Else
                ' iE keeps the old month's length, because the rebuild resets CurMdays. Day 29 of
                ' a 31-day month becomes 7 - (31 - 29) = 5 in the next month.
                nextD = sender.Day
                iE = CurMdays
                sender.Selected = False
                Me.MonthYear1.Date = Format(CDate("01-" & Me.MonthYear1.Date).AddMonths(+1), "MMM-yyyy")
                nextD = 7 - (iE - nextD)
                dayBCol(StartDay + nextD - 1).Selected = True
                CurrentSelected = StartDay + nextD - 1
            End If
        End If

    End Sub

    Public Property Value() As Date

        Get
            ' The date is built from the selected box's day number and the month-year text. When
            ' no current-month box is selected, the getter returns the 1st.
            For cnt As Integer = StartDay To CurMdays + StartDay - 1 Step 1
                If dayBCol(cnt).Selected = True Then

                    Return CDate(dayBCol(cnt).Day & "-" & MonthYear1.Date)
                End If
            Next

            Return CDate("1-" & MonthYear1.Date)
        End Get
        Set(ByVal value As Date)
            ' MonthYear1.Date is assigned only when the month differs, so setting a date inside
            ' the shown month skips the rebuild and keeps the entries.
            If MonthYear1.Date <> Format(value, "MMM-yyyy") Then
                MonthYear1.Date = Format(value, "MMM-yyyy")
            End If
            dayBCol(CurrentSelected).Selected = False
            ' For example, the 15th with StartDay 3 selects box 17.
            dayBCol(StartDay + value.Day - 1).Selected = True
            CurrentSelected = StartDay + value.Day - 1
        End Set


    End Property

    Private Sub lstItems_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lstItems_Click1(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Event DayMouseDown(ByVal clkDate As Date, ByVal lsvItem As ListView, ByVal e As MouseEventArgs)
    Private Sub lstItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The date reported is whatever Value returns when the event fires, not a date worked out
        ' from the clicked list.
        RaiseEvent DayMouseDown(Value, sender, e)
    End Sub

    Private Sub lstItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Forwards the raising ListView and the key arguments unchanged, converting sender to
        ' ListView.
        RaiseEvent DayKeyDown(sender, e)
    End Sub

    Private Sub lstItems_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The call is late-bound on sender and reports the first selected entry, or Nothing when
        ' no entry is selected.
        If sender.selecteditems.count = 0 Then
            RaiseEvent DateDoubleClicked(Value, Nothing, e)
        Else


            RaiseEvent DateDoubleClicked(Value, sender.selecteditems(0), e)
        End If

    End Sub

    Private Sub dayB_DaySelected(ByVal dayno As Integer, ByVal dtype As Enumerators.TypeofDay)

        ' For an adjacent-month box the month is switched first, then the same day number is
        ' selected there. A previous-month box showing 30 selects the 30th of the previous month.
        ' DateChanged is raised in all three branches.
        dayBCol(CurrentSelected).Selected = False
        If dtype = Enumerators.TypeofDay.PrevMonth Then

            Me.MonthYear1.Date = Format(CDate("01-" & MonthYear1.Date).AddMonths(-1), "MMM-yyyy")
            dayBCol(StartDay + dayno - 1).Selected = True
            CurrentSelected = StartDay + dayno - 1

            RaiseEvent DateChanged()

        ElseIf dtype = Enumerators.TypeofDay.NextMonth Then
            Me.MonthYear1.Date = Format(CDate("01-" & MonthYear1.Date).AddMonths(1), "MMM-yyyy")
            dayBCol(StartDay + dayno - 1).Selected = True
            CurrentSelected = StartDay + dayno - 1

            RaiseEvent DateChanged()
        Else
            dayBCol(StartDay + dayno - 1).Selected = True
            CurrentSelected = StartDay + dayno - 1

            RaiseEvent DateChanged()
        End If


    End Sub

    Private Sub butToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butToday.Click
        ' Going through Value means the grid is rebuilt only when today lies outside the shown
        ' month.
        Value = Date.Now
    End Sub
End Class
