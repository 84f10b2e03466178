''' <summary>
''' Lists the projects the logged-in user administers or belongs to, with the current one
''' selected. OK sets Selected_project to the chosen project, or to "" when none is chosen;
''' Cancel leaves it as it was.
''' </summary>
Friend Class ProjectSelector

    Private CurrentProject As String

    Friend Sub New(ByVal currentProject As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.CurrentProject = currentProject
    End Sub

    Private Sub ProjectSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            S(StatusMessage.Getting_projects)
            CMD.CommandText = "SELECT PROJECTID FROM FACTUALDATA.PROJECTS WHERE ADMINISTRATOR=@userid OR PROJECTID IN (SELECT PROJECTID FROM FACTUALDATA.PROJRES WHERE USERID=@userid) ORDER BY PROJECTID"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@userid", WHOLOGGEDIN)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                lstProjects.Items.Add(RDR(0).ToString.Trim)
            Loop
            RDR.Close()
            RDR.Dispose()
            CMD.Parameters.Clear()
            If lstProjects.Items.Contains(CurrentProject) Then lstProjects.SelectedItem = CurrentProject
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            DE(ex)
        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, lstProjects.DoubleClick
        If lstProjects.SelectedItem Is Nothing Then
            Selected_project = ""
        Else
            Selected_project = lstProjects.SelectedItem.ToString
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
