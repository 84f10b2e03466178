''' <summary>
''' Pairs a units text box with a numeric up-down so the two read and write as one "units-number"
''' string. Edits to either control set isModified and raise ContentModified, but only after New
''' clears INITLOAD, so values set during InitializeComponent are not counted.
''' </summary>
Friend Class UpDownUnits

#Region "Variables"

    'Marks when an item has been modified
    Friend isModified As Boolean

    'Global variable marking that the initial pane load has been completed. - this prevents the initial changes being recorded
    Private INITLOAD As Boolean = True

#End Region

#Region "Events"

    Public Event ContentModified()

#End Region

#Region "Initialisation"
    Public Sub New()
        'This must remain the first statement in the sub.
        InitializeComponent()

        INITLOAD = False
    End Sub
#End Region

#Region "Properties"

    Public Property Maximum() As Decimal
        Get
            Return nupdValue.Maximum
        End Get
        Set(ByVal value As Decimal)
            nupdValue.Maximum = value
        End Set
    End Property

    Public Property Minimum() As Decimal
        Get
            Return nupdValue.Minimum
        End Get
        Set(ByVal value As Decimal)
            nupdValue.Minimum = value
        End Set
    End Property
    
    Public Property Value() As String
        Get
            ' For example, units "d" and value 3 give "d-3"; the setter splits on the dash to
            ' reverse this.
            Return Me.txtUnits.Text & "-" & Me.nupdValue.Value
        End Get
        Set(ByVal value As String)
            Dim Element As String() = value.Split("-"c)
            ' Assigning a differing part raises that control's change handler, so loading through
            ' this setter marks the control modified.
            Me.txtUnits.Text = Element(0)
            ' CDec throws on non-numeric text, and the up-down rejects a number outside Minimum to
            ' Maximum.
            Me.nupdValue.Value = CDec(Element(1))
        End Set
    End Property

#End Region

#Region "Buttons and menu controls"

    Private Sub butScroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butScroll.Click

        ' Toggles between "d" and "h"; any other text, including empty, becomes "h".
        If txtUnits.Text = "d" Then
            txtUnits.Text = "h"
        ElseIf txtUnits.Text = "h" Then
            txtUnits.Text = "d"
        Else
            txtUnits.Text = "h"
        End If

    End Sub

#End Region

#Region "Controls"

    Private Sub nupdValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdValue.ValueChanged
        If INITLOAD = False Then
            isModified = True
            RaiseEvent ContentModified()
        End If
    End Sub

    Private Sub txtUnits_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnits.TextChanged
        If INITLOAD = False Then
            isModified = True
            RaiseEvent ContentModified()
        End If
    End Sub

#End Region

End Class
