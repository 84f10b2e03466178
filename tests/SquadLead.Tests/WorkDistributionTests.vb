Imports Xunit

''' <summary>Work distribution: each member's share of an eight-hour day (job 17).</summary>
Public Class WorkDistributionTests

    Private Shared Sub AddTask(ByVal user As String, ByVal start As String, ByVal finish As String, ByVal duration As String, ByVal weekends As Boolean,
                               Optional ByVal replanned As String() = Nothing)
        Db.Scalar("INSERT INTO FACTUALDATA.TASKS(PROJECT,MODULE,ASSIGNEDTO,CREATEDBY,TASKSTATUS,SUMMARY,LTID,PSDATE,PEDATE,PDURATION,WKEND1,WKEND2,REPLANNED,RSDATE,REDATE,RDURATION) " &
                  "VALUES('Apollo','Core',@p0,'alice','ASSIGNED','Planned work',900,@p1::date,@p2::date,@p3,@p4,@p4,@p5,@p6::date,@p7::date,@p8)",
                  user, start, finish, duration, weekends, replanned IsNot Nothing,
                  If(replanned, {start})(0), If(replanned, {start, finish})(1), If(replanned, {"", "", duration})(2))
    End Sub

    ''' <summary>The percent the sheet shows for a member on a day.</summary>
    Private Shared Function Percent(ByVal wd As WorkDistribution, ByVal user As String, ByVal day As String) As Integer
        ' Finds the cell by late binding on DaysCol's items, matching Resource and the day as a
        ' date, and throws when no cell matches that pair.
        Dim sheet As Object = Field(wd, "AC")
        For Each cell As Object In CType(Field(sheet, "DaysCol"), IEnumerable)
            If cell.Resource = user AndAlso CDate(cell.InnerDate) = CDate(day) Then Return cell.PercentageOccupied
        Next
        Throw New ArgumentException("No cell for " & user & " on " & day)
    End Function

    <Fact>
    Public Sub SharesOfTheDayPerMember()
        UI.Run(Sub()
                   Db.Prepare()
                   ' A task on a weekend that nobody works is reported, whatever row comes first.
                   Db.Scalar("DELETE FROM FACTUALDATA.TASKS WHERE PROJECT='Apollo'")
                   AddTask("carol", "2031-03-15", "2031-03-16", "h-16", False)
                   ' The week of Monday 3 March 2031: 56 hours, without and with weekends.
                   AddTask("dave", "2031-03-03", "2031-03-09", "h-56", False)
                   AddTask("carol", "2031-03-03", "2031-03-09", "h-56", True)
                   ' Planned for the 10th, replanned over the 11th and 12th.
                   AddTask("bob", "2031-03-10", "2031-03-10", "h-8", False, {"2031-03-11", "2031-03-12", "h-8"})
                   AddTask("bob", "2031-04-01", "2031-04-01", "h-8", False)
                   Try
                       Db.LoginAs("bob", "bob-pw", "Apollo")
                       newMain.butWorkDist.PerformClick()
                       Dim wd As WorkDistribution = newMain.MdiChildren.OfType(Of WorkDistribution).Last
                       ' The control opens on the current month in MMM-yyyy form.
                       Assert.Equal(Format(Date.Today, "MMM-yyyy"), wd.MonthYear1.Date)
                       ' OK answers the message box the March change raises for carol's task on
                       ' the 15th and 16th, a Saturday and Sunday, with weekends off.
                       Reply(DialogResult.OK)
                       wd.MonthYear1.Date = "Mar-2031"
                       Assert.Equal("I am not showing a task as the task falls on weekends, but seems, weekend is false for TaskID , 900", Messages.Last)
                       ' dave's 56 hours over Monday to Friday is 11.2 hours a day, 140% of eight;
                       ' Saturday the 8th gets 0 since weekends are off.
                       Assert.Equal(140, Percent(wd, "dave", "2031-03-05"))
                       Assert.Equal(0, Percent(wd, "dave", "2031-03-08"))
                       ' carol's 56 hours over all seven days is 8 a day, 100%.
                       Assert.Equal(100, Percent(wd, "carol", "2031-03-08"))
                       ' bob's planned day, the 10th, shows 0; the replanned 8 hours over the 11th
                       ' and 12th give 4 a day, 50%.
                       Assert.Equal(0, Percent(wd, "bob", "2031-03-10"))
                       Assert.Equal(50, Percent(wd, "bob", "2031-03-12"))
                       ' The April task does not reach into March.
                       Assert.Equal(0, Percent(wd, "bob", "2031-03-31"))
                       wd.MonthYear1.Date = "Apr-2031"
                       ' Switching to April rereads the month: bob's single 8-hour day is 100% and
                       ' dave has nothing.
                       Assert.Equal(100, Percent(wd, "bob", "2031-04-01"))
                       Assert.Equal(0, Percent(wd, "dave", "2031-04-01"))
                       ' A month the sheet cannot read is refused with its error, not an exception.
                       Dim sheet As Object = Field(wd, "AC")
                       ' Late-bound set of an unreadable month; the sheet keeps April, which reads
                       ' back as 4-2031.
                       sheet.MonthYear = "Foo-2031"
                       Assert.Equal("4-2031", sheet.MonthYear)
                       wd.Close()
                   Finally
                       ' LTID 900 marks every row this test added, so they are removed even when
                       ' an assertion fails.
                       Db.Scalar("DELETE FROM FACTUALDATA.TASKS WHERE LTID=900")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub MonthArrowsWorkInAnyCulture()
        UI.Run(Sub()
                   Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   ' The body runs on the UI thread all tests share, so the culture is restored in
                   ' Finally to keep later tests in their own culture.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                   Try
                       Dim m As New ValviTec.Controls.MonthYear
                       Click(m, "butRight")
                       ' After butRight the Date must be next month in invariant-culture
                       ' abbreviations, though the thread's culture is German.
                       Assert.Equal(Date.Today.AddMonths(1).ToString("MMM-yyyy", Globalization.CultureInfo.InvariantCulture), m.Date)
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
    End Sub

End Class
