''' <summary>
''' Lists, adds and removes the modules of the project named in Selected_project, with one row per
''' module showing its description. Load reads the project's modules once. Add and remove each write
''' through the shared command and then change the list directly instead of reading it again. Each
''' row is keyed by module name, and the add path and the load loop use that key to find the row
''' they just created.
''' </summary>
Friend Class Modules

    Private Sub frmModule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Retrieve modules of the selected project.
        Try
            S(StatusMessage.Getting_modules)
            CMD.CommandText = "SELECT MODULENAME,DESCRIPTION FROM FACTUALDATA.MODULES WHERE PROJECT=@project ORDER BY MODULENAME"
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", Selected_project)
            RDR = CMD.ExecuteReader
            ' The parameters are cleared as soon as the query has run, so the next user of the
            ' shared command starts with none.
            CMD.Parameters.Clear()
            While RDR.Read = True
                ' The module name is both the text and the key, as in the task tree's list.
                lsvModules.Items.Add(RDR(0).ToString.Trim, RDR(0).ToString.Trim, 0)
                ' A lookup by key returns the first item with that key. If two modules shared a
                ' name, both descriptions would land on the first row.
                lsvModules.Items.Item(RDR(0).ToString.Trim).SubItems.Add(RDR(1).ToString.Trim)
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub Modules_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' The panel is centred using the form's outer width but its client height. Point converts
        ' the Double result to Integer with banker's rounding: width 801 and panel width 400 give
        ' 200.5, which becomes 200. Any error during a resize is ignored.
        Panel1.Location = New Point((Me.Width - Panel1.Width) / 2, (Me.ClientRectangle.Height - Panel1.Height) / 2)
    End Sub

    Private Sub butRemovemdl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemovemdl.Click
        Try
            If lsvModules.SelectedItems.Count = 0 Then Exit Sub
            If Not ConfirmDelete(ItemType.Project_module) = True Then Exit Sub
            S(StatusMessage.Deleting_module)
            CMD.CommandText = "DELETE FROM FACTUALDATA.MODULES WHERE PROJECT=@project AND MODULENAME=@module"
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", Selected_project)
            CMD.Parameters.AddWithValue("@module", lsvModules.SelectedItems(0).Text)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' The row is removed from the list only after the delete succeeds. The first remaining
            ' row is then selected.
            lsvModules.Items.RemoveAt(lsvModules.SelectedItems(0).Index)
            If lsvModules.Items.Count > 0 Then lsvModules.Items(0).Selected = True
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butAddmodule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddmodule.Click
        Try
            ' Only the name is required. The description may be empty.
            If EY(txtNewmodule) Then Exit Sub
            S(StatusMessage.Adding_new_module)
            CMD.CommandText = "INSERT INTO FACTUALDATA.MODULES(PROJECT,MODULENAME,DESCRIPTION) VALUES(@project,@module,@description)"
            CMD.Connection = CON
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@project", Selected_project)
            CMD.Parameters.AddWithValue("@module", txtNewmodule.Text.Trim)
            CMD.Parameters.AddWithValue("@description", txtDescription.Text.Trim)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' The row is added only if the insert did not throw. On failure the text boxes keep
            ' what was typed.
            lsvModules.Items.Add(txtNewmodule.Text.Trim, txtNewmodule.Text.Trim, 0)
            lsvModules.Items.Item(txtNewmodule.Text.Trim).SubItems.Add(txtDescription.Text.Trim)
            txtDescription.Clear()
            txtNewmodule.Clear()
            txtNewmodule.Focus()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

End Class
