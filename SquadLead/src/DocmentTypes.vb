' Maintains the per-project list of document types and their sequence numbers, stored in the
' FACTUALDATA.PROJDOCTYPES table. LoadDoctypes fills the list box, and the add, modify and delete
' handlers write to the table. They then either reload the list or append to it. Every database
' call goes through the shared CMD, CON and RDR objects, so each handler clears the parameters
' before and after running its command. Selecting a list entry copies its type and sequence number
' into the edit controls, and the modify handler reads the number from there.
Imports Npgsql
Class DocmentTypes


    ''' <summary>
    ''' Exits before clearing when FH.DocumentsAndMeetings is False, so the list keeps whatever it
    ''' already held. Rows arrive sorted by SEQNO.
    ''' </summary>
    Private Sub LoadDoctypes()
        Try
            If FH.DocumentsAndMeetings = False Then Exit Sub
            lstDocTypes.Items.Clear()
            S(StatusMessage.Getting_documenttypes)

            Dim str As String
            str = "SELECT DOCUMENTTYPE,SEQNO FROM FACTUALDATA.PROJDOCTYPES WHERE PROJECT=@project ORDER BY SEQNO  "

            CMD.CommandText = str
            CMD.Parameters.Clear()
            ' A Nothing project is sent as an empty string, so the query matches project ""
            ' instead of binding a null.
            CMD.Parameters.AddWithValue("@project", If(Selected_project, ""))
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            CMD.Parameters.Clear()
            While RDR.Read
                ' Each entry is stored as "type#seqno", e.g. "Minutes#3"; the other handlers take
                ' the type name before the last "#" and the sequence number after it.
                lstDocTypes.Items.Add(RDR(0).ToString & "#" & RDR(1).ToString)
            End While
            ' The reader must be closed before the shared command and connection run another
            ' statement, because Npgsql allows only one open reader per connection.
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub butAddNewDoctype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddNewDoctype.Click
        Try
            S(StatusMessage.Adding_new_document_type)
            Dim str As String
            ' VALUES is positional, so the three values must follow the table's column order:
            ' project, document type, then sequence number.
            str = "INSERT INTO FACTUALDATA.PROJDOCTYPES VALUES(@project,@doctype,{0})"
            CMD.CommandText = String.Format(str, NumericUpDown1.Value)
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", If(Selected_project, ""))
            CMD.Parameters.AddWithValue("@doctype", txtNewDoctype.Text.Trim)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' Appending without a reload puts the new entry at the end of the list, whatever its
            ' sequence number, until LoadDoctypes runs again.
            lstDocTypes.Items.Add(txtNewDoctype.Text.Trim & "#" & NumericUpDown1.Value)
            txtNewDoctype.Clear()
            txtNewDoctype.Focus()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butDeleteDoctype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteDoctype.Click
        Try
            If lstDocTypes.SelectedItem Is Nothing Then Exit Sub
            If ConfirmDelete(ItemType.Module_documenttype) = False Then Exit Sub
            S(StatusMessage.Deleting_document_type)
            Dim str As String
            str = "DELETE FROM FACTUALDATA.PROJDOCTYPES WHERE DOCUMENTTYPE=@doctype AND PROJECT=@project"
            CMD.CommandText = str
            CMD.Parameters.Clear()
            ' The type name is the text before the last "#", so "A#B#2" yields "A#B".
            CMD.Parameters.AddWithValue("@doctype", lstDocTypes.Text.Substring(0, lstDocTypes.Text.LastIndexOf("#")))
            CMD.Parameters.AddWithValue("@project", If(Selected_project, ""))
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()

            ' Removes the project's documents of the deleted type as well, so no PROJDOCS rows
            ' keep pointing to it.
            str = "DELETE FROM FACTUALDATA.PROJDOCS WHERE DOCUMENTTYPE=@doctype AND PROJECT=@project"
            CMD.CommandText = str
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@doctype", lstDocTypes.Text.Substring(0, lstDocTypes.Text.LastIndexOf("#")))
            CMD.Parameters.AddWithValue("@project", If(Selected_project, ""))
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            LoadDoctypes()
            ' Selecting the first entry raises SelectedIndexChanged, which refills the edit
            ' controls from that entry.
            If lstDocTypes.Items.Count > 0 Then lstDocTypes.SelectedIndex = 0
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub lstDocTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDocTypes.SelectedIndexChanged
        Try
            If lstDocTypes.SelectedItem Is Nothing Then Exit Sub
            txtNewDoctype.Text = lstDocTypes.Text.Substring(0, lstDocTypes.Text.LastIndexOf("#"))
            ' The text after the last "#" is converted to the up-down's value, so "Minutes#3" sets
            ' it to 3.
            NumericUpDown1.Value = lstDocTypes.Text.Substring(lstDocTypes.Text.LastIndexOf("#") + 1)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butModifyDoctype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModifyDoctype.Click
        Try
            If lstDocTypes.SelectedItem Is Nothing Then Exit Sub
            S(StatusMessage.Updating_document_type_seq_no)
            Dim str As String
            ' Only SEQNO changes. The type comes from the selected entry, not the text box, so
            ' editing the text box does not rename anything.
            str = "UPDATE FACTUALDATA.PROJDOCTYPES SET SEQNO={0} WHERE PROJECT=@project  AND DOCUMENTTYPE=@doctype"
            CMD.CommandText = String.Format(str, NumericUpDown1.Value)
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", If(Selected_project, ""))
            CMD.Parameters.AddWithValue("@doctype", lstDocTypes.Text.Substring(0, lstDocTypes.Text.LastIndexOf("#")))
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' Reloading re-sorts the list by the new sequence numbers.
            LoadDoctypes()
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub


    Private Sub DocumentTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDoctypes()
    End Sub

    Private Sub pnlDocs_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDocs.Paint

    End Sub

    Private Sub DocumentTypes_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error while repositioning the panel is ignored.
        On Error Resume Next
        ' Centres the panel on the form. For example, a form 800 wide with a panel 200 wide gives
        ' X = 800/2 − 200/2 = 300.
        pnlDocs.Location = New Point(Me.Width / 2 - pnlDocs.Width / 2, Me.Height / 2 - pnlDocs.Height / 2)
    End Sub
End Class
