''' <summary>
''' A calendar day cell holding a day-number label, an item list and a check box, which recolours
''' itself from its day type and holiday flag and raises DaySelected when clicked while not
''' selected. The DayType setter is where colours and check-box visibility are applied, so the
''' colour, DayPOP and IsHoliday setters assign DayType to itself to repaint. With DayPOP on,
''' hovering over the list grows the cell in steps toward one and a half times MySize, using the
''' steps SetDefaultSize computes, and leaving snaps it back to MySize and MyLoc. The caller must
''' therefore set MySize, MyLoc and call SetDefaultSize before hovering can work.
''' </summary>
Class Daybox
    Dim _daytype As Enumerators.TypeofDay
    Dim _prevnextMonth As Boolean
    Dim _selected As Boolean
    Dim _index As Integer
    Dim _IsHoliday As Boolean
    Dim _HolidayColor As Color = Color.Yellow
    Dim _CompleteColor As Color = Color.Cyan
    Dim _IncompleteColor As Color = Color.Red
    Dim _PrevNextMonthColor As Color = Color.LightGray
    Dim _CurrentMonthColor As Color = Color.White
    Dim _DayPop As Boolean = True
    Public Event DaySelected(ByVal dayno As Integer, ByVal dtype As Enumerators.TypeofDay)
    Public Event DayKeyDown(ByVal sender As Daybox, ByVal e As KeyEventArgs)
    ''' <summary>
    ''' MyLoc and MySize are the cell's resting place and size: growth is measured from them and
    ''' both shrinking and unchecking chkMakebig restore them.
    ''' </summary>
    Public MyLoc As Point
    Public MySize As Size
    Public Event GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim SelectThruPgm As Boolean
    Public CompleteStatus As Object
    ''' <summary>
    ''' BigWd and BigHt are the target grown size; deltaW and deltaH are the growth per animation
    ''' step and breakupValW is the number of steps.
    ''' </summary>
    Dim BigWd As Integer
    Dim BigHt As Integer
    Dim deltaW As Single = 0
    Dim breakupValW As Integer = 10
    Dim deltaH As Single = 0

    Public Property DayPOP() As Boolean
        Get
            Return _DayPop
        End Get
        Set(ByVal Value As Boolean)
            _DayPop = Value
            ' Reassigning DayType reruns its setter, so the check box is shown or hidden to match
            ' the new DayPOP value.
            DayType = DayType
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal Value As Boolean)
            _selected = Value
            If Value Then
                ' The first image in ImageList1 marks the selected day, and focusing the list lets
                ' its key presses reach DayKeyDown.
                lblDayno.Image = Me.ImageList1.Images(0)
                If lstItems IsNot Nothing Then lstItems.Focus()
            Else
                lblDayno.Image = Nothing
            End If
        End Set
    End Property


    Public Property HolidayColor() As Color
        Get
            Return _HolidayColor
        End Get
        Set(ByVal Value As Color)
            _HolidayColor = Value
            ' Reassigning True repaints with the new colour; a cell that is not a holiday is left
            ' alone.
            If Me.IsHoliday Then Me.IsHoliday = True
        End Set
    End Property

    Public Property CurrentMonthColor() As Color
        Get
            Return _CurrentMonthColor
        End Get
        Set(ByVal Value As Color)
            _CurrentMonthColor = Value
            If DayType = Enumerators.TypeofDay.CurrentMonth Then DayType = DayType
        End Set
    End Property

    Public Property PrevNextMonthColor() As Color
        Get
            Return _PrevNextMonthColor
        End Get
        Set(ByVal Value As Color)
            _PrevNextMonthColor = Value
            If DayType = Enumerators.TypeofDay.PrevMonth Or DayType = Enumerators.TypeofDay.NextMonth Then DayType = DayType
        End Set
    End Property


    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property

    Public Property Day() As Integer
        Get
            ' The day number lives only in the label text and is converted to Integer on read, so
            ' the label must hold digits.
            Return lblDayno.Text
        End Get
        Set(ByVal Value As Integer)
            lblDayno.Text = Value
        End Set
    End Property

    Public Property PrevOrNextMonth() As Boolean
        Get
            Return _prevnextMonth
        End Get
        Set(ByVal Value As Boolean)
            _prevnextMonth = Value
        End Set
    End Property

    Public Property DayType() As Enumerators.TypeofDay
        Get
            Return _daytype
        End Get
        Set(ByVal Value As Enumerators.TypeofDay)
            _daytype = Value
            ' Before the designer has created the child controls, only the value is stored and no
            ' colour is applied.
            If lstItems Is Nothing Then Exit Property
            Select Case Value
                Case Enumerators.TypeofDay.PrevMonth, Enumerators.TypeofDay.NextMonth
                    lstItems.BackColor = _PrevNextMonthColor
                    lblDayno.BackColor = _PrevNextMonthColor
                    chkMakebig.BackColor = _PrevNextMonthColor
                    ' Unchecking first lets CheckedChanged put the cell back at MySize and MyLoc,
                    ' so an adjacent-month cell cannot stay filling the parent.
                    If chkMakebig.Checked Then chkMakebig.Checked = False
                    chkMakebig.Hide()
                Case Enumerators.TypeofDay.CurrentMonth
                    lstItems.BackColor = _CurrentMonthColor
                    ' The holiday colour goes only on the label and check box; the list keeps the
                    ' month colour.
                    lblDayno.BackColor = If(_IsHoliday, _HolidayColor, _CurrentMonthColor)
                    chkMakebig.BackColor = If(_IsHoliday, _HolidayColor, _CurrentMonthColor)
                    If Not DayPOP Then chkMakebig.Show() Else chkMakebig.Hide()
            End Select
        End Set
    End Property

    Public Property IsHoliday() As Boolean
        Get
            Return _IsHoliday
        End Get
        Set(ByVal Value As Boolean)
            _IsHoliday = Value
            If Value Then
                lblDayno.BackColor = _HolidayColor
                chkMakebig.BackColor = _HolidayColor
            Else
                DayType = DayType
            End If
        End Set
    End Property


    Public Sub SetDefaultSize()
        ' Integer times 3 divided by 2 gives a Double that is rounded on assignment; a MySize of
        ' 96 by 84 gives 144 by 126.
        BigWd = MySize.Width * 3 / 2
        BigHt = MySize.Height * 3 / 2
        breakupValW = 10
        deltaW = 0
        ' The loop runs while deltaW truncates to zero, and breakupValW is left at the divisor
        ' that gave it. Example: 144 by 126 at both sizes gives deltaW 72/10 = 7.2, leaves
        ' breakupValW at 10, and gives deltaH 63/10 = 6.3.
        Do While Int(deltaW) = 0
            ' The gap is measured from the current Size, so this must run while the cell is at
            ' rest. A width gap of 5 tries 5/10 up to 5/5, which is 1, and ends with breakupValW
            ' at 5 and one pixel per step.
            deltaW = (BigWd - Me.Size.Width) / breakupValW
            breakupValW -= 1
        Loop
        ' Undoes the last decrement so breakupValW is the divisor that produced deltaW.
        breakupValW += 1
        ' Height uses the same step count, so both dimensions reach full size on the same step.
        deltaH = (BigHt - Me.Size.Height) / breakupValW
    End Sub
    Private Sub lstItems_Mouseenter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.MouseEnter
        ' Growing only from MySize stops a second growth while the cell is already enlarged.
        If DayPOP AndAlso Me.Size = MySize Then AlterSize(True)
    End Sub

    ''' <summary>
    ''' Growth runs xi from 0 to breakupValW, so the last size is MySize plus breakupValW steps,
    ''' close to BigWd by BigHt.
    ''' </summary>
    Private Sub AlterSize(ByVal big As Boolean)
        If big Then
            Me.BringToFront()
            'Validate that the 42 control array doesn;t go out of screen boundaries
            'From index ctrl 35
            For xi As Integer = 0 To breakupValW 'Make big slowly ( Animate )
                Me.Size = New Size(MySize.Width + (xi * deltaW), MySize.Height + (xi * deltaH))
                ' Index places the cell in a 7 by 6 grid numbered row by row; edge cells keep
                ' their outer edge fixed and grow inward, and the rest grow around their centre.
                ' For index 41 at xi 10 with steps 7.2 and 6.3, the cell moves 72 left and 63 up.
                Select Case Index
                    Case 0 'Top Left corner
                        Me.Location = New Point(MyLoc.X, MyLoc.Y)
                    Case 1, 2, 3, 4, 5
                        Me.Location = New Point(MyLoc.X - ((xi * deltaW) / 2), MyLoc.Y)
                    Case 6 'Top Right corner
                        Me.Location = New Point(MyLoc.X - (xi * deltaW), MyLoc.Y)
                    Case 13, 20, 27, 34  'Right side before bottom right corner
                        Me.Location = New Point(MyLoc.X - (xi * deltaW), MyLoc.Y - ((xi * deltaH) / 2))
                    Case 7, 14, 21, 28  'Left side after first top left corner
                        Me.Location = New Point(MyLoc.X, MyLoc.Y - ((xi * deltaH) / 2))
                    Case 35 'Bottom left corner
                        Me.Location = New Point(MyLoc.X, MyLoc.Y - (xi * deltaH))
                    Case 36, 37, 38, 39, 40   'Bottom row
                        Me.Location = New Point(MyLoc.X - ((xi * deltaW) / 2), MyLoc.Y - (xi * deltaH))
                    Case 41 'Bottom Right corner
                        Me.Location = New Point(MyLoc.X - (xi * deltaW), MyLoc.Y - (xi * deltaH))
                    Case Else
                        Me.Location = New Point(MyLoc.X - ((xi * deltaW) / 2), MyLoc.Y - ((xi * deltaH) / 2))
                End Select
                ' Each step blocks the UI thread for 5 ms, so 11 steps hold the form for at least
                ' 55 ms.
                System.Threading.Thread.Sleep(5)
            Next
        Else
            ' Shrinking is a single jump with no animation.
            Me.Size = MySize
            Me.Location = MyLoc
        End If
    End Sub

    Private Sub lstItems_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.MouseLeave
        ' Mono raises MouseLeave and MouseEnter as the list is resized under a still pointer, so the
        ' cell shrinks only once the pointer is off the list, and grows only from its own size.
        If DayPOP AndAlso Not lstItems.ClientRectangle.Contains(lstItems.PointToClient(Cursor.Position)) Then AlterSize(False)
    End Sub

    Public Sub lstItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.Click
        ' A click on an already selected day raises nothing.
        If Not Selected Then RaiseEvent DaySelected(Day, DayType)
    End Sub

    Private Sub lblDayno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDayno.Click
        If Not Selected Then RaiseEvent DaySelected(Day, DayType)
    End Sub

    Private Sub lstItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstItems.KeyDown
        ' Passing the cell itself lets a listener tell which cell received the key.
        RaiseEvent DayKeyDown(Me, e)
    End Sub

    Private Sub lstItems_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstItems.MouseClick
    End Sub

    Private Sub lstItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstItems.MouseDown
        ' MouseDown raises the same event before Click does, so a listener that sets Selected
        ' keeps Click from raising it a second time.
        If Not Selected Then RaiseEvent DaySelected(Day, DayType)
    End Sub

    Private Sub Daybox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub chkMakebig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMakebig.CheckedChanged
        If chkMakebig.Checked Then
            ' The cell fills its parent from the origin while MySize and MyLoc stay unchanged, so
            ' unchecking returns it exactly; a Parent is required here.
            Me.Size = Me.Parent.Size
            Me.Location = New Point(0, 0)
            Me.BringToFront()
        Else
            Me.Size = MySize
            Me.Location = MyLoc

        End If
    End Sub

    Private Sub chkMakebig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMakebig.Click
        If Not Selected Then RaiseEvent DaySelected(Day, DayType)
    End Sub

    Private Sub Daybox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
