''' <summary>
''' Windows form that shows, adds and removes the rows of FACTUALDATA.PROJVARS belonging to one
''' project. Project must be set before the form loads, because the load query filters on it. The
''' load, add and remove handlers all reuse CMD and CON, setting the command text and connection
''' each time. They clear the parameters before binding new ones and again after executing. The list
''' view keys each item by its trimmed variable name, and the subitem lookups depend on that key.
''' </summary>
Friend Class Variables

    Private _Project As String
    ''' <summary>
    ''' Gets or Sets the active project.  Set when the form is loaded.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Friend Property Project() As String
        Get
            Return _Project
        End Get
        Set(ByVal vChr As String)
            ' Trimming makes stored and queried project names match without surrounding spaces;
            ' assigning Nothing throws here.
            _Project = vChr.Trim
        End Set
    End Property

    ''' <summary>
    ''' CreateParameter yields a parameter of CMD's own provider, and it is appended to the existing
    ''' parameters, so callers clear CMD.Parameters first.
    ''' </summary>
    Private Sub AddParam(ByVal name As String, ByVal value As Object)
        Dim prm As System.Data.IDbDataParameter = CMD.CreateParameter
        prm.ParameterName = name
        prm.Value = value
        CMD.Parameters.Add(prm)
    End Sub

    Private Sub Variables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Retrieve variables associated with this project.
        Try
            Dim sqlStr As String
            S(StatusMessage.Getting_variables)
            sqlStr = "SELECT VARIABLE,VARIABLEFUNCTION,VARDES FROM FACTUALDATA.PROJVARS WHERE PROJECT=@project"
            CMD.CommandText = sqlStr
            CMD.Connection = CON
            ' Drops parameters left by any earlier command so only @project is bound.
            CMD.Parameters.Clear()
            AddParam("@project", Project)
            RDR = CMD.ExecuteReader
            CMD.Parameters.Clear()
            While RDR.Read = True
                ' Name serves as both key and text, so the next two lines can find the item by
                ' name; subitems follow the SELECT order, function then description.
                lsvVariables.Items.Add(CStr(RDR(0)), CStr(RDR(0)), 0)
                lsvVariables.Items.Item(RDR(0).ToString).SubItems.Add(RDR(1))
                lsvVariables.Items.Item(RDR(0).ToString).SubItems.Add(RDR(2))
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            ' Closes the shared reader so a later command on CON is not blocked by an open reader.
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try

    End Sub

    Private Sub Variables_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Centres Panel1, e.g. width 800 and panel 300 gives x = 250; errors during resizing are
        ' ignored.
        Panel1.Location = New Point((Me.Width - Panel1.Width) / 2, (Me.ClientRectangle.Height - Panel1.Height) / 2)
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub

    Private Sub butRemoveVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveVariable.Click
        Try
            If lsvVariables.SelectedItems.Count = 0 Then Exit Sub
            S(StatusMessage.Deleting_variable)
            Dim sqlStr As String = "DELETE FROM FACTUALDATA.PROJVARS WHERE PROJECT=@project AND VARIABLE=@variable"
            ' If the delete is not confirmed, S() is called and nothing is removed.
            If Not ConfirmDelete(ItemType.Project_variable) = True Then S() : Exit Sub
            CMD.CommandText = sqlStr
            CMD.Connection = CON
            CMD.Parameters.Clear()
            AddParam("@project", Project)
            ' Only the first selected item is deleted.
            AddParam("@variable", lsvVariables.SelectedItems(0).Text)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' The list changes only after the DELETE succeeds; selecting item 0 leaves a target
            ' for the next removal.
            lsvVariables.Items.RemoveAt(lsvVariables.SelectedItems(0).Index)
            If lsvVariables.Items.Count > 0 Then lsvVariables.Items(0).Selected = True
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new variable to the database and safely handles
    ''' errors.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub butAddVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddVariable.Click
        Try
            ' Or evaluates all three EY calls; if any is true, nothing is inserted.
            If EY(txtNewVariable) Or EY(txtDescription) Or EY(cboType) Then Exit Sub
            S(StatusMessage.Adding_new_variable)
            ' No column list, so the values must match the table's column order.
            Dim sqlStr As String = "INSERT INTO FACTUALDATA.PROJVARS VALUES(@project,@variable,@function,@description)  "
            CMD.CommandText = sqlStr
            CMD.Connection = CON
            CMD.Parameters.Clear()
            AddParam("@project", Project)
            AddParam("@variable", txtNewVariable.Text.Trim)
            AddParam("@function", cboType.Text)
            AddParam("@description", txtDescription.Text.Trim)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            ' Reached only if the INSERT did not throw, so a failed insert leaves the list
            ' unchanged.
            lsvVariables.Items.Add(txtNewVariable.Text.Trim, txtNewVariable.Text.Trim, 0)
            With lsvVariables.Items.Item(txtNewVariable.Text.Trim).SubItems
                .Add(cboType.Text)
                .Add(txtDescription.Text.Trim)
            End With
            ' cboType is kept so the same type stays selected for the next variable.
            txtDescription.Clear()
            txtNewVariable.Clear()
            txtNewVariable.Focus()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
    End Sub

End Class
