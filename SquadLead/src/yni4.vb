''' <summary>
''' Groups four YesNoIndicator controls under one enable flag: CanDo shows or hides all four and
''' switches the background colour, while SetProp fills them from four booleans.
''' </summary>
Friend Class yni4
    Dim _CanDo As Boolean
    Friend Property CanDo() As Boolean
        Get
            Return Me._CanDo
        End Get
        Set(ByVal value As Boolean)
            ' Changing CanDo leaves the indicators' Yes values as they were, so call SetProp
            ' afterwards to bring them in line with the new state.
            Me._CanDo = value
            Me.YesNoIndicator1.Visible = value
            Me.YesNoIndicator2.Visible = value
            Me.YesNoIndicator3.Visible = value
            Me.YesNoIndicator4.Visible = value
            If value Then
                Me.BackColor = SystemColors.ButtonFace
            Else
                Me.BackColor = SystemColors.ControlDark
            End If
        End Set
    End Property
    ''' <summary>
    ''' V, A, M and D go to indicators 1 to 4 in that order; when CanDo is false, SetProp(True,
    ''' True, False, True) still sets all four to false.
    ''' </summary>
    Friend Sub SetProp(ByVal V As Boolean, ByVal A As Boolean, ByVal M As Boolean, ByVal D As Boolean)
        If Me.CanDo Then
            Me.YesNoIndicator1.Yes = V
            Me.YesNoIndicator2.Yes = A
            Me.YesNoIndicator3.Yes = M
            Me.YesNoIndicator4.Yes = D
        Else
            Me.YesNoIndicator1.Yes = False
            Me.YesNoIndicator2.Yes = False
            Me.YesNoIndicator3.Yes = False
            Me.YesNoIndicator4.Yes = False
        End If
    End Sub
End Class
