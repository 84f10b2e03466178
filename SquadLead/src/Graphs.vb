''' <summary>
''' Draws a grouped bar chart of task counts per module and status for the selected project in a
''' ZedGraph control. Loading the form fills the combo box and selects its first item, which raises
''' the selection handler that calls SetTaskReport. SetTaskReport replaces the control's pane, reads
''' grouped counts through the shared CMD and RDR, and stores them in one array per status, all
''' indexed by module. It then adds one bar series per status against the module labels, and the
''' pane being drawn is kept in mypane.
''' </summary>
Class Graphs
    Dim mypane As ZedGraph.GraphPane
    Private Sub Graphs_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

    End Sub

    Private Sub Graphs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With cboGraphfor
            ' The task item is only offered when FH.Tasks is true.
            If FH.Tasks Then .Items.Add("Tasks and status")

            ' Selecting the first item raises SelectedIndexChanged, which is what first draws the
            ' chart.
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub cboGraphfor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphfor.SelectedIndexChanged
        ' The handler always passes True, so the task query is used whichever item is chosen.
        SetTaskReport(True)
    End Sub


    Private Sub SetTaskReport(ByVal istasks As Boolean)

        With ZedGraphControl1
            ' Clearing the pane list and adding a fresh pane keeps bars from a previous selection
            ' from piling up on the chart.
            .Dock = DockStyle.None
            .MasterPane.PaneList.Clear()
            .MasterPane.Add(New ZedGraph.GraphPane)

            mypane = .GraphPane
            .Invalidate()
            .Dock = DockStyle.Fill
        End With

        ' Every array starts with one slot so index 0 exists for the first module. If there are no
        ' rows, the one label stays Nothing and every count stays 0.
        Dim Modules(0) As String ' empty array of string

        Dim Unassigned(0), Assigned(0), Progress(0), Concern(0), Complete(0), Invalid(0) As Double

        Dim statuscategories() As String = {"UNASSIGNED", "ASSIGNED", "PROGRESS", "CONCERN", "COMPLETE", "INVALID"}

        Dim mycolors() As System.Drawing.Color = {Color.Goldenrod, Color.LightGreen, Color.Green, Color.Red, Color.Blue, Color.Purple}

        Try
            Dim sqltext As String
            If istasks Then
                sqltext = "SELECT MODULE,TASKSTATUS,COUNT(*) FROM FACTUALDATA.TASKS WHERE PROJECT=@project GROUP BY MODULE,TASKSTATUS ORDER BY MODULE,TASKSTATUS"
            Else
                sqltext = "SELECT CATEGORY,BUGSTATUS,COUNT(*) FROM FACTUALDATA.BUGS WHERE PROJECT=@project GROUP BY CATEGORY,BUGSTATUS ORDER BY CATEGORY,BUGSTATUS"
            End If

            CMD.CommandText = sqltext
            CMD.Parameters.Clear()
            Dim prmProject = CMD.CreateParameter()
            prmProject.ParameterName = "@project"
            prmProject.Value = String.Format("{0}", Selected_project)
            CMD.Parameters.Add(prmProject)

            RDR = CMD.ExecuteReader
            ' Parameters are cleared once the reader is open, so CMD is ready for its next use.
            CMD.Parameters.Clear()
            Dim i As Integer = 0
            Dim currentModule As String = ""
            Dim InitLoop As Boolean = True

            ' Rows are ordered by module, so a change in the first column starts a new module. For
            ' example, rows (A,ASSIGNED,3), (A,COMPLETE,2), (B,CONCERN,1) give Modules {A,B},
            ' Assigned {3,0}, Complete {2,0} and Concern {0,1}.
            While (RDR.Read())
                If InitLoop Then
                    Modules(i) = RDR.Item(0).ToString.Trim
                    currentModule = Modules(i)
                    Unassigned(i) = 0
                    Assigned(i) = 0
                    Concern(i) = 0
                    Progress(i) = 0
                    Complete(i) = 0
                    Invalid(i) = 0

                    InitLoop = False
                Else
                    'if the row value does not match the
                    'current then do an insert redim and increment and then store
                    'else just store the values
                    If currentModule <> RDR.Item(0).ToString.Trim Then
                        ' Each array grows by one slot and the new slot is zeroed, so all the
                        ' arrays keep the same length as Modules.
                        i = i + 1

                        ReDim Preserve Modules(i)
                        Modules(i) = RDR.Item(0).ToString.Trim
                        currentModule = RDR.Item(0).ToString.Trim

                        ReDim Preserve Unassigned(i)
                        ReDim Preserve Assigned(i)
                        ReDim Preserve Concern(i)
                        ReDim Preserve Progress(i)
                        ReDim Preserve Complete(i)
                        ReDim Preserve Invalid(i)

                        Unassigned(i) = 0
                        Assigned(i) = 0
                        Concern(i) = 0
                        Progress(i) = 0
                        Complete(i) = 0
                        Invalid(i) = 0
                    End If

                End If
                ' The first matching status stores the count and leaves the loop. A status that
                ' matches none of the six leaves the counts unchanged.
                For j = 0 To 5
                    Dim statusName As String = RDR.Item(1).ToString.Trim
                    If statusName = statuscategories(0) Then
                        ' The COUNT value from the third column is converted to Double when it is
                        ' stored.
                        Unassigned(i) = RDR.Item(2)
                        Exit For
                    ElseIf statusName = statuscategories(1) Then
                        Assigned(i) = RDR.Item(2)
                        Exit For
                    ElseIf statusName = statuscategories(2) Then
                        Progress(i) = RDR.Item(2)
                        Exit For
                    ElseIf statusName = statuscategories(3) Then
                        Concern(i) = RDR.Item(2)
                        Exit For
                    ElseIf statusName = statuscategories(4) Then
                        Complete(i) = RDR.Item(2)
                        Exit For
                    ElseIf statusName = statuscategories(5) Then
                        Invalid(i) = RDR.Item(2)
                        Exit For
                    End If
                Next
            End While

            RDR.Close()
            RDR.Dispose()
        Catch ex As Exception
            ' After a failure the chart is still built from whatever the arrays hold so far.
            DE(ex)
        End Try

        'set properties for the charting component
        With mypane


            If istasks Then
                .Title.Text = "Module wise task counts"
                .XAxis.Title.Text = "Modules"
                .YAxis.Title.Text = "Status counts"

            Else
                .Title.Text = "Category wise bug counts"
                .XAxis.Title.Text = "Categories"
                .YAxis.Title.Text = "Status counts"
            End If

            .XAxis.MajorTic.IsBetweenLabels = True
            .XAxis.CrossAuto = True

            ' Label n belongs with element n of each count array.
            .XAxis.Scale.TextLabels = Modules

            ' A text axis puts the bars at ordinal positions, one group per label.
            .XAxis.Type = ZedGraph.AxisType.Text

            .Chart.Fill = New ZedGraph.Fill(Color.White, Color.FromArgb(255, 255, 166), 90.0F)

            .Fill = New ZedGraph.Fill(Color.FromArgb(250, 250, 255))

        End With

        Dim curve As ZedGraph.BarItem

        ' One bar series is added per status, in statuscategories order, coloured from the
        ' mycolors entry at the same index.
        For iz As Integer = 0 To 5
            Select Case statuscategories(iz)
                Case "UNASSIGNED"
                    ' Passing Nothing for the x values lets ZedGraph place each value at its
                    ' ordinal label position.
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Unassigned, mycolors(iz))
                Case "ASSIGNED"
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Assigned, mycolors(iz))
                Case "PROGRESS"
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Progress, mycolors(iz))
                Case "CONCERN"
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Concern, mycolors(iz))
                Case "COMPLETE"
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Complete, mycolors(iz))
                Case "INVALID"
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Invalid, mycolors(iz))
                Case Else
                    curve = mypane.AddBar(statuscategories(iz), Nothing, Unassigned, mycolors(iz))
            End Select
            ' Each bar is filled with a gradient that runs from the status colour through white.
            curve.Bar.Fill = New ZedGraph.Fill(mycolors(iz), Color.White, mycolors(iz))
        Next

        ' AxisChange recalculates the axis scales to fit the new bars.
        ZedGraphControl1.AxisChange()


    End Sub

End Class
