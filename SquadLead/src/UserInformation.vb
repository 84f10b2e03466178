''' <summary>
''' Dialog that sets the CanDo flag on each Yni4 member of SettingControl1 and then applies them.
''' Modules, projects, project resources, users and variables are set to True. Document types,
''' documents, meetings, queries and tasks follow the ComFun.FH flags. OK and Cancel close the form
''' with the matching DialogResult.
''' </summary>
Friend Class UserInformation

    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        With SettingControl1
            .Yni4Doctypes.CanDo = ComFun.FH.DocumentsAndMeetings
            .Yni4Documents.CanDo = ComFun.FH.DocumentsAndMeetings
            .Yni4Modules.CanDo = True
            .Yni4Projects.CanDo = True
            .Yni4Projres.CanDo = True
            .Yni4Queries.CanDo = ComFun.FH.Queries
            .Yni4Tasks.CanDo = ComFun.FH.Tasks
            .Yni4Users.CanDo = True
            .Yni4Variables.CanDo = True
            .Yni4Meetings.CanDo = ComFun.FH.DocumentsAndMeetings
            ' Runs last, after every CanDo flag above has been assigned.
            .SetUserPermissions()
        End With

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
