''' <summary>
''' Dialog that collects a value for one variable and turns it into SQL literal text in
''' VarValReturn, chosen by Vartype: quoted comma-separated strings, comma-separated
''' invariant-culture numbers, or a quoted date or timestamp. The caller sets varDes and Vartype
''' before showing it. Load shows either the text box or the date picker. OK, or Enter through
''' KeyDown, then builds the text and closes the dialog unless a number fails to parse.
''' </summary>
Friend Class VariableValues
    Friend varDes As String
    Friend Vartype As  VarFun

    ''' <summary>
    ''' TFormat and DFormat serve both as the picker's display format and as the format of the
    ''' returned literal, so the user sees what is sent.
    ''' </summary>
    Friend TFormat, DFormat

    Public Sub New()
        TFormat = "yyyy-MM-dd HH:mm:ss"
        DFormat = "yyyy-MM-dd"
        InitializeComponent()
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = DialogResult.OK
        Select Case Vartype
            Case VarFun.CHARLIST
                ' Each line becomes one item; splitting on CR leaves the LF of a CRLF pair at the
                ' start of the next item, which Replace removes, so lines "a" and "b'c" give
                ' 'a','b''c'.
                Dim st() As String = txtInput.Text.Split(vbCr)
                Dim StrReturn As String = ""
                For i As Integer = 0 To st.GetUpperBound(0)
                    StrReturn &= "'" & st(i).Replace(vbLf, "").Replace("'", "''") & "',"
                Next
                ' Split yields at least one item, so there is always a trailing comma to drop; an
                ' empty box gives ''.
                StrReturn = StrReturn.Substring(0, StrReturn.Length - 1)
                VarValReturn = StrReturn
            Case VarFun.DATETYPE : VarValReturn = "'" & Format(dtpDate.Value, DFormat) & "'"
            Case VarFun.TIMESTAMP : VarValReturn = "'" & Format(dtpDate.Value, TFormat) & "'"
            Case VarFun.NUMLIST
                Dim st() As String = txtInput.Text.Split(vbCr)
                Dim StrReturn As String = ""
                For i As Integer = 0 To st.GetUpperBound(0)
                    Dim entry As String = st(i).Replace(vbLf, "").Trim()
                    ' Blank lines are skipped, so an empty box yields an empty string.
                    If entry.Length > 0 Then
                        Dim num As Decimal
                        If Not Decimal.TryParse(entry, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, num) Then
                            MsgBox("Please provide numbers only, one per line.", MsgBoxStyle.Exclamation)
                            ' Resetting DialogResult to None and leaving before Close keeps the
                            ' dialog open for correction.
                            DialogResult = DialogResult.None
                            Exit Sub
                        End If
                        ' Re-emitting the parsed value in invariant culture normalises input such
                        ' as 1e3 to 1000.
                        entry = num.ToString(System.Globalization.CultureInfo.InvariantCulture)
                        StrReturn &= "" & entry & ","
                    End If
                Next
                StrReturn = StrReturn.TrimEnd(","c)
                VarValReturn = StrReturn
        End Select


        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub VarVal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then OK_Button_Click(sender, e)

    End Sub

    Private Sub VarVal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub

    Private Sub VarVal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        S(StatusMessage.Select_values_for_variables)
        Label1.Text = "&Provide the value(s) for " & varDes

        ' dtpDate stays visible in both date branches; only the text box is hidden.
        If Vartype = VarFun.TIMESTAMP Then
            txtInput.Visible = False
            dtpDate.CustomFormat = TFormat
        ElseIf Vartype = VarFun.DATETYPE Then
            dtpDate.CustomFormat = DFormat
            txtInput.Visible = False
        Else
            txtInput.Visible = True
            dtpDate.Visible = False
        End If

        S(StatusMessage.Ready_sir)
    End Sub
End Class
