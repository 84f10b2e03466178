#Region " Option Statements "

Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

Imports ValviTec.Controls

#End Region

''' <summary>
''' Fills an allocation sheet with each project resource's share of task hours per working day, and
''' reloads when the month or year control changes.
''' </summary>
Friend Class WorkDistribution

#Region "  Data  "

    ''' <summary>
    ''' Created in Load; it stays Nothing until then, which MonthYear1_MonthChanged checks.
    ''' </summary>
    Private WithEvents AC As ValviTec.Controls.AllocationSheet

#End Region

    Private Sub WorkDistribution_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        S(StatusMessage.Getting_resources)

        ' Doubling single quotes keeps the project id valid inside the SQL string literal.
        CMD.CommandText = "SELECT USERID FROM FACTUALDATA.PROJRES WHERE PROJECTID='{0}'"
        CMD.CommandText = String.Format(CMD.CommandText, Replace(Selected_project, "'", "''"))

        RDR = CMD.ExecuteReader

        Dim intI As Integer = 0

        ' The array grows by one slot per row, filling from index 0.
        Dim strResources(0) As String
        Do While RDR.Read
            ReDim Preserve strResources(intI)
            strResources(intI) = RDR(0).ToString.Trim
            intI += 1
        Loop
        RDR.Close()
        RDR.Dispose()

        ' The sheet is built once per form from the resource list; only its MonthYear changes
        ' later.
        AC = New ValviTec.Controls.AllocationSheet(strResources)
        AC.MonthYear = MonthYear1.Date
        AC.Dock = DockStyle.Fill
        Panel2.Controls.Add(AC)

        S(StatusMessage.Ready_sir)

        LoadTasks()
    End Sub

    Private Sub LoadTasks()
        Try
            S(StatusMessage.Loading_work_distribution_for_selected_month)

            Dim strSQL As String

            ' When REPLANNED is true the replanned start, end and duration are used, otherwise the
            ' planned ones; there is no date condition, so each call reads every non-INVALID task
            ' of the project.
            strSQL = "SELECT CASE REPLANNED WHEN TRUE THEN RSDATE ELSE PSDATE END AS STARTDATE,CASE REPLANNED WHEN TRUE THEN REDATE ELSE PEDATE END AS ENDDATE,CASE REPLANNED WHEN TRUE THEN  RDURATION ELSE PDURATION END AS DURATION,ASSIGNEDTO,LTID,SUMMARY,TASKSTATUS,WKEND1,WKEND2,MODULE FROM FACTUALDATA.TASKS WHERE PROJECT='{0}' AND TASKSTATUS<>'INVALID'"
            CMD.CommandText = String.Format(strSQL, Replace(Selected_project, "'", "''"))
            RDR = CMD.ExecuteReader

            ' Slot 0 never holds a task id; ids are appended after it, and the report below starts
            ' at index 1.
            Dim intIDs(0) As Integer
            While RDR.Read
                Dim assignees() As String
                Dim workDays() As Date

                ' Tasks without an assignee are skipped; ASSIGNEDTO may hold several
                ' comma-separated users, and each gets the full per-day share.
                If String.IsNullOrEmpty(RDR(3).ToString.Trim) Then Continue While
                assignees = RDR(3).ToString.Trim.Split(","c)

                Dim startDate As Date, endDate As Date
                Dim duration As String
                Dim moduleName As String

                startDate = CDate(RDR(0).ToString)
                endDate = CDate(RDR(1).ToString)
                duration = RDR(2).ToString
                moduleName = RDR(9).ToString

                ' Duration is unit-dash-value text; a "d" unit becomes hours at 8 per day, so
                ' "d-2" gives 16, while other units keep their number as hours.
                Dim durationParts() As String = duration.Split("-"c)
                If durationParts(0) = "d" Then
                    durationParts(1) = CDbl(durationParts(1)) * 8
                End If

                ' Inclusive day count: Monday to Friday gives 5.
                Dim diff As Integer = CType(DateDiff(DateInterval.Day, startDate, endDate) + 1, Integer)
                ReDim workDays(0)

                Dim cnt As Integer = 0

                Dim wkendCnt As Integer = 0

                Dim hasWorkDay As Boolean = False
                For ii As Integer = 0 To diff - 1
                    ' A Saturday or Sunday whose WKEND1 or WKEND2 flag is false counts as
                    ' non-working; every other day goes into workDays.
                    If (DateAdd(DateInterval.Day, ii, startDate).DayOfWeek = DayOfWeek.Saturday) AndAlso (Not RDR(7)) Then
                        wkendCnt += 1
                    ElseIf (DateAdd(DateInterval.Day, ii, startDate).DayOfWeek = DayOfWeek.Sunday) AndAlso (Not RDR(8)) Then
                        wkendCnt += 1
                    Else
                        ReDim Preserve workDays(cnt)
                        hasWorkDay = True
                        workDays(cnt) = DateAdd(DateInterval.Day, ii, startDate)
                        cnt += 1
                    End If
                Next

                ' When every day is a non-working weekend day, workDays still holds its one unset
                ' slot, so the loops run once and reach the branch that records the task id.
                If hasWorkDay Or diff = wkendCnt Then

                    For i As Integer = 0 To workDays.Length - 1
                        For j As Integer = 0 To assignees.Length - 1

                            ' Records the task id once and leaves the assignee loop; because of
                            ' this branch, diff - wkendCnt is never zero in the division below.
                            If diff = wkendCnt Then
                                ReDim Preserve intIDs(intIDs.Length)
                                intIDs(intIDs.Length - 1) = CInt(RDR(4).ToString)
                                Exit For
                            End If


                            ' Example: 16 hours over 5 working days gives CInt(1600 / 40) = 40
                            ' percent and 3.2 hours per assignee per day.
                            AC.AddPercentForResource(assignees(j), workDays(i), CInt(CDbl(durationParts(1)) * 100 / (8 * (diff - wkendCnt))), RDR(5).ToString, CInt(RDR(4).ToString), RDR(6).ToString, CSng(CDbl(durationParts(1)) / (diff - wkendCnt)), moduleName)
                        Next
                    Next

                End If
            End While
            RDR.Close()
            RDR.Dispose()

            Dim strIds As String = ""

            ' A length above 1 means at least one id was recorded after slot 0; the list text
            ' begins with ", ".
            If intIDs.Length > 1 Then

                For xx As Integer = 1 To intIDs.Length - 1
                    strIds &= ", " & intIDs(xx)
                Next

                MsgBox("I am not showing a task as the task falls on weekends, but seems, weekend is false for TaskID " & strIds, MsgBoxStyle.Critical)
            End If


            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            ' Closes the shared reader so the shared command can be reused, then hands the
            ' exception to DE.
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub

    Private Sub MonthYear1_MonthChanged() Handles MonthYear1.MonthChanged, MonthYear1.YearChanged
        ' Month or year events can arrive before Load has created the sheet; in that case nothing
        ' is loaded.
        If AC Is Nothing Then Exit Sub
        AC.MonthYear = MonthYear1.Date
        LoadTasks()
    End Sub

    Private Sub MonthYear1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthYear1.Load

    End Sub
End Class
