''' <summary>
''' A month-and-year picker control that keeps its state in two labels: the month label holds a full
''' English month name and the year label mirrors a numeric up-down box. The arrow buttons, the
''' month context menu and the Date property all change the month label directly and raise
''' MonthChanged. The year is changed through the numeric box, whose ValueChanged handler copies the
''' value into the year label and raises YearChanged. Clicking the year label swaps it for the
''' numeric box, and leaving the box swaps them back. Years are kept between 1900 and 2100 by the
''' Date setter and the arrow buttons.
''' </summary>
Public Class MonthYear
    ''' <summary>
    ''' Full month names in calendar order, so each index is month number minus one. The arrow
    ''' buttons find the current month by matching the label text exactly against these entries, and
    ''' the Date getter takes their first three letters.
    ''' </summary>
    Dim Months() As String = New String() {"January", "February", "March", "April", "May", "June", "July", _
        "August", "September", "October", "November", "December"}

    Public Event MonthChanged()
    Public Event YearChanged()

    ''' <summary>
    ''' Starts on the current month and year. Assigning nupdYear.Value can also fire
    ''' nupdYear_ValueChanged, which rewrites the same year label text.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        lblYear.Text = Year(Date.Now)
        nupdYear.Value = Year(Date.Now)
        RaiseEvent YearChanged()
        lblMonth.Text = Months(Date.Now.Month - 1)
        RaiseEvent MonthChanged()
    End Sub

    ''' <summary>
    ''' Ends the year edit begun in lblYear_Click by hiding the numeric box and showing the label
    ''' again. The label already holds the typed value because nupdYear_ValueChanged copies it over.
    ''' </summary>
    Private Sub nupdYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdYear.LostFocus
        nupdYear.Visible() = False
        lblYear.Visible() = True
    End Sub

    ''' <summary>
    ''' Shadows the base ForeColor so both labels are recolored together. The getter reads only the
    ''' month label and assumes the two labels match.
    ''' </summary>
    Public Shadows Property ForeColor() As System.Drawing.Color
        Get
            Return lblMonth.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            lblMonth.ForeColor = value
            lblYear.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Exchanges the selection as text in the form month-year. Reading gives the three-letter month
    ''' and the year label text, for example "September" and "2000" give "Sep-2000".
    ''' </summary>
    Public Overloads Property [Date]() As String
        Get
            Return lblMonth.Text.Substring(0, 3) & "-" & lblYear.Text
        End Get
        Set(ByVal value As String)
            ' Each failed check shows a message box and leaves the month and year untouched,
            ' because nothing is assigned until every check has passed.
            If value.Split("-").Length <> 2 Then
                MsgBox("Month and year should be specified", MsgBoxStyle.Critical)
                Exit Property
            End If

            If Not IsNumeric(value.Split("-")(1)) Then
                MsgBox("Year must be numeric", MsgBoxStyle.Critical)
                Exit Property
            End If

            If CInt(value.Split("-")(1)) > 2100 Or CInt(value.Split("-")(1)) < 1900 Then
                MsgBox("Year must be between 1900 and 2100", MsgBoxStyle.Critical)
                Exit Property
            End If

            ' The month part is upper-cased, so "mar", "Mar", "03" and "MARCH" all select March.
            ' An unknown month exits before the year is applied, so the year is not changed
            ' either.
            Select Case value.Split("-")(0).ToUpper
                Case 1, "JAN", "01", "JANUARY"
                    lblMonth.Text = Months(0)
                    RaiseEvent MonthChanged()
                Case 2, "FEB", "02", "FEBRUARY"
                    lblMonth.Text = Months(1)
                    RaiseEvent MonthChanged()
                Case 3, "MAR", "03", "MARCH"
                    lblMonth.Text = Months(2)
                    RaiseEvent MonthChanged()
                Case 4, "APR", "04", "APRIL"
                    lblMonth.Text = Months(3)
                    RaiseEvent MonthChanged()
                Case 5, "MAY", "05", "MAY"
                    lblMonth.Text = Months(4)
                    RaiseEvent MonthChanged()
                Case 6, "JUN", "06", "JUNE"
                    lblMonth.Text = Months(5)
                    RaiseEvent MonthChanged()
                Case 7, "JUL", "07", "JULY"
                    lblMonth.Text = Months(6)
                    RaiseEvent MonthChanged()
                Case 8, "AUG", "08", "AUGUST"
                    lblMonth.Text = Months(7)
                    RaiseEvent MonthChanged()
                Case 9, "SEP", "09", "SEPTEMBER"
                    lblMonth.Text = Months(8)
                    RaiseEvent MonthChanged()
                Case 10, "OCT", "10", "OCTOBER"
                    lblMonth.Text = Months(9)
                    RaiseEvent MonthChanged()
                Case 11, "NOV", "11", "NOVEMBER"
                    lblMonth.Text = Months(10)
                    RaiseEvent MonthChanged()
                Case 12, "DEC", "12", "DECEMBER"
                    lblMonth.Text = Months(11)
                    RaiseEvent MonthChanged()
                Case Else
                    MsgBox("Invalid month", MsgBoxStyle.Critical)
                    Exit Property
            End Select

            ' The year is applied after the month, and only if it differs. The assignment fires
            ' nupdYear_ValueChanged, so YearChanged follows MonthChanged, and it does not fire
            ' when the year stays the same.
            If nupdYear.Value <> CInt(value.Split("-")(1)) Then nupdYear.Value = CInt(value.Split("-")(1))
        End Set
    End Property

    ''' <summary>
    ''' Swaps the year label for the numeric box in the same dock position and focuses it. The focus
    ''' lets nupdYear_LostFocus swap them back.
    ''' </summary>
    Private Sub lblYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYear.Click
        lblYear.Visible = False
        nupdYear.Visible = True
        nupdYear.Dock = lblYear.Dock
        nupdYear.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the year label equal to the numeric box. Outside the constructor, this handler is
    ''' where every year change raises YearChanged.
    ''' </summary>
    Private Sub nupdYear_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdYear.ValueChanged
        lblYear.Text = nupdYear.Value
        RaiseEvent YearChanged()
    End Sub

    ''' <summary>
    ''' Moves one month forward. If the label text matches no entry in Months, nothing happens.
    ''' </summary>
    Private Sub butRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRight.Click
        Dim MonthIndex As Integer
        Dim DeterminedMonth As Boolean

        For MonthIndex = 0 To Months.Length - 1
            If lblMonth.Text = Months(MonthIndex) Then
                DeterminedMonth = True
                Exit For
            End If
        Next

        If DeterminedMonth Then
            ' December rolls over to January of the next year. At December 2100 it stops with a
            ' message, which keeps the year within the range the Date setter accepts.
            If MonthIndex = 11 Then
                'need to add one to year too
                If nupdYear.Value = 2100 Then
                    MsgBox("I cant go beyond this year", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' The year changes first, so YearChanged fires while the label still shows
                ' December. A listener reading Date at that moment sees December of the new year.
                nupdYear.Value += 1
                lblMonth.Text = Months(0)
                RaiseEvent MonthChanged()
            Else
                lblMonth.Text = Months(MonthIndex + 1)
                RaiseEvent MonthChanged()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves one month back, mirroring butRight_Click. January rolls to December of the previous
    ''' year, and the step is refused at January 1900.
    ''' </summary>
    Private Sub butLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLeft.Click
        Dim MonthIndex As Integer
        Dim DeterminedMonth As Boolean

        For MonthIndex = 0 To Months.Length - 1
            If lblMonth.Text = Months(MonthIndex) Then
                DeterminedMonth = True
                Exit For
            End If
        Next

        If DeterminedMonth Then
            If MonthIndex = 0 Then
                'need to take one from year too
                If nupdYear.Value = 1900 Then
                    MsgBox("I cant go beyond this year", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' As in butRight_Click, YearChanged fires before the month label becomes December.
                nupdYear.Value -= 1
                lblMonth.Text = Months(11)
                RaiseEvent MonthChanged()
            Else
                lblMonth.Text = Months(MonthIndex - 1)
                RaiseEvent MonthChanged()
            End If
        End If
    End Sub

    Private Sub MonthYear_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Only the left button opens the month menu, placed at the click point measured from the month
    ''' label.
    ''' </summary>
    Private Sub lblMonth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblMonth.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ctxMonth.Show(lblMonth, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Resets to the current month and year. YearChanged is raised through nupdYear_ValueChanged
    ''' only when the year actually differs, while MonthChanged is always raised.
    ''' </summary>
    Private Sub ctxToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxToday.Click
        lblYear.Text = Year(Date.Now)
        nupdYear.Value = Year(Date.Now)
        lblMonth.Text = Months(Date.Now.Month - 1)
        RaiseEvent MonthChanged()
    End Sub

    ''' <summary>
    ''' Each month menu item compares the three-letter prefix from the Date getter and does nothing
    ''' if that month is already shown. Otherwise it rebuilds the text as a two-digit month plus the
    ''' current year and assigns it through the Date setter, so validation and MonthChanged apply.
    ''' For example, "Mar-2000" becomes "01-2000".
    ''' </summary>
    Private Sub ctxJan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxJan.Click
        If Me.Date.Split("-")(0) = "Jan" Then
            Exit Sub
        Else
            Me.Date = "01-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxFeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxFeb.Click
        If Me.Date.Split("-")(0) = "Feb" Then
            Exit Sub
        Else
            Me.Date = "02-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxMarch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMarch.Click
        If Me.Date.Split("-")(0) = "Mar" Then
            Exit Sub
        Else
            Me.Date = "03-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxApril_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxApril.Click
        If Me.Date.Split("-")(0) = "Apr" Then
            Exit Sub
        Else
            Me.Date = "04-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxMay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMay.Click
        If Me.Date.Split("-")(0) = "May" Then
            Exit Sub
        Else
            Me.Date = "05-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxJune_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxJune.Click
        If Me.Date.Split("-")(0) = "Jun" Then
            Exit Sub
        Else
            Me.Date = "06-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxJuly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxJuly.Click
        If Me.Date.Split("-")(0) = "Jul" Then
            Exit Sub
        Else
            Me.Date = "07-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxAugust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxAugust.Click
        If Me.Date.Split("-")(0) = "Aug" Then
            Exit Sub
        Else
            Me.Date = "08-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxSeptember_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxSeptember.CheckStateChanged

    End Sub

    Private Sub ctxSeptember_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxSeptember.Click
        If Me.Date.Split("-")(0) = "Sep" Then
            Exit Sub
        Else
            Me.Date = "09-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxOctober_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxOctober.Click
        If Me.Date.Split("-")(0) = "Oct" Then
            Exit Sub
        Else
            Me.Date = "10-" & Me.Date.Split("-")(1)
        End If
    End Sub

    Private Sub ctxNovember_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxNovember.Click
        If Me.Date.Split("-")(0) = "Nov" Then
            Exit Sub
        Else
            Me.Date = "11-" & Me.Date.Split("-")(1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other month items. Reselecting December raises no MonthChanged because
    ''' the prefix check exits first.
    ''' </summary>
    Private Sub ctxDecember_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxDecember.Click
        If Me.Date.Split("-")(0) = "Dec" Then
            Exit Sub
        Else
            Me.Date = "12-" & Me.Date.Split("-")(1)
        End If
    End Sub
End Class
