''' <summary>
''' Loads the logged-in user's tasks for the selected project into a grid, and can save the grid as
''' an HTML file, print it, or show a print preview. RefreshContents runs on load and on Refresh. It
''' asks FormQuery to build the SQL text in q and bind the parameters on CMD, then turns the
''' reader's columns into grid columns after a leading status-icon column. Each checkbox handler
''' stores a comma-prefixed column name in the box's Tag, and the query builders splice that Tag
''' into the SELECT list, so a change only shows on the next refresh. RefreshRequirements fills the
''' grid from a parent/child requirement tree by calling itself. Printing and preview call
''' SetupThePrinting first, because it creates the grid printer that the PrintPage handler draws
''' with.
''' </summary>
Friend Class ConsolidatedReport
    Public Isb As Boolean
    ''' <summary>
    ''' SQL text written by FormQuery or RefreshRequirements and read when CMD is executed.
    ''' </summary>
    Dim q As String
    Friend MyPrintDialog As New PrintDialog()
    ''' <summary>
    ''' Declared as Object, so the DrawDataGridView call in PrintPage is late-bound. It stays
    ''' Nothing until SetupThePrinting returns True.
    ''' </summary>
    Dim myDataGridViewPrinter As Object
    Dim PRINTF As Boolean = False
    Friend Sub New(ByVal isbValue As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Isb = isbValue

        ' Only the tasks panel is visible at start; the bug, test-case, requirement and pnlBReq
        ' panels are hidden.
        Me.pnlBugs.Visible = False
        Me.pnlTasks.Visible = True
        Me.pnlTestcases.Visible = False
        Me.pnlReqs.Visible = False

        Me.pnlBReq.Visible = False
    End Sub
#Region " Form Query "
    ''' <summary>
    ''' The Tags of chkTDetails and CHKTComments are either empty or a comma plus a column name, so
    ''' they go straight after SUMMARY and the list stays comma-separated. A duration's first
    ''' character is its unit and its text from the third character on is the amount. For example, a
    ''' value starting with 'd' whose tail is '5' becomes '5 Days'. ASSIGNEDTO is matched as a
    ''' comma-separated list: the four tests match the user as a middle, last, first or only entry,
    ''' so 'a,b,c' matches b through the middle pattern. TASKSTATUS must stay the last column.
    ''' </summary>
    Private Sub FormQuery()
        q = "SELECT PROJECT,MODULE,LTID,ASSIGNEDTO,CREATEDBY,TASKTYPE,SUMMARY" & Me.chkTDetails.Tag & Me.CHKTComments.Tag & _
            ",TO_CHAR(PSDATE,'DD-MON-YYYY') AS PSTART," & _
        "TO_CHAR(PEDATE,'DD-MON-YYYY') AS PEND,SUBSTR(PDURATION,3) || CASE " & _
        "WHEN SUBSTR(PDURATION,1,1) ='d' THEN ' Days' WHEN SUBSTR(PDURATION,1,1)='h' " & _
        "THEN ' Hours' ELSE ' INVALID UNITS' END AS PDURATION,REPLANNED," & _
        "TO_CHAR(RSDATE,'DD-MON-YYYY') AS RSTART," & _
        "TO_CHAR(REDATE,'DD-MON-YYYY') AS REND,SUBSTR(RDURATION,3) || CASE " & _
        "WHEN SUBSTR(RDURATION,1,1) ='d' THEN ' Days' WHEN SUBSTR(RDURATION,1,1)='h' " & _
        "THEN ' Hours' ELSE ' INVALID UNITS' END AS RDURATION," & _
        "TO_CHAR(ASDATE,'DD-MON-YYYY') AS ASTART,TO_CHAR(AEDATE,'DD-MON-YYYY') " & _
        "AS AEND,SUBSTR(ADURATION,3) || CASE WHEN SUBSTR(ADURATION,1,1) ='d' THEN " & _
        "' Days' WHEN SUBSTR(ADURATION,1,1)='h' THEN ' Hours' ELSE ' INVALID UNITS' " & _
        "END AS ADURATION,LASTUPTID,LASTUPTTIME,PROGRESS,TASKSTATUS  FROM FACTUALDATA.TASKS " & _
        "WHERE PROJECT=:project AND (ASSIGNEDTO LIKE '%,' || :loggedin || ',%' " & _
        "OR ASSIGNEDTO LIKE '%,' || :loggedin OR ASSIGNEDTO LIKE :loggedin || ',%' " & _
        "OR ASSIGNEDTO=:loggedin OR CREATEDBY=:loggedin) ORDER BY MODULE,TASKSTATUS"
        ' CMD is reused across queries, so old parameters are cleared first. Each named parameter
        ' is bound once and fills every place it appears in q.
        CMD.Parameters.Clear()
        CMD.Parameters.AddWithValue("project", ComFun.Selected_project)
        CMD.Parameters.AddWithValue("loggedin", ComFun.WHOLOGGEDIN)
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Cell 0 holds a status icon, so reader field a
    ''' is written to cell a + 1.
    ''' </summary>
    Friend Sub RefreshContents()
        Try
            FormQuery()

            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.Rows.Clear()

            CMD.CommandText = q
            CMD.Connection = CON
            RDR = CMD.ExecuteReader

            S(StatusMessage.Generating_report_please_wait)

            Me.DataGridView1.Columns.Add(New DataGridViewImageColumn(False))
            Me.DataGridView1.Columns(0).HeaderText = " ! "

            For a As Integer = 0 To RDR.FieldCount - 1
                Me.DataGridView1.Columns.Add(RDR.GetName(a).ToUpper, RDR.GetName(a).ToUpper)
            Next
            Dim RTF As New RichTextBox
            Dim row As Integer
            While (RDR.Read)
                row = Me.DataGridView1.Rows.Add()
                For a As Integer = 0 To RDR.FieldCount - 1
                    ' DETAILS and COMMENTS hold compressed RTF. The decompressed RTF is loaded
                    ' into a RichTextBox so that only its plain text goes into the cell.
                    If RDR.GetName(a).ToUpper = "DETAILS" Or RDR.GetName(a).ToUpper = "COMMENTS" Then
                        RTF.Rtf = DecompressBytes(RDR(a))
                        Me.DataGridView1.Rows(row).Cells(a + 1).Value = RTF.Text
                    Else
                        Me.DataGridView1.Rows(row).Cells(a + 1).Value = RDR(a)
                    End If
                Next
                Dim v As Integer
                ' Reads the status from the last field, which is TASKSTATUS only because FormQuery
                ' selects it last. Adding a column after it would make every row fall to the
                ' default icon.
                Dim status As String = RDR(RDR.FieldCount - 1).ToString.Trim
                ' Maps the status to an index in imglItems. Any unknown status gets index 0, the
                ' same icon as UNASSIGNED.
                If status = "UNASSIGNED" Then
                    v = 0
                ElseIf status = "ASSIGNED" Then
                    v = 1
                ElseIf status = "PROGRESS" Then
                    v = 2
                ElseIf status = "CONCERN" Then
                    v = 3
                ElseIf status = "COMPLETE" Then
                    v = 4
                ElseIf status = "INVALID" Then
                    v = 5
                Else
                    v = 0
                End If

                Me.DataGridView1.Rows(row).Cells(0).Value = imglItems.Images(v)
            End While
            RDR.Close()
            RDR.Dispose()
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            ' Closes the reader on failure so the connection is not left with an open reader, then
            ' DE reports the exception.
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An empty parid rebuilds the grid from FormQuery's task query. Any other parid lists the
    ''' requirements whose PARENT is parid. Each row read calls this method again with the row's
    ''' field 2 and with tabs plus eight spaces. Children are therefore added straight after their
    ''' parent, one level deeper in indentation, which gives a depth-first listing.
    ''' </summary>
    Friend Sub RefreshRequirements(ByVal parid As String, ByVal tabs As String)
        If parid = "" Then
            FormQuery()
        Else

            ' The requirement Tags from chkReqDetails and chkReqComments are spliced in after
            ' DEPENDENTBRS, following the same comma rule as FormQuery.
            q = "SELECT A.BRID,B.DESCRIPTION,REQID,SUMMARY,ISCHANGE,DEPENDENTBRS" & chkReqDetails.Tag & chkReqComments.Tag & _
                ",a.LASTUPTID,A.LASTUPTTIME FROM FACTUALDATA.REQUIREMENTS A, FACTUALDATA.BUSINESSREQUIREMENTS B" & _
                " WHERE A.PROJECT=:project AND A.PARENT=:parid AND A.PROJECT=B.PROJECT AND A.BRID=B.BRID ORDER BY A.BRID,A.REQID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("project", Selected_project.Trim)
            CMD.Parameters.AddWithValue("parid", parid)
        End If
        CMD.Connection = CON
        CMD.CommandText = q

        ' A local reader, so each level of recursion reads its own result set.
        Dim RDR As Npgsql.NpgsqlDataReader = CMD.ExecuteReader
        ' Only the top-level call resets the columns; nested calls append rows to the columns
        ' already there.
        If parid = "" Then
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.Rows.Clear()
            S(StatusMessage.Generating_report_please_wait)
            Me.DataGridView1.Columns.Add(New DataGridViewImageColumn(False))
            Me.DataGridView1.Columns(0).HeaderText = " ! "
            For a As Integer = 0 To RDR.FieldCount - 1
                Me.DataGridView1.Columns.Add(RDR.GetName(a).ToUpper, RDR.GetName(a).ToUpper)
            Next
            ' Column 1 is the first data column, which is BRID in the requirement query. Sizing it
            ' to the displayed cells keeps the leading column readable.
            Me.DataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns(1).Resizable = DataGridViewTriState.True
        End If
        Dim RTF As New RichTextBox
        Dim row As Integer
        While (RDR.Read)
            row = Me.DataGridView1.Rows.Add()
            For a As Integer = 0 To RDR.FieldCount - 1
                If RDR.GetName(a).ToUpper = "DETAILS" Or RDR.GetName(a).ToUpper = "COMMENTS" Then

                    RTF.Rtf = DecompressBytes(RDR(a))
                    Me.DataGridView1.Rows(row).Cells(a + 1).Value = RTF.Text
                ElseIf a = 2 Then
                    Me.DataGridView1.Rows(row).Cells(a + 1).Value = tabs & RDR(a)
                Else
                    Me.DataGridView1.Rows(row).Cells(a + 1).Value = RDR(a).ToString
                End If
                ' Every requirement row gets icon 0; no status is read here.
                Me.DataGridView1.Rows(row).Cells(0).Value = imglItems.Images(0)
            Next
            ' Recurses before the next sibling is read, using this row's field 2 as the new parent
            ' id.
            RefreshRequirements(RDR(2).ToString.Trim, tabs + "        ")
        End While
        RDR.Close()
        RDR.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the grid to an HTML file. It does nothing if the grid has no rows or the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Try
            If Me.DataGridView1.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim FILEN As String
            Dim sF As New SaveFileDialog
            With sF
                .Filter = "HTML Files|*.htm"
                .FileName = "Untitled"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    FILEN = .FileName
                Else
                    Exit Sub
                End If
            End With

            S(StatusMessage.Saving_results)
            Dim hp As New ValviTec.Controls.HTMLPublisher()

            ' Starts at column 1, so the icon column never reaches the HTML.
            For r As Integer = 1 To Me.DataGridView1.Columns.Count - 1
                With hp
                    .AddHeader(Me.DataGridView1.Columns(r).HeaderText)
                End With
            Next
            hp.HeaderText = "Report generated on " + Format(Date.Now, "dd-MMM-yyyy HH:mm:ss")
            hp.FooterText = "End of Report"
            hp.LineNumbering = True
            ' Holds the last column-1 value written. It starts empty, so the first row's value is
            ' always written unless that value is itself empty.
            Dim los As String = ""
            For r As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                Dim dr As ValviTec.Controls.HTMLPublisher.DataRow = New ValviTec.Controls.HTMLPublisher.DataRow
                ' Column 1 is printed only when it differs from the previous row, so consecutive
                ' repeats come out blank. Spaces become &nbsp; so leading indentation survives in
                ' HTML.
                If los <> Me.DataGridView1.Rows(r).Cells(1).Value Then
                    los = Me.DataGridView1.Rows(r).Cells(1).Value
                    dr.Fields.Add(los.Replace(" ", "&nbsp;"))
                Else
                    dr.Fields.Add(" ")
                End If

                For c As Integer = 2 To Me.DataGridView1.Columns.Count - 1
                    ' CRLF is replaced first so that one pair gives a single <BR/> rather than
                    ' two. Double spaces become &nbsp;&nbsp; so that runs of spaces are not
                    ' collapsed.
                    Dim los2 As String = Me.DataGridView1.Rows(r).Cells(c).Value.ToString.Replace(Chr(13) + Chr(10), "<BR/>").Replace(Chr(10), "<BR/>").Replace(Chr(13), "<BR/>").Replace("  ", "&nbsp;&nbsp;").Trim
                    dr.Fields.Add(los2)
                Next

                hp.AddRow(dr)
            Next
            ' Writes the collected headers, rows, header text and footer to the chosen file.
            hp.PublishFile(FILEN)
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A right-button double-click on a header removes that column. Save always skips index 0 and
    ''' groups on index 1, so removing a column changes which columns those are.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DataGridView1.Columns.RemoveAt(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' The Tag set here is read by FormQuery on the next refresh, not applied at once.
    ''' </summary>
    Private Sub chkTDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTDetails.CheckedChanged
        If chkTDetails.Checked Then
            chkTDetails.Tag = ",DETAILS"
        Else
            chkTDetails.Tag = ""
        End If
    End Sub

    Private Sub CHKTComments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHKTComments.CheckedChanged
        If CHKTComments.Checked Then
            CHKTComments.Tag = ",COMMENTS"
        Else
            CHKTComments.Tag = ""
        End If
    End Sub

    Private Sub chkBDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBDetails.CheckedChanged
        If chkBDetails.Checked Then
            chkBDetails.Tag = ",DETAILS"
        Else
            chkBDetails.Tag = ""
        End If
    End Sub

    Private Sub chkBComments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBComments.CheckedChanged
        If chkBComments.Checked Then
            chkBComments.Tag = ",COMMENTS"
        Else
            chkBComments.Tag = ""
        End If
    End Sub

    Private Sub chkBSolution_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBSolution.CheckedChanged
        If chkBSolution.Checked Then
            chkBSolution.Tag = ",SOLUTION"
        Else
            chkBSolution.Tag = ""
        End If
    End Sub

    Private Sub chkBRCA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBRCA.CheckedChanged
        If chkBRCA.Checked Then
            chkBRCA.Tag = ",RCA"
        Else
            chkBRCA.Tag = ""
        End If
    End Sub

    Private Sub chkCPreparation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPreparation.CheckedChanged
        If chkCPreparation.Checked Then
            chkCPreparation.Tag = ",PREPARATION"
        Else
            chkCPreparation.Tag = ""
        End If
    End Sub

    Private Sub chkCExecproc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCExecproc.CheckedChanged
        If chkCExecproc.Checked Then
            chkCExecproc.Tag = ",EXECPROC"
        Else
            chkCExecproc.Tag = ""
        End If
    End Sub

    Private Sub chkCExpected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCExpected.CheckedChanged
        If chkCExpected.Checked Then
            chkCExpected.Tag = ",EXPECTED"
        Else
            chkCExpected.Tag = ""
        End If
    End Sub

    Private Sub chkCActual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCActual.CheckedChanged
        If chkCActual.Checked Then
            chkCActual.Tag = ",ACTUAL"
        Else
            chkCActual.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' Read by RefreshRequirements when it builds its query for a non-empty parent id.
    ''' </summary>
    Private Sub chkReqDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReqDetails.CheckedChanged
        If chkReqDetails.Checked Then
            chkReqDetails.Tag = ",DETAILS"
        Else
            chkReqDetails.Tag = ""
        End If
    End Sub

    Private Sub chkReqComments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReqComments.CheckedChanged
        If chkReqComments.Checked Then
            chkReqComments.Tag = ",COMMENTS"
        Else
            chkReqComments.Tag = ""
        End If
    End Sub

    Private Sub butShowHierarchical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub butRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefresh.Click
        RefreshContents()
    End Sub

    ''' <summary>
    ''' Returns False if the print dialog is cancelled, leaving the existing grid printer as it was.
    ''' Otherwise it copies the chosen printer's settings onto PrintDocument1 and creates a new grid
    ''' printer over DataGridView1. A new printer per job means each print or preview starts again
    ''' from the first page.
    ''' </summary>
    Private Function SetupThePrinting() As Boolean

        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = True
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        If (MyPrintDialog.ShowDialog() <> DialogResult.OK) Then
            Return False
        End If

        PrintDocument1.DocumentName = "Consolidated Report"
        PrintDocument1.PrinterSettings = MyPrintDialog.PrinterSettings
        ' Page settings come from the chosen printer, so margins and paper size follow that
        ' printer's defaults.
        PrintDocument1.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        myDataGridViewPrinter = New DataGridViewPrint(Me.DataGridView1, Me.PrintDocument1, _
                False, True, "Consoildated Report", New Font("Tahoma", 18, FontStyle.Bold, _
                GraphicsUnit.Point), Color.Black, True)

        Return True
    End Function
    ''' <summary>
    ''' Called once per page. Each call asks the grid printer to draw the next page and returns
    ''' whether more remain.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Try
            Dim morePages As Boolean = myDataGridViewPrinter.DrawDataGridView(e.Graphics)
            ' Setting HasMorePages makes PrintDocument raise this event again for the next page.
            ' Leaving it False ends the job.
            If (morePages = True) Then
                e.HasMorePages = True
            End If

        Catch ex As Exception
            ' The error is shown and not rethrown. HasMorePages stays False, so the job ends after
            ' the failing page.
            MessageBox.Show(ex.Message + vbNewLine + ex.StackTrace, "caption", _
                 MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        PRINTF = False
    End Sub

    Private Sub butPrintpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintPreview.Click
        Try
            ' Preview runs only after the print dialog is confirmed, and it uses the grid printer
            ' that dialog created.
            If (SetupThePrinting()) Then
                Dim MyPrintPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
                MyPrintPreviewDialog.Document = Me.PrintDocument1

                ' Mono's preview leaves its own print controller on the document: Print gets it back.
                Dim controller As System.Drawing.Printing.PrintController = PrintDocument1.PrintController
                MyPrintPreviewDialog.ShowDialog()
                PrintDocument1.PrintController = controller
                ' The controller is restored before disposing, so a later Print uses the same
                ' controller as before the preview.
                MyPrintPreviewDialog.Dispose()
            End If
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        ' Sends the job straight to the printer chosen in the dialog, with no preview.
        If SetupThePrinting() Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub ConsolidatedReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fills the grid when the form is first shown, using whatever checkbox Tags are set at
        ' that point.
        RefreshContents()
    End Sub

    Private Sub chkBrDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBrDetails.CheckedChanged
        If chkBrDetails.Checked Then
            chkBrDetails.Tag = ",DOCUMENT"
        Else
            chkBrDetails.Tag = ""
        End If
    End Sub

    Private Sub chkAccCriteria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccCriteria.CheckedChanged
        If chkAccCriteria.Checked Then
            chkAccCriteria.Tag = ",ACCCRITERIA"
        Else
            chkAccCriteria.Tag = ""
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles DataGridView1.CellContentClick

    End Sub
End Class
