Friend Class ViewTasks
    Friend Project As String
    ''' <summary>
    ''' Holds the project's variables, filled by GetProjVars and emptied only by RefreshContents. A
    ''' value chosen for a variable is kept here across query selections, so ParseVars can offer to
    ''' reuse it.
    ''' </summary>
    Private VariableCol As New List(Of Vars)

    Private Sub ViewTasks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Lists the project's query names. A row whose ISPUBLIC is "n" or "N" is shown only to
    ''' ProjectAdmin, SuperAdmin and ProjectLead. Any other value, including "Y" or empty, is shown
    ''' to every user.
    ''' </summary>
    Private Sub GetQueries()
        Try
            lstQueries.Items.Clear()

            Dim strPrjSql As String = "SELECT QUERYNAME,ISPUBLIC FROM FACTUALDATA.QUERIES WHERE PROJECT=@p0"
            SetCommand(strPrjSql, Project)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader

            While RDR.Read = True
                If RDR.Item(1).ToString.ToUpper = "N" Then
                    Select Case UserIs
                        Case UserType.ProjectAdmin, UserType.SuperAdmin, UserType.ProjectLead
                            lstQueries.Items.Add(RDR.Item(0))
                    End Select
                Else
                    lstQueries.Items.Add(RDR.Item(0))
                End If
            End While
            RDR.Close()
            RDR.Dispose()
        Catch ex As Exception
            ' Closing the shared reader here stops an open RDR from blocking the next command run
            ' on CON.
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' GetProjVars appends to VariableCol, so the Clear above it is what stops a second refresh
    ''' from doubling the variable list. Project must be set before either loader runs because both
    ''' filter on it.
    ''' </summary>
    Friend Sub RefreshContents(ByVal prj As String)
        lstQueries.Items.Clear()
        txtQuery.Clear()
        txtQueryname.Clear()
        lsvResults.Clear()
        VariableCol.Clear()

        Project = prj.Trim
        GetProjVars()
        GetQueries()
        ' ProjectAdmin and SuperAdmin may edit. Every other listed type is read-only but may still
        ' fetch results. A UserIs value not listed here leaves the controls as they were.
        Select Case UserIs
            Case UserType.ProjectAdmin
                txtQuery.Enabled = True
                txtQueryname.Enabled = True
                btnAddquery.Enabled = True
                btnDelete.Enabled = True
                btnModifyquery.Enabled = True
                btnFetchresults.Enabled = True
            Case UserType.ProjectLead, UserType.PrivilegedUser, UserType.ProjectUser
                txtQuery.Enabled = False
                txtQueryname.Enabled = False
                btnAddquery.Enabled = False
                btnDelete.Enabled = False
                btnModifyquery.Enabled = False
                btnFetchresults.Enabled = True
            Case UserType.SuperAdmin
                txtQuery.Enabled = True
                txtQueryname.Enabled = True
                btnAddquery.Enabled = True
                btnDelete.Enabled = True
                btnModifyquery.Enabled = True
                btnFetchresults.Enabled = True
            Case UserType.Undefined
                txtQuery.Enabled = False
                txtQueryname.Enabled = False
                btnAddquery.Enabled = False
                btnDelete.Enabled = False
                btnModifyquery.Enabled = False
                btnFetchresults.Enabled = True
        End Select
    End Sub
    Private Sub GetProjVars()
        Try
            Text = "Report Queries for " & Project
            S(StatusMessage.Getting_variables)

            Dim strPrjSql As String = "SELECT VARIABLE,VARIABLEFUNCTION,VARDES FROM FACTUALDATA.PROJVARS WHERE PROJECT=@p0"
            Dim Var As Vars
            SetCommand(strPrjSql, Project)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader

            While RDR.Read
                Var = New Vars
                Var.VarName = RDR(0)
                ' A VARIABLEFUNCTION text other than these five leaves VarFunction at its default
                ' value and VarValue empty.
                Select Case RDR(1)
                    Case "CHARLIST"
                        Var.VarFunction = VarFun.CHARLIST
                    Case "NUMLIST"
                        Var.VarFunction = VarFun.NUMLIST
                    Case "DATETYPE"
                        Var.VarFunction = VarFun.DATETYPE
                    Case "TIMESTAMP"
                        Var.VarFunction = VarFun.TIMESTAMP
                    Case "CURUSER"
                        Var.VarFunction = VarFun.CURUSER
                        Var.VarValue = WHOLOGGEDIN
                End Select
                Var.VarDescription = RDR(2)

                VariableCol.Add(Var)
            End While
            RDR.Close()
            RDR.Dispose()

            S(StatusMessage.Ready_sir)

        Catch ex As Exception
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' One project variable. VarName is the literal placeholder text that ParseVars searches for in
    ''' a query.
    ''' </summary>
    Private Class Vars
        Public Property VarName As String

        Public Property VarValue As String

        Public Property VarDescription As String

        Public Property VarFunction As VarFun
        ''' <summary>
        ''' Opens VariableValues with the variable's type and description. On OK the answer is
        ''' stored in VarValue and returned. On cancel VarName is returned, so ParseVars replaces
        ''' the placeholder with itself and the query text is left unchanged.
        ''' </summary>
        Function ShowOption()
            Dim Obj As New VariableValues
            With Obj
                .Vartype = VarFunction
                .varDes = VarDescription
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    VarValue = CStr(VarValReturn)
                    Return VarValReturn
                Else
                    Return VarName
                End If
            End With

        End Function

    End Class
    Private Sub lstQueries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstQueries.SelectedIndexChanged
        Try
            ' Clearing the list, or removing the selected item, raises this event with nothing
            ' selected, so the method leaves here.
            If lstQueries.SelectedItems.Count = 0 Then Exit Sub

            S(StatusMessage.Getting_queries_list)
            Dim strPrjSql As String = "SELECT QUERYNAME,QUERY,ISPUBLIC FROM FACTUALDATA.QUERIES WHERE PROJECT=@p0 AND QUERYNAME=@p1 ORDER BY QUERYNAME"
            ' lstQueries.Text is the selected name and binds as @p1 after Project as @p0.
            SetCommand(strPrjSql, Project, lstQueries.Text)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            If RDR.Read = True Then
                txtQueryname.Text = RDR(0)
                txtQuery.Text = RDR(1)

                ' Substitution rewrites txtQuery itself. From here on the box holds values in
                ' place of placeholders, and btnModifyquery saves txtQuery exactly as shown.
                If chkParsevars.Checked Then
                    ParseVars()
                End If


                ' Unlike GetQueries, only an exact "Y" counts here. Changing Checked raises
                ' chkIsgeneric_CheckedChanged, which sets the Tag that insert and update store.
                If RDR.Item(2) = "Y" Then
                    chkIsgeneric.Checked = True
                Else
                    chkIsgeneric.Checked = False
                End If
            End If
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks VariableCol in load order and replaces every case-sensitive occurrence of each name
    ''' found in the query. For example, a CURUSER variable named $ME turns each $ME into
    ''' WHOLOGGEDIN. Other variables prompt through ShowOption when they have no stored value. If a
    ''' name that is part of a longer name comes first, replacing it also changes the longer
    ''' placeholder.
    ''' </summary>
    Private Sub ParseVars()
        For i = 0 To VariableCol.Count - 1
            If txtQuery.Text.Contains(VariableCol(i).VarName) Then

                If VariableCol(i).VarFunction = VarFun.CURUSER Then
                    txtQuery.Text = Replace(txtQuery.Text, VariableCol(i).VarName, WHOLOGGEDIN, , , CompareMethod.Binary)
                Else
                    If String.IsNullOrEmpty(VariableCol(i).VarValue) Then
                        txtQuery.Text = Replace(txtQuery.Text, VariableCol(i).VarName, VariableCol(i).ShowOption, , , CompareMethod.Binary)
                    Else
                        If MsgBox("Do you want to use the old list for " & VariableCol(i).VarDescription, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            txtQuery.Text = Replace(txtQuery.Text, VariableCol(i).VarName, VariableCol(i).ShowOption, , , CompareMethod.Binary)
                        Else
                            txtQuery.Text = Replace(txtQuery.Text, VariableCol(i).VarName, VariableCol(i).VarValue, , , CompareMethod.Binary)
                        End If
                    End If
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' The Tag mirrors the box as "Y" or "N", the ISPUBLIC form that the insert and update commands
    ''' send.
    ''' </summary>
    Private Sub chkIsgeneric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsgeneric.CheckedChanged
        If chkIsgeneric.Checked Then
            chkIsgeneric.Tag = "Y"
        Else
            chkIsgeneric.Tag = "N"
        End If
    End Sub
    ''' <summary>
    ''' The INSERT names no columns, so the four values must follow the table's column order: name,
    ''' query text, ISPUBLIC, project. The new name is added to the list directly instead of
    ''' re-reading it.
    ''' </summary>
    Private Sub btnAddquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddquery.Click
        Try
            S(StatusMessage.Adding_new_query)
            Dim strPrjSql As String = "INSERT INTO FACTUALDATA.QUERIES VALUES(@p0,@p1,@p2,@p3)"
            SetCommand(strPrjSql, txtQueryname.Text.Trim(), txtQuery.Text.Trim(), chkIsgeneric.Tag, Project)
            CMD.ExecuteNonQuery()

            lstQueries.Items.Add(txtQueryname.Text.Trim)

            txtQueryname.Clear()
            txtQuery.Clear()
            txtQueryname.Focus()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception

            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The WHERE clause matches the name still selected in the list, so a query can be renamed.
    ''' GetQueries then reloads the list so it shows the new name.
    ''' </summary>
    Private Sub btnModifyquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifyquery.Click
        Try
            If lstQueries.SelectedItem Is Nothing Then Exit Sub

            S(StatusMessage.Modifying_query)
            Dim strPrjSql As String = "UPDATE  FACTUALDATA.QUERIES SET QUERYNAME=@p0,QUERY=@p1,ISPUBLIC=@p2 WHERE QUERYNAME=@p3 AND PROJECT=@p4"
            SetCommand(strPrjSql, txtQueryname.Text.Trim(), txtQuery.Text.Trim(), chkIsgeneric.Tag, lstQueries.Text, Project)
            CMD.ExecuteNonQuery()
            GetQueries()
            txtQueryname.Clear()
            txtQuery.Clear()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If lstQueries.SelectedItem Is Nothing Then Exit Sub
            If ConfirmDelete(ItemType.Projecct_report_query) = False Then Exit Sub
            S(StatusMessage.Deleting_query)
            Dim strPrjSql As String = "DELETE FROM FACTUALDATA.QUERIES WHERE QUERYNAME=@p0 AND PROJECT=@p1"
            SetCommand(strPrjSql, lstQueries.Text, Project)
            CMD.Connection = CON
            CMD.ExecuteNonQuery()
            ' Setting SelectedIndex to 0 below raises SelectedIndexChanged, which reloads the
            ' first remaining query into the boxes just cleared.
            lstQueries.Items.RemoveAt(lstQueries.SelectedIndex)
            txtQueryname.Clear()
            txtQuery.Clear()
            If lstQueries.Items.Count > 0 Then
                lstQueries.SelectedIndex = 0
            End If
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs whatever query text is shown, with no parameters, and builds the grid from the reader.
    ''' Columns come from the field names in upper case. Each row's first field is the item text and
    ''' key with image 0, and the remaining fields become subitems.
    ''' </summary>
    Private Sub btnFetchresults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFetchresults.Click
        Try
            If EY(txtQuery) Then Exit Sub
            ' ListView.Clear removes columns as well as items, so results from the previous query
            ' leave no stale headers.
            lsvResults.Clear()

            Dim strQuery As String = txtQuery.TextAsIs

            S(StatusMessage.Executing_query)
            SetCommand(strQuery)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Dim ICol, IRow As Integer
            For ICol = 0 To RDR.FieldCount - 1
                lsvResults.Columns.Add(RDR.GetName(ICol).ToUpper())
            Next

            While RDR.Read
                Dim oItem As ListViewItem = lsvResults.Items.Add(RDR.Item(0).ToString, RDR.Item(0).ToString, 0)
                For IRow = 1 To RDR.FieldCount - 1
                    oItem.SubItems.Add(RDR.Item(IRow).ToString)
                Next
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)

        Catch ex As Exception
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub
    Private Sub SetCommand(ByVal sql As String, ByVal ParamArray values() As Object)
        CMD.CommandText = sql
        CMD.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            Dim p As System.Data.IDbDataParameter = CMD.CreateParameter()
            p.ParameterName = "@p" & i.ToString()
            p.Value = values(i)
            CMD.Parameters.Add(p)
        Next
    End Sub
    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Try
            ' An empty grid has no columns, so nothing is offered for saving.
            If lsvResults.Columns.Count = 0 Then Exit Sub

            Dim oSave As New Windows.Forms.SaveFileDialog
            Dim strfilename As String

            With oSave
                .Filter = "HTML Files|*.htm"
                .FileName = "Untitled"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    strfilename = .FileName
                Else
                    Exit Sub
                End If
            End With

            S(StatusMessage.Saving_results)
            ' Copies the grid column by column into HTMLPublisher. A ListView item's SubItems(0)
            ' is its own text, so index iCol lines up with header iCol.
            Dim tHTml As New ValviTec.Controls.HTMLPublisher
            Dim iCol, iRow As Integer

            For iCol = 0 To lsvResults.Columns.Count - 1
                tHTml.AddHeader(lsvResults.Columns(iCol).Text)
            Next

            For iRow = 0 To lsvResults.Items.Count - 1
                Dim oRow As New ValviTec.Controls.HTMLPublisher.DataRow()
                For iCol = 0 To lsvResults.Columns.Count - 1
                    ' The text is passed on unencoded, and HTMLPublisher writes it as given, so a
                    ' "<" in the data is read as markup in the saved file.
                    oRow.Fields.Add(lsvResults.Items(iRow).SubItems(iCol).Text.Trim)
                Next
                tHTml.AddRow(oRow)

            Next

            ' Adds a leading "#" column numbering the rows from 1, ahead of the copied headers.
            tHTml.LineNumbering = True

            tHTml.PublishFile(strfilename)

            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

End Class
