''' <summary>
''' Overlays meetings as pie slices on a 12-hour dial around a child Clock. SelectTime and
''' ClearMeetings edit the meeting list and request a repaint. Paint turns each meeting's hour and
''' minutes into a start angle through the HourAngle table built on Load. It draws into DayRect or
''' NightRect, which are set on Resize. Double-clicks on this control or on the clock are both
''' raised as DblClick.
''' </summary>
Public Class Lister
    Private Structure Times
        Sub New(ByVal hrs As Integer, ByVal mins As Integer, ByVal dur As Integer)
            Hours = hrs
            minutes = mins
            Duration = dur
        End Sub
        Dim Hours, minutes, Duration As Integer
    End Structure

    Public Event DblClick(ByVal sender As Object, ByVal e As EventArgs)
    Private DayRect, NightRect As Rectangle
    Private HourAngle As New Dictionary(Of Integer, Integer)
    Public Sub SelectTime(ByVal time As String, ByVal duration As Integer)
        ' time must be "hours:minutes", and each part is converted to Integer. Text without a
        ' colon, or with non-numeric parts, throws.
        Dim hours As Integer = time.Split(":")(0)
        Dim minutes As Integer = time.Split(":")(1)
        ' Duration counts minutes, and Paint sweeps 0.5 degree per minute, so 60 gives a 30-degree
        ' slice.
        MeetingCollection.Add(New Times(hours, minutes, duration))
        Me.Invalidate()

    End Sub
    Public Sub ClearMeetings()
        MeetingCollection.Clear()
        Me.Invalidate()
    End Sub


    Private MeetingCollection As New List(Of Times)

    Private Sub Lister_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick(sender, e)
    End Sub

    Private Sub Lister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 24
            Dim tmp As Integer
            ' GDI+ pie angles run clockwise from three o'clock, so hour h maps to (h-3)*30: 3
            ' gives 0 and 12 gives 270, the top. 0 maps to 630, which points the same way as 270.
            ' Keys run 0 to 24, and any other hour throws in Paint.
            If i = 0 Then tmp = 21 Else tmp = i - 3
            HourAngle.Add(i, tmp * 30)
        Next

    End Sub

    Private Sub Lister_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        For i As Integer = 0 To MeetingCollection.Count - 1
            ' Night meetings, before 6 or from 20 on, go red into NightRect. This pass runs before the
            ' blue daytime pass.
            If MeetingCollection(i).Hours < 6 Or MeetingCollection(i).Hours >= 20 Then
                e.Graphics.FillPie(Brushes.Red, NightRect, HourAngle(MeetingCollection(i).Hours) + (MeetingCollection(i).minutes * 0.5), MeetingCollection(i).Duration * 0.5)
            End If
        Next
        For i As Integer = 0 To MeetingCollection.Count - 1
            If MeetingCollection(i).Hours >= 6 And MeetingCollection(i).Hours < 20 Then
                ' For example, "14:30" with duration 60 starts at 330 + 15 = 345 degrees and
                ' sweeps 30, ending at the half-past-three position.
                e.Graphics.FillPie(Brushes.Blue, DayRect, HourAngle(MeetingCollection(i).Hours) + (MeetingCollection(i).minutes * 0.5), MeetingCollection(i).Duration * 0.5)
            End If
        Next

    End Sub

    Private Sub Lister_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Day meetings fill the ring around the clock out to the edge; night ones a ring a little
        ' inside it, so an evening meeting does not hide a morning one at the same position.
        DayRect = ClientRectangle
        NightRect = Rectangle.Inflate(ClientRectangle, -8, -8)
    End Sub
    Public Sub DrawClock()

        ' The clock's hands are drawn only after this call starts its timer.
        Clock1.StartPainting()
    End Sub

    Private Sub Clock1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Clock1.DoubleClick
        RaiseEvent DblClick(sender, e)
    End Sub

    Private Sub Clock1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clock1.Load

    End Sub
End Class
