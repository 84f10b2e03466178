#Region " Option Statements "

Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

Imports ValviTec.Controls

#End Region

Friend Class WorkDistribution

#Region "  Data  "

    Private WithEvents AC As ValviTec.Controls.AllocationSheet

#End Region

    Private Sub WorkDistribution_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        S(StatusMessage.Getting_resources)

        CMD.CommandText = "SELECT USERID FROM FACTUALDATA.PROJRES WHERE PROJECTID='{0}'"
        CMD.CommandText = String.Format(CMD.CommandText, Replace(Selected_project, "'", "''"))

        RDR = CMD.ExecuteReader

        Dim intI As Integer = 0

        Dim strResources(0) As String
        Do While RDR.Read
            ReDim Preserve strResources(intI)
            strResources(intI) = RDR(0).ToString.Trim
            intI += 1
        Loop
        RDR.Close()
        RDR.Dispose()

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

            strSQL = "SELECT CASE REPLANNED WHEN TRUE THEN RSDATE ELSE PSDATE END AS STARTDATE,CASE REPLANNED WHEN TRUE THEN REDATE ELSE PEDATE END AS ENDDATE,CASE REPLANNED WHEN TRUE THEN  RDURATION ELSE PDURATION END AS DURATION,ASSIGNEDTO,LTID,SUMMARY,TASKSTATUS,WKEND1,WKEND2,MODULE FROM FACTUALDATA.TASKS WHERE PROJECT='{0}' AND TASKSTATUS<>'INVALID'"
            CMD.CommandText = String.Format(strSQL, Replace(Selected_project, "'", "''"))
            RDR = CMD.ExecuteReader

            Dim intIDs(0) As Integer
            While RDR.Read
                Dim Result() As String
                Dim ResultDt() As Date

                If String.IsNullOrEmpty(RDR(3).ToString.Trim) Then Continue While
                Result = RDR(3).ToString.Trim.Split(","c)

                Dim sdf As Date, edf As Date
                Dim dbd As String
                Dim mdn As String

                sdf = CDate(RDR(0).ToString)
                edf = CDate(RDR(1).ToString)
                dbd = RDR(2).ToString
                mdn = RDR(9).ToString

                Dim dback() As String = dbd.Split("-"c)
                If dback(0) = "d" Then
                    dback(1) = CDbl(dback(1)) * 8
                End If

                Dim diff As Integer = CType(DateDiff(DateInterval.Day, sdf, edf) + 1, Integer)
                ReDim ResultDt(0)

                Dim cnt As Integer = 0

                Dim wkendCnt As Integer = 0

                Dim WkendBool As Boolean = False
                For ii As Integer = 0 To diff - 1
                    If (DateAdd(DateInterval.Day, ii, sdf).DayOfWeek = DayOfWeek.Saturday) AndAlso (Not RDR(7)) Then
                        wkendCnt += 1
                    ElseIf (DateAdd(DateInterval.Day, ii, sdf).DayOfWeek = DayOfWeek.Sunday) AndAlso (Not RDR(8)) Then
                        wkendCnt += 1
                    Else
                        ReDim Preserve ResultDt(cnt)
                        WkendBool = True
                        ResultDt(cnt) = DateAdd(DateInterval.Day, ii, sdf)
                        cnt += 1
                    End If
                Next

                If WkendBool Or diff = wkendCnt Then

                    For i As Integer = 0 To ResultDt.Length - 1
                        For j As Integer = 0 To Result.Length - 1

                            If diff = wkendCnt Then
                                ReDim Preserve intIDs(intIDs.Length)
                                intIDs(intIDs.Length - 1) = CInt(RDR(4).ToString)
                                Exit For
                            End If


                            AC.AddPercentForResource(Result(j), ResultDt(i), CInt(CDbl(dback(1)) * 100 / (8 * (diff - wkendCnt))), RDR(5).ToString, CInt(RDR(4).ToString), RDR(6).ToString, CSng(CDbl(dback(1)) / (diff - wkendCnt)), mdn)
                        Next
                    Next

                End If
            End While
            RDR.Close()
            RDR.Dispose()

            Dim strIds As String = ""

            If intIDs.Length > 1 Then

                For xx As Integer = 1 To intIDs.Length - 1
                    strIds &= ", " & intIDs(xx)
                Next

                MsgBox("I am not showing a task as the task falls on weekends, but seems, weekend is false for TaskID " & strIds, MsgBoxStyle.Critical)
            End If


            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            If RDR IsNot Nothing Then RDR.Close()
            DE(ex)
        End Try
    End Sub

    Private Sub MonthYear1_MonthChanged() Handles MonthYear1.MonthChanged, MonthYear1.YearChanged
        If AC Is Nothing Then Exit Sub
        AC.MonthYear = MonthYear1.Date
        LoadTasks()
    End Sub

    Private Sub MonthYear1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthYear1.Load

    End Sub
End Class
