''' <summary>
''' Lists every task of the project chosen when the form was built, lets the user tick rows and
''' delete them from FACTUALDATA.tasks, or save the grid as an HTML table. RefreshContents fills the
''' ListView on load and on Refresh, and both the save and delete handlers then work from that
''' grid's columns and checked rows. All database work goes through the shared ComFun command,
''' connection and reader objects, so only one query may be active on them at a time.
''' </summary>
Friend Class DeletableItems
    Friend Kind As ComFun.ControlType

    Dim q As String
    Dim selectedProject As String
    Friend Sub New(ByVal kind As ComFun.ControlType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Kind = kind
        Me.Text = "Delete selected tasks in " + ComFun.Selected_project
        ' The project is captured once here, so later changes to ComFun.Selected_project don't
        ' affect this form's query or deletions.
        selectedProject = ComFun.Selected_project
        q = "SELECT taskid,project,module,assignedto,createdby, tasktype, summary,taskstatus " + _
            "fROM FACTUALDATA.tasks " + _
            "WHERE   PROJECT = :project order by project,module,taskid"
    End Sub
    Friend Sub RefreshContents()
        Try
            ' Columns are rebuilt from the reader's field names on each refresh, so clearing both
            ' keeps headers and rows from piling up across repeated refreshes.
            ListView1.Items.Clear()
            ListView1.Columns.Clear()
            ComFun.CMD.CommandText = q
            ComFun.CMD.Connection = ComFun.CON
            ComFun.CMD.Parameters.Clear()
            ' The shared command may still hold parameters from other callers, so they are cleared
            ' before binding :project and again after the reader opens.
            ComFun.CMD.Parameters.AddWithValue("project", selectedProject)
            ComFun.RDR = ComFun.CMD.ExecuteReader
            ComFun.CMD.Parameters.Clear()
            Dim i As Integer
            Dim y As Integer

            ComFun.S(ComFun.StatusMessage.Generating_report_for_deletable_items_please_wait)
            For i = 0 To ComFun.RDR.FieldCount - 1
                Me.ListView1.Columns.Add(ComFun.RDR.GetName(i).ToUpper(), ComFun.RDR.GetName(i).ToUpper(), 100)
            Next
            While ComFun.RDR.Read
                ' The first field (taskid) becomes the item text, which the delete handler later
                ' reads back as the row's key.
                Dim LVI As New ListViewItem(ComFun.RDR.Item(0).ToString())


                For y = 1 To Me.ListView1.Columns.Count - 1
                    With LVI.SubItems
                        .Add(ComFun.RDR.Item(y).ToString)
                    End With

                Next

                ' The status is taken from the last column, which relies on taskstatus being last
                ' in the SELECT: eight fields give index 7.
                Dim status As String = ComFun.RDR.Item(ListView1.Columns.Count - 1).ToString.Trim
                ' Each known status maps to an image slot 0–5, and any other value leaves the
                ' item's ImageIndex untouched.
                If status = "UNASSIGNED" Then
                    LVI.ImageIndex = 0
                ElseIf status = "ASSIGNED" Then
                    LVI.ImageIndex = 1
                ElseIf status = "PROGRESS" Then
                    LVI.ImageIndex = 2
                ElseIf status = "CONCERN" Then
                    LVI.ImageIndex = 3
                ElseIf status = "COMPLETE" Then
                    LVI.ImageIndex = 4
                ElseIf status = "INVALID" Then
                    LVI.ImageIndex = 5
                End If
                Me.ListView1.Items.Add(LVI)
            End While

            ComFun.RDR.Close()
            ComFun.RDR.Dispose()
            ComFun.S(ComFun.StatusMessage.Ready_sir)

        Catch ex As Exception
            ' The reader is closed on failure so the shared connection can serve the next command.
            If ComFun.RDR IsNot Nothing Then ComFun.RDR.Close()
            ComFun.DE(ex)
        End Try
    End Sub

    Private Sub butRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefresh.Click
        RefreshContents()
    End Sub

    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Try
            ' Nothing has been loaded yet when there are no columns, so there is no table to
            ' publish.
            If Me.ListView1.Columns.Count = 0 Then Exit Sub
            Dim SFD As New SaveFileDialog
            With SFD
                .Filter = "HTML Files|*.htm"
                .FileName = "Untitled"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End With
            Dim Saveto As String = SFD.FileName
            ComFun.S(ComFun.StatusMessage.Saving_results)
            Dim HP As New ValviTec.Controls.HTMLPublisher
            For i As Integer = 0 To ListView1.Columns.Count - 1
                HP.AddHeader(Me.ListView1.Columns(i).Text)
            Next
            For i As Integer = 0 To ListView1.Items.Count - 1
                Dim CurrentRow As New ValviTec.Controls.HTMLPublisher.DataRow

                For y As Integer = 0 To Me.ListView1.Columns.Count - 1
                    ' SubItem 0 is the item text itself, so y starting at 0 writes taskid as the
                    ' first field, with CR/LF turned into HTML line breaks.
                    CurrentRow.Fields.Add(Me.ListView1.Items(i).SubItems(y).Text.Replace(vbCrLf, "<BR />").Trim)
                Next
                HP.AddRow(CurrentRow)
            Next
            HP.LineNumbering = True
            HP.PublishFile(Saveto)
            ComFun.S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            ComFun.DE(ex)
        End Try


    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        ' Ticking or unticking the box sets every row's check to match, so it drives what
        ' butRemove will delete.
        If chkSelectAll.Checked = True Then
            For i As Integer = 0 To Me.ListView1.Items.Count - 1
                Me.ListView1.Items(i).Checked = True
            Next
        Else
            For i As Integer = 0 To Me.ListView1.Items.Count - 1
                Me.ListView1.Items(i).Checked = False
            Next

        End If

    End Sub

    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        Try
            If Me.ListView1.CheckedItems.Count = 0 Then Exit Sub
            Dim q As String = ""
            ComFun.S(ComFun.StatusMessage.Deleting_task)
            q = "DELETE FROM FACTUALDATA.TASKS WHERE TASKID={0}"
            ' One DELETE runs per checked row, keyed by the row's trimmed task id, and an
            ' exception stops the loop with earlier rows already deleted.
            For i As Integer = 0 To Me.ListView1.CheckedItems.Count - 1
                ComFun.CMD.CommandText = String.Format(q, ListView1.CheckedItems(i).Text.Trim)
                ComFun.CMD.Connection = ComFun.CON
                ComFun.CMD.ExecuteNonQuery()
            Next
            ' Only the main window's task list is reloaded, and this grid keeps showing the
            ' removed rows until Refresh is pressed.
            ComFun.newMain.RefreshTasks()
            ComFun.S(ComFun.StatusMessage.Ready_sir)
        Catch ex As Exception
            ComFun.DE(ex)
        End Try
    End Sub

    Private Sub DeletableItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.RefreshContents()
    End Sub
End Class
