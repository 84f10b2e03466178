''' <summary>
''' A dialog where the logged-in user adds, edits and deletes labelled rich-text entries stored in
''' FACTUALDATA.CUSTOMTEXT. On load it fills lstCustomText with the labels of that user's rows.
''' Picking a label reads its row back into the label box, the RTF editor and the generic check box.
''' Add, modify and delete all reuse the shared CMD object, clearing its parameters before binding
''' their own, and each ends by calling newMain.LoadCustomValues so that form reloads after the
''' change.
''' </summary>
Friend Class CustomText

#Region " ---------LOCAL VARIABLES ------------------------------------"
#Region " ---------SYNCHRONOUS VIEW VARIABLES -------------------------"


#End Region
#End Region

    ''' <summary>
    ''' Setting DialogResult before Close lets code that opened the form with ShowDialog read which
    ''' button ended it.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub butAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butAdd.Click
        Try
            S(StatusMessage.Adding_new_custom_value)
            Dim SQL As String
            ' A label is required because later lookups, updates and deletes find the row by user
            ' and label.
            If EY(txtLabel) Then
                MsgBox("Label is empty, add one", MsgBoxStyle.Critical, Nothing)
                Exit Sub
            End If
            ' Nothing here checks that the label is new, so modify and delete would act on every
            ' row sharing this user and label.
            SQL = "INSERT INTO FACTUALDATA.CUSTOMTEXT(PROJECT,USERID,LABEL,TEXT,ISGENERIC) " _
                & "VALUES(:PROJECT,:USERID,:LABEL,:TEXT,:ISGENERIC)"
            CMD.Parameters.Clear()
            With CMD.Parameters
                .AddWithValue("PROJECT", Selected_project)
                .AddWithValue("USERID", WHOLOGGEDIN)
                .AddWithValue("LABEL", txtLabel.Text.Trim)
                .AddWithValue("TEXT", NpgsqlTypes.NpgsqlDbType.Bytea)
                ' The RTF is stored rather than plain text so formatting survives; DecompressBytes
                ' reverses this when a label is selected.
                CMD.Parameters("TEXT").Value = CompressBytes(txtText.Rtf)
                .AddWithValue("ISGENERIC", chkIsGeneric.Checked)
            End With
            CMD.CommandText = SQL
            CMD.ExecuteNonQuery()
            ' The list is updated locally with the same trimmed label that was saved, so selecting
            ' it later matches the stored row.
            lstCustomText.Items.Add(txtLabel.Text.Trim)
            txtText.Clear()
            txtLabel.Clear()
            txtLabel.Focus()
            CMD.Parameters.Clear()
            newMain.LoadCustomValues()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub CustomText_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            S(StatusMessage.Getting_custom_values)
            Dim SQL As String
            SQL = "SELECT LABEL " _
                & " FROM FACTUALDATA.CUSTOMTEXT WHERE USERID=:USERID"
            ' Only the current user's rows are listed, whatever project they were saved under.
            CMD.CommandText = SQL
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("USERID", WHOLOGGEDIN)
            RDR = CMD.ExecuteReader
            While RDR.Read
                lstCustomText.Items.Add(RDR(0).ToString.Trim)
            End While
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub lstCustomText_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
                                                   Handles lstCustomText.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared, and then there is nothing
        ' to load.
        If lstCustomText.SelectedItem Is Nothing Then Exit Sub
        Try
            S(StatusMessage.Getting_custom_values)
            Dim SQL As String
            SQL = "SELECT LABEL,TEXT,ISGENERIC " _
                & " FROM FACTUALDATA.CUSTOMTEXT WHERE USERID=:USERID" _
                & " AND LABEL=:OLDLABEL"
            CMD.CommandText = SQL
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("USERID", WHOLOGGEDIN)
            CMD.Parameters.AddWithValue("OLDLABEL", lstCustomText.SelectedItem.ToString)
            RDR = CMD.ExecuteReader
            ' If several rows share the label, the boxes end up holding the last row read.
            While RDR.Read
                txtLabel.Text = RDR(0).ToString.Trim
                ' The TEXT column must come back as a byte array for this cast to succeed.
                txtText.Rtf = DecompressBytes(CType(RDR(1), Byte()))
                chkIsGeneric.Checked = CBool(RDR(2))
            End While
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butModify_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butModify.Click
        If lstCustomText.SelectedItem Is Nothing Then Exit Sub
        Try
            S(StatusMessage.Modifying_custom_value)
            Dim SQL As String
            SQL = "UPDATE FACTUALDATA.CUSTOMTEXT SET LABEL=:LABEL,TEXT=:TEXT,ISGENERIC=:ISGENERIC" _
                & " WHERE USERID=:USERID" _
                & " AND LABEL=:OLDLABEL"
            CMD.CommandText = SQL
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("LABEL", txtLabel.Text.Trim)
            CMD.Parameters.Add("TEXT", NpgsqlTypes.NpgsqlDbType.Bytea)
            CMD.Parameters("TEXT").Value = CompressBytes(txtText.Rtf)
            CMD.Parameters.AddWithValue("ISGENERIC", chkIsGeneric.Checked)
            CMD.Parameters.AddWithValue("USERID", WHOLOGGEDIN)
            ' The list entry still holds the label from before editing, so a row whose label was
            ' changed in txtLabel is still found.
            CMD.Parameters.AddWithValue("OLDLABEL", lstCustomText.SelectedItem.ToString)
            CMD.ExecuteNonQuery()
            ' Replacing the list entry with the new label keeps the next lookup or delete matching
            ' the renamed row.
            lstCustomText.Items(lstCustomText.SelectedIndex) = txtLabel.Text.Trim
            txtLabel.Clear()
            txtText.Clear()
            CMD.Parameters.Clear()
            newMain.LoadCustomValues()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butDelete.Click
        If lstCustomText.SelectedItem Is Nothing Then Exit Sub
        Try
            ' The user is asked to confirm before any SQL is prepared or run.
            If Not ConfirmDelete(ItemType.Custom_menu_value) Then Exit Sub
            Dim SQL As String = "DELETE FROM FACTUALDATA.CUSTOMTEXT " _
                & " WHERE USERID=:USERID" _
                & " AND LABEL=:OLDLABEL"
            S(StatusMessage.Deleting_custom_value)
            CMD.CommandText = SQL
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("USERID", WHOLOGGEDIN)
            CMD.Parameters.AddWithValue("OLDLABEL", lstCustomText.SelectedItem.ToString)

            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' This runs only after the delete succeeded, because an exception from ExecuteNonQuery
            ' jumps to the Catch and leaves the list unchanged.
            lstCustomText.Items.RemoveAt(lstCustomText.SelectedIndex)
            txtLabel.Clear()
            txtText.Clear()
            newMain.LoadCustomValues()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub CustomText_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Any error while moving the panel is skipped so resizing never raises.
        On Error Resume Next
        ' Centres Panel1 in the form, for example an 800-wide form and a 300-wide panel give an x
        ' of 400 - 150 = 250.
        Panel1.Location = New Point(Me.Width / 2 - Panel1.Width / 2, _
                                    Me.Height / 2 - Panel1.Height / 2)
    End Sub
End Class
