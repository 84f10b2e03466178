' Draws a month grid with one row per resource name and one column per day, and lets callers add
' percentage loads and task details to single cells. The constructor builds the name labels and
' then assigns MonthYear, whose setter checks the text, works out the day count and calls
' DrawMonth. DrawMonth rebuilds the day header and the ResourceDay cells, and ArrangeDays
' positions them using DayWidth and DayHeight, which only the Resize handler computes. Cells sit
' in DaysCol in resource-then-day order, and AddPercentForResource relies on that order to find a
' cell. Clicks on names and cells are passed on as this control's own events, while bad month
' text, unknown names and out-of-month dates are reported through Errored.
Imports ValviTec.Controls.common

Partial Public Class AllocationSheet

    Private _month As Integer = DateTime.Now.Month
    Private _year As Integer = DateTime.Now.Year
    Private MonthDays As Integer
    Private MonthStarts As DayOfWeek
    ''' <summary>
    ''' Name labels keyed by their text, read back by 1-based position; the sorted adding order
    ''' fixes each resource's row index.
    ''' </summary>
    Private Resources As New Collection
    ''' <summary>
    ''' All day cells as one flat list, resource 1's days first, then resource 2's, and so on, so a
    ''' cell's position is (row - 1) * BreakInto + day - 1.
    ''' </summary>
    Private DaysCol As New List(Of ResourceDay)
    Private WithEvents rd As ResourceDay
    Public Event ResourceDayClick(ByVal resname As String, ByVal innerDate As Date)
    Public Event ResourceDayDblClick(ByVal resname As String, ByVal innerdate As Date)
    Public Event Errored(ByVal ec As common.Ecode)
    Public Event ResourceNameClick(ByVal resname As String)
    Public Event ResourceNameDblClick(ByVal resname As String)
    ''' <summary>
    ''' Number of day columns currently drawn; it stays zero until the first DrawMonth, which the
    ''' Resize handler checks for.
    ''' </summary>
    Private BreakInto As Integer
    Sub New(ByVal Names() As String)
        InitializeComponent()
        ' Sorting fixes the row order that DrawMonth and AddPercentForResource both depend on; a
        ' repeated name would collide as a Collection key.
        System.Array.Sort(Names)
        For i As Integer = 0 To Names.Length - 1
            Dim lbl As New Windows.Forms.Label
            lbl.Text = Names(i).ToString
            lbl.AutoSize = False
            ' DayHeight is still zero at this point; ArrangeDays sets the real height once Resize
            ' has computed it.
            lbl.Height = DayHeight
            lbl.Dock = DockStyle.Top
            lbl.Font = New Drawing.Font(lbl.Font, FontStyle.Bold)
            lbl.TextAlign = ContentAlignment.MiddleLeft
            lbl.BorderStyle = BorderStyle.FixedSingle
            AddHandler lbl.Click, AddressOf lbl_Click
            AddHandler lbl.DoubleClick, AddressOf lbl_DblClick
            AddHandler lbl.Paint, AddressOf lbl_Paint
            Resources.Add(lbl, lbl.Text)
            Me.Resourcenames.Controls.Add(lbl)
        Next i
        ' Going through the property setter rather than the fields is what triggers the first
        ' DrawMonth.
        MonthYear = (DateTime.Now.Month & "-" & DateTime.Now.Year)
    End Sub
    Private Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ResourceNameClick(sender.Text)
    End Sub
    Private Sub lbl_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ResourceNameDblClick(sender.Text)
    End Sub
    Property MonthYear() As String
        Get
            ' The month is not zero-padded, so March 2024 reads back as "3-2024", a form the
            ' setter accepts again.
            Return (_month & "-" & _year)
        End Get
        Set(ByVal value As String)
            Dim v() As String
            v = value.Split("-")
            If v.Length <> 2 Then
                RaiseEvent Errored(Ecode.InvalidYearMonthFormat)
            Else
                ' Each Case lists forms the month part may take; a matched form is replaced by its
                ' number, and anything unmatched is left for the check below.
                Select Case v(0).ToUpper
                    Case 1, "01", "JAN", "JANUARY"
                        v(0) = 1
                    Case 2, "02", "FEB", "FEBRUARY"
                        v(0) = 2
                    Case 3, "03", "MAR", "MARCH"
                        v(0) = 3
                    Case 4, "04", "APR", "APRIL"
                        v(0) = 4
                    Case 5, "05", "MAY", "MAY"
                        v(0) = 5
                    Case 6, "06", "JUN", "JUNE"
                        v(0) = 6
                    Case 7, "07", "JUL", "JULY"
                        v(0) = 7
                    Case 8, "08", "AUG", "AUGUST"
                        v(0) = 8
                    Case 9, "09", "SEP", "SEPTEMBER"
                        v(0) = 9
                    Case 10, "10", "OCT", "OCTOBER"
                        v(0) = 10
                    Case 11, "11", "NOV", "NOVEMBER"
                        v(0) = 11
                    Case 12, "12", "DEC", "DECEMBER"
                        v(0) = 12
                End Select
                ' On any failure the property exits before touching _month or _year, so the grid
                ' keeps showing the previous month.
                If Not IsNumeric(v(0)) OrElse Not IsNumeric(v(1)) OrElse (v(0) <= 0 Or v(0) > 12 Or v(1) < 2000 Or v(1) > 2100) Then
                    RaiseEvent Errored(Ecode.InvalidYearMonthFormat)
                    Exit Property
                End If
                _month = v(0)
                _year = v(1)
                ' For "2-2024", v holds "2" and "2024", DaysInMonth gives 29, and DrawMonth then
                ' builds 29 columns.
                MonthDays = System.DateTime.DaysInMonth(_year, _month)
                MonthStarts = CDate(_year & "-" & MonthName(_month, True) & "-01").DayOfWeek
                DrawMonth()
            End If
        End Set
    End Property

    Public Sub AddPercentForResource(ByVal Rname As String, ByVal onDate As DateTime, ByVal Percent As Integer, ByVal summary As String, ByVal ltid As Integer, ByVal status As String, ByVal hours As Single, ByVal MODLE As String)
        ' Contains tests the Collection key, which is the label text, so names must match exactly
        ' as given to the constructor.
        If Not Resources.Contains(Rname) Then
            RaiseEvent Errored(Ecode.InvalidResource)
        Else
            Dim RIndex As Integer
            Dim DIndex As Integer
            For i As Integer = 1 To Resources.Count
                If Resources.Item(i).text = Rname Then
                    RIndex = i
                    Exit For
                End If
            Next
            ' Cells exist only for the month on display, so a date in any other month cannot be
            ' mapped to a cell.
            If Month(onDate) <> _month Or Year(onDate) <> _year Then
                RaiseEvent Errored(Ecode.DateNotFittingMonth)
                Exit Sub
            End If
            Dim day As Integer = onDate.Day
            ' With resource 2 of a 31-day month and day 5, DIndex is 31 + 5 = 36, which is
            ' DaysCol(35).
            DIndex = ((RIndex - 1) * Me.BreakInto) + day
            DaysCol(DIndex - 1).Invalidate()
            ' Calls add up: two 40 percent entries on the same cell leave it at 80.
            DaysCol(DIndex - 1).PercentageOccupied += Percent
            Dim tinfo As New ResourceDay.TaskInfo
            With tinfo
                .LTID = ltid
                .SUMMARY = summary
                .Hours = hours
                .STATUS = status
                .MODLE = MODLE
            End With
            DaysCol(DIndex - 1).Tasks.Add(tinfo)
        End If
    End Sub
    Private Sub DrawMonth()
        For i As Integer = 0 To DaysCol.Count - 1
            Me.Controls.Remove(DaysCol(i))
            ' A cell left undisposed keeps its window, which still answers the mouse.
            DaysCol(i).Dispose()
        Next
        DaysCol.Clear()
        ' Disposing a header label takes it out of TopHeader, so index 1 always names the next
        ' one; the count is read once, so every label except Controls(0), the corner cell above
        ' the names, goes.
        For j As Integer = 1 To TopHeader.Controls.Count - 1
            TopHeader.Controls(1).Dispose()
        Next
        Me.BreakInto = MonthDays
        For i As Integer = 1 To Me.BreakInto
            Dim DayofMonth As New Label
            With DayofMonth
                ' The header shows the day number over the first two letters of the weekday, e.g.
                ' "6" and "Sa".
                .Text = i & vbCrLf & [Enum].GetName(GetType(DayOfWeek), CDate(i & "-" & MonthName(_month, True) & "-" & _year).DayOfWeek).Substring(0, 2)
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Drawing.Font("Verdana", 6, FontStyle.Bold, GraphicsUnit.Point)
                ' Only the two-letter weekday part can contain "Su" or "Sa", so this marks
                ' Saturday and Sunday columns.
                If InStr(.Text, "Su", CompareMethod.Text) > 0 Or InStr(.Text, "Sa", CompareMethod.Text) > 0 Then
                    .BackColor = Color.Yellow
                Else
                    .BackColor = Color.LightGray
                End If
                .TextAlign = ContentAlignment.MiddleCenter
                TopHeader.Controls.Add(DayofMonth)
            End With
        Next i
        ' Resource-outer, day-inner order here is what the index arithmetic in
        ' AddPercentForResource assumes.
        For ResourcesIndex As Integer = 1 To Resources.Count
            For j As Integer = 0 To BreakInto - 1
                rd = New ResourceDay
                AddHandler rd.MouseEnter, AddressOf rd_MouseEnter
                AddHandler rd.MouseLeave, AddressOf rd_MouseLeave
                AddHandler rd.ResourceDayClick, AddressOf rd_ResourceDayClicked
                AddHandler rd.ResourceDayDblClick, AddressOf rd_ResourceDayDblClick
                ' The cell's date is built from the same day, month name and year used for the
                ' header, and comes back to callers through the click events.
                rd.InnerDate = CDate((j + 1) & "-" & MonthName(_month, True) & "-" & _year)
                rd.Resource = Resources.Item(ResourcesIndex).text
                rd.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                DaysCol.Add(rd)
                Me.Controls.Add(rd)
            Next
        Next ResourcesIndex
        ArrangeDays()
    End Sub
    Private DayWidth As Integer
    Private DayHeight As Integer
    Private Sub ArrangeDays()
        Dim j As Integer = 0
        Dim xpos As Integer
        ' Controls(0) of TopHeader spans the names column, so day headers start at
        ' Resourcenames.Width.
        TopHeader.Controls(0).Width = Resourcenames.Width
        For i As Integer = 1 To BreakInto
            xpos = Resourcenames.Width + ((i - 1) * DayWidth)
            TopHeader.Controls(i).Width = DayWidth
            TopHeader.Controls(i).Left = xpos
            TopHeader.Controls(i).Height = TopHeader.Height
        Next i
        xpos = 0
        For ResourceIndex As Integer = 1 To Resources.Count
            CType(Resources.Item(ResourceIndex), Windows.Forms.Label).Height = DayHeight
            CType(Resources.Item(ResourceIndex), Windows.Forms.Label).Top = ((ResourceIndex - 1) * DayHeight) + TopHeader.Height
        Next
        Dim ypos As Integer
        ' Rows are filled from the bottom up, so resource 1's cells take the lowest row; this
        ' keeps each row beside its name, because labels docked to the top stack with the last
        ' added uppermost.
        For i As Integer = Resources.Count To 1 Step -1
            ypos = TopHeader.Height + ((i - 1) * DayHeight)
            For k As Integer = 0 To BreakInto - 1
                xpos = Resourcenames.Width + ((k) * DayWidth)
                DaysCol(j).Width = DayWidth
                DaysCol(j).Left = xpos
                DaysCol(j).Top = ypos
                DaysCol(j).Height = DayHeight
                DaysCol(j).BorderStyle = BorderStyle.FixedSingle
                j += 1
            Next k
        Next i
    End Sub
    Private Sub AllocationSheet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Before the first DrawMonth there are no header labels or cells for ArrangeDays to move.
        If BreakInto <= 0 Then Exit Sub
        ' The space right of the names is split evenly, e.g. (800 - 180) / 31 = 20 pixels per day,
        ' rounded to a whole pixel.
        DayWidth = (ClientRectangle.Width - Resourcenames.Width) / BreakInto
        DayHeight = (ClientRectangle.Height - TopHeader.Height) / (Resources.Count)
        ArrangeDays()
    End Sub

    Private Sub AllocationSheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub rd_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tooltip shows the load summed by AddPercentForResource, e.g. "80%".
        Me.ToolTip1.Show(CType(sender, ResourceDay).PercentageOccupied & "%", sender)
    End Sub
    Private Sub rd_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ToolTip1.Hide(sender)
    End Sub
    Private Sub rd_ResourceDayClicked(ByVal resname As String, ByVal dtClicked As Date)

        RaiseEvent ResourceDayClick(resname, dtClicked)
    End Sub
    Private Sub rd_ResourceDayDblClick(ByVal resname As String, ByVal dtClicked As Date)

        RaiseEvent ResourceDayDblClick(resname, dtClicked)
    End Sub
    Private Sub lbl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Fills over the label's own drawing with a horizontal gradient and then draws the name
        ' again; the font and brush are made and disposed on every paint.
        Dim LGB As New Drawing2D.LinearGradientBrush(CType(sender, Windows.Forms.Label).ClientRectangle, Drawing.Color.Goldenrod, Drawing.Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)
        e.Graphics.FillRectangle(LGB, CType(sender, Windows.Forms.Label).ClientRectangle)
        Dim F As New Drawing.Font("Verdana", 8, FontStyle.Bold, GraphicsUnit.Point)
        ' The text's top edge sits at half the label height, so the name is drawn in the lower
        ' half.
        e.Graphics.DrawString(CType(sender, Windows.Forms.Label).Text, F, Brushes.Black, 0, CType(sender, Windows.Forms.Label).ClientRectangle.Height / 2)
        F.Dispose()
        LGB.Dispose()
    End Sub
End Class
