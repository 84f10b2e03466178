''' <summary>
''' Dialog for picking a time of day in quarter-hour steps, where TrackBar1.Value counts quarter
''' hours from midnight. The Time property converts between that count and an "hh:mm AM/PM" string
''' in both directions. The constructor sets the slider through it, and ValueChanged copies it into
''' lblVal. While the left button drags, lblVal follows the pointer; releasing the mouse or pressing
''' Enter closes with OK, and Escape closes with Cancel.
''' </summary>
Friend Class TimeSlider

    Public Sub New(Optional ByVal tm As String = "09:00 AM")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Time = tm

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property Time() As String
        Get
            Dim hours As Integer
            Dim minutes As Integer
            Dim minuteText As String
            Dim amPm As String
            Dim hourText As String
            minuteText = "00"
            hourText = "00"
            ' Value 37 gives 9 hours and 1 quarter, i.e. "09:15 AM".
            hours = TrackBar1.Value \ 4
            minutes = TrackBar1.Value Mod 4
            minutes = minutes * 15
            ' The top position wraps to midnight, so it reads "00:00 AM".
            If TrackBar1.Value = TrackBar1.Maximum Then
                hours = 0
                minutes = 0
            End If
            'convert quarter hours to minutes
            If CStr(minutes).Length = 1 Then minuteText = "0" + CStr(minutes) Else minuteText = CStr(minutes)
            'convert hours from military to conventional
            If hours > 12 Then
                ' Hours 13-23 fold to 1-11 (value 52 → 13 → "01:00 PM"); hour 12 stays as PM and
                ' hours 0-11 are AM, so midnight shows as 00.
                hours = hours - 12
                amPm = " PM"
            ElseIf hours = 12 Then
                amPm = " PM"
            Else
                amPm = " AM"
            End If
            If CStr(hours).Length = 1 Then hourText = "0" + CStr(hours) Else hourText = CStr(hours)
            Return hourText + ":" + minuteText + amPm
        End Get

        Set(ByVal value As String)
            ' sets the position of the slider based on a string in hh:mm AM/PM format
            Dim AMPM() As String
            ' The value must be "hh:mm", a space, then the suffix; any suffix other than "AM"
            ' takes the PM branch.
            AMPM = Split(value, " ")
            If AMPM(1) = "AM" Then
                Dim hr() As String
                Dim vl As Integer
                hr = Split(AMPM(0), ":")
                ' "12:30 AM" becomes 0*4 + Int(30/15) = 2.
                If hr(0) = 12 Then hr(0) = CStr(0)
                ' Minutes round down to a quarter: "09:20 AM" gives 36 + Int(1.33) = 37, the same
                ' as 09:15.
                vl = (CDbl(hr(0)) * 4) + Int(CDbl(hr(1)) / 15)
                TrackBar1.Value = vl
            Else
                Dim hr() As String
                Dim vl As Integer
                hr = Split(AMPM(0), ":")
                ' Noon keeps 12: "12:00 PM" → 48, while "01:45 PM" → 13*4 + 3 = 55.
                If hr(0) < 12 Then hr(0) = CStr(CDbl(hr(0)) + 12)
                vl = (CDbl(hr(0)) * 4) + Int(CDbl(hr(1)) / 15)
                TrackBar1.Value = vl
            End If
        End Set
    End Property

    Private Sub TrackBar1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TrackBar1.KeyDown
        ' Lets Enter and Escape close the dialog while the TrackBar has focus.
        TimeSlider_KeyDown(sender, e)
    End Sub

    Private Sub TrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        lblVal.Text = Time
    End Sub

    Private Sub TimeSlider_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
    End Sub

    Private Sub TrackBar1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp
        lblVal.Hide()
        ' Releasing the mouse after a drag commits the chosen time.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TrackBar1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseMove
        If e.Button = MouseButtons.Left Then
            ' Keeps lblVal 15 pixels above the pointer while the left button is held.
            lblVal.Location = New Point(e.X, e.Y - 15)
            lblVal.Show()
        End If
    End Sub
End Class
