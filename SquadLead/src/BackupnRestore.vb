' Lets the user pick tables for backup or restore and then copies each chosen table in the
' FACTUALDATA schema into its "_BKP" partner, or from its "_bkp" partner back into it; it can also
' VACUUM the database. Each direction has its own pair of list boxes, and the add and remove
' buttons move names between the available list and the chosen list. The backup and restore
' buttons read only the chosen lists. Database work uses the shared CON connection and CMD
' command, progress goes to S and txtLog, and every handler passes exceptions to DE.
Imports System.Windows.Forms.ImageList
Imports System.Windows.Forms.ToolTip

Class BackupnRestore
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Try
            If lstAvtables.SelectedItems Is Nothing Then Exit Sub
            Dim i As Integer
            ' The upper bound is fixed at the first selection count. Each pass moves the first
            ' selected item and removes it by its index, which drops it from the selection, so
            ' index 0 reaches the next one. For example, with items 2 and 5 selected, pass one
            ' moves item 2, and the old item 5, now at index 4, becomes SelectedIndices(0).
            For i = 0 To lstAvtables.SelectedItems.Count - 1
                lstAstables.Items.Add(lstAvtables.SelectedItems(0))
                lstAvtables.Items.RemoveAt(lstAvtables.SelectedIndices(0))
            Next
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        Try
            If lstAstables.SelectedItems.Count = 0 Then Exit Sub
            Dim i As Integer
            ' Same move-and-remove pattern as the add handler, in the opposite direction.
            For i = 0 To lstAstables.SelectedItems.Count - 1
                lstAvtables.Items.Add(lstAstables.SelectedItems(0))
                lstAstables.Items.RemoveAt(lstAstables.SelectedIndices(0))
            Next
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub butAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd1.Click
        Try
            If lstAvtables1.SelectedItems Is Nothing Then Exit Sub
            Dim i As Integer
            ' Same pattern for the restore lists, moving backup table names into the chosen list.
            For i = 0 To lstAvtables1.SelectedItems.Count - 1
                lstAstables1.Items.Add(lstAvtables1.SelectedItems(0))
                lstAvtables1.Items.RemoveAt(lstAvtables1.SelectedIndices(0))
            Next
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butRemove1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove1.Click
        Try
            If lstAstables1.SelectedItems.Count = 0 Then Exit Sub
            Dim i As Integer
            For i = 0 To lstAstables1.SelectedItems.Count - 1
                lstAvtables1.Items.Add(lstAstables1.SelectedItems(0))
                lstAstables1.Items.RemoveAt(lstAstables1.SelectedIndices(0))
            Next
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub butBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBackup.Click
        ' Declared outside the Try so the Catch can reach it. It is reset to Nothing after each
        ' commit, so the Catch rolls back only a transaction that has not committed.
        Dim tr As Npgsql.NpgsqlTransaction = Nothing
        Try
            ' An empty chosen list exits before the confirmation prompt is shown.
            If lstAstables.Items.Count = 0 Then Exit Sub
            If MsgBox("This would clear backup tables and put the current table content into them. Do you want to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Dim i As Integer
            ' Tables are cleared and refilled one at a time, each in its own transaction. An
            ' exception stops the loop and rolls back the failing table, so earlier tables stay done.
            For i = 0 To lstAstables.Items.Count - 1
                S(StatusMessage.Backingup_tables)
                tr = CON.BeginTransaction
                ' The table name is joined straight into the SQL. For an item "orders", this
                ' empties FACTUALDATA.orders_BKP and then refills it with SELECT * from
                ' FACTUALDATA.orders, so both tables need matching column order and types.
                ' PostgreSQL folds unquoted names to lower case, so "_BKP" here and "_bkp" in the
                ' restore name the same table.
                CMD.CommandText = "DELETE FROM FACTUALDATA." & lstAstables.Items(i) & "_BKP"
                CMD.Connection = CON
                CMD.ExecuteNonQuery()
                CMD.CommandText = "INSERT INTO FACTUALDATA." & lstAstables.Items(i) & "_BKP SELECT * FROM FACTUALDATA." &
                                  lstAstables.Items(i)
                CMD.Connection = CON
                CMD.ExecuteNonQuery()
                tr.Commit()
                tr = Nothing
                ' Each log line is written only after its table's transaction commits, so the log
                ' shows how far a run got.
                txtLog.Text += "Successfully cleared " & lstAstables.Items(i) & "_bkp" & vbCrLf
                txtLog.Text += "Successfully backedup " & lstAstables.Items(i) + vbCrLf
            Next
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            DE(ex)
        End Try
    End Sub
    Private Sub butRestoretables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRestoretables.Click
        Dim tr As Npgsql.NpgsqlTransaction = Nothing
        Try
            If lstAstables1.Items.Count = 0 Then Exit Sub
            If MsgBox("This would clear current tables and restore the backup table content into them. Do you want to proceed?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Dim i As Integer
            For i = 0 To lstAstables1.Items.Count - 1
                S(StatusMessage.Restoring_tables)
                tr = CON.BeginTransaction
                ' Taking the text before "_bkp" gives the live table name, so "orders_bkp" becomes
                ' "orders". Split matches case-sensitively here, so list items must use the
                ' lower-case suffix.
                CMD.CommandText = "DELETE FROM FACTUALDATA." & Split(CStr(lstAstables1.Items(i)), "_bkp")(0)
                CMD.Connection = CON
                CMD.ExecuteNonQuery()
                ' The live table is filled from the backup table under its full listed name.
                CMD.CommandText = "INSERT INTO FACTUALDATA." & Split(CStr(lstAstables1.Items(i)), "_bkp")(0) &
                                  " SELECT * FROM FACTUALDATA." & lstAstables1.Items(i)
                CMD.Connection = CON
                CMD.ExecuteNonQuery()
                tr.Commit()
                tr = Nothing
                txtLog.Text += "Successfully cleared " & Split(CStr(lstAstables1.Items(i)), "_bkp")(0) & vbCrLf
                txtLog.Text += "Successfully restored " & Split(CStr(lstAstables1.Items(i)), "_bkp")(0) & vbCrLf
            Next
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            DE(ex)
        End Try
    End Sub

    Private Sub butVacuum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVacuum.Click
        Try
            S(StatusMessage.Compressing_database)
            ' VACUUM runs without an explicit transaction, which PostgreSQL requires for this
            ' command. It uses whatever connection CMD was last given.
            CMD.CommandText = "VACUUM"
            CMD.ExecuteNonQuery()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
End Class
