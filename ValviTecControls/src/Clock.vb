''' <summary>
''' Draws an analog clock. On each timer tick it copies clockI's background and four hand bitmaps
''' into one 91x91 bitmap and shows that bitmap in clockI. StartPainting must run first, because it
''' loads the hand bitmaps before it starts the timer. Double-clicks on clockI are passed on through
''' the DoubleClick event.
''' </summary>
Class Clock
    Public MinuteP, SecondP, HourP, CenterP As Bitmap
    Public TMPIMG As New Bitmap(91, 91)
    Public Graph As Graphics = Global.System.Drawing.Graphics.FromImage(TMPIMG)

    Public Event DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub Clock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Graph.DrawImage(clockI.BackgroundImage, 0, 0, 91, 91)
        Graph.TranslateTransform(45.5, 45.5)

        ' The hour hand turns 30 degrees per hour plus 0.5 per minute. The -90 makes a reading of
        ' zero point to twelve. For 3:30 that is 105 - 90 = 15 degrees, and afternoon hours
        ' overshoot by a full 360 to the same spot.
        Graph.RotateTransform(-90 + (Now.Hour * 30 + Now.Minute * 0.5))
        Graph.DrawImage(HourP, -4, -4.5!)
        ' ResetTransform stops the rotations from adding up, so the translation to the centre is
        ' repeated before every hand.
        Graph.ResetTransform()

        Graph.TranslateTransform(45.5, 45.5)
        ' (minutes*60+seconds)*0.1 gives 6 degrees per minute, creeping forward with the seconds.
        Graph.RotateTransform(-90 + (Now.Minute * 60 + Now.Second) * 0.1)
        Graph.DrawImage(MinuteP, -4, -3.5!)
        Graph.ResetTransform()

        Graph.TranslateTransform(45.5, 45.5)
        Graph.RotateTransform(-90 + (Now.Second * 6))
        Graph.DrawImage(SecondP, -4, -4.5!)
        Graph.ResetTransform()

        Graph.TranslateTransform(45.5, 45.5)
        Graph.DrawImage(CenterP, -4.5!, -4.5!)
        Graph.ResetTransform()

        clockI.Image = TMPIMG
    End Sub

    Friend Sub StartPainting()
        Try
            MinuteP = My.Resources.minutehand1.ToBitmap()
            HourP = My.Resources.hourhand1.ToBitmap()
            SecondP = My.Resources.secondshand1.ToBitmap()
            CenterP = My.Resources.center1.ToBitmap()
            ' The timer starts only after all four bitmaps have loaded, so a tick has hands to
            ' draw.
            Timer1.Enabled = True
            Timer1.Start()
        Catch ex As Exception
            ' If loading fails, the message is shown and the control disposes itself instead of
            ' starting the timer.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.Dispose()
        End Try
    End Sub

    Private Sub clockI_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles clockI.DoubleClick
        RaiseEvent DoubleClick(sender, e)

    End Sub

End Class
