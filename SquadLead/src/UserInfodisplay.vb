' Sets up a user information form for whoever is logged in, based on the user type in
' ComFun.UserIs. SetUserPermissions first clears the four project-list boxes. It then applies a
' fixed pattern of four flags to each Yni4 control, sets ynibkp and the type label. For the four
' project-level user types it calls LoadDetails, which runs four parameterised queries on the
' shared CMD, CON and RDR objects and fills the boxes with project IDs, one per line.
Imports SquadLead.ComFun

Friend Class UserInfodisplay

    ''' <summary>
    ''' Call this after ComFun.UserIs is set. The four boxes are cleared first because LoadDetails
    ''' appends to them, and a second call would otherwise repeat every project ID.
    ''' </summary>
    Friend Sub SetUserPermissions()
        txtAdminof.Clear()
        txtUserof.Clear()
        txtPUserof.Clear()
        txtLeadof.Clear()
        ' Values of UserIs not listed below match no branch, so the Yni4 controls, ynibkp and the
        ' label keep their earlier settings. LoadDetails still runs for them, because only
        ' Undefined and SuperAdmin are excluded further down.
        Select Case ComFun.UserIs
            ' Only ProjectAdmin and SuperAdmin get all four flags on Yni4Queries.
            Case UserType.ProjectAdmin
                Yni4Tasks.SetProp(True, True, True, True)
                Yni4Modules.SetProp(True, True, True, True)
                Yni4Doctypes.SetProp(True, True, True, True)
                Yni4Documents.SetProp(True, True, True, True)
                Yni4Projects.SetProp(False, False, False, False)
                Yni4Projres.SetProp(True, False, False, False)
                Yni4TaskTypes.SetProp(True, False, False, False)
                Yni4Users.SetProp(False, False, False, False)
                Yni4Variables.SetProp(True, True, True, True)
                Yni4Queries.SetProp(True, True, True, True)
                Yni4Meetings.SetProp(True, True, True, True)
                ynibkp.Yes = False
                lblType_of_User.Text = "Type of User  :  Project Administrator"
            Case UserType.ProjectLead
                Yni4Tasks.SetProp(True, True, True, True)
                Yni4Modules.SetProp(True, False, False, False)
                Yni4Doctypes.SetProp(True, False, False, False)
                Yni4Documents.SetProp(True, True, True, True)
                Yni4Projects.SetProp(False, False, False, False)
                Yni4Projres.SetProp(True, False, False, False)
                Yni4TaskTypes.SetProp(True, False, False, False)
                Yni4Users.SetProp(False, False, False, False)
                Yni4Variables.SetProp(True, True, True, True)
                Yni4Queries.SetProp(True, False, False, False)
                Yni4Meetings.SetProp(True, True, True, True)
                ynibkp.Yes = False
                lblType_of_User.Text = "Type of User  :  Project Lead"
            Case UserType.PrivilegedUser
                Yni4Tasks.SetProp(True, True, True, False)
                Yni4Modules.SetProp(True, False, False, False)
                Yni4Doctypes.SetProp(True, False, False, False)
                Yni4Documents.SetProp(True, True, False, False)
                Yni4Projects.SetProp(False, False, False, False)
                Yni4Projres.SetProp(True, False, False, False)
                Yni4TaskTypes.SetProp(True, False, False, False)
                Yni4Users.SetProp(False, False, False, False)
                Yni4Variables.SetProp(True, False, False, False)
                Yni4Queries.SetProp(True, False, False, False)
                Yni4Meetings.SetProp(True, True, True, True)
                ynibkp.Yes = False
                lblType_of_User.Text = "Type of User  :  Privileged user"
            Case UserType.ProjectUser
                Yni4Tasks.SetProp(True, False, True, False)
                Yni4Modules.SetProp(True, False, False, False)
                Yni4Doctypes.SetProp(True, False, False, False)
                Yni4Documents.SetProp(True, True, False, False)
                Yni4Projects.SetProp(False, False, False, False)
                Yni4Projres.SetProp(True, False, False, False)
                Yni4TaskTypes.SetProp(True, False, False, False)
                Yni4Users.SetProp(False, False, False, False)
                Yni4Variables.SetProp(True, False, False, False)
                Yni4Queries.SetProp(True, False, False, False)
                Yni4Meetings.SetProp(True, True, True, True)
                ynibkp.Yes = False
                lblType_of_User.Text = "Type of User  :  Project User"
            ' SuperAdmin is the reverse of the project roles. The task, module, doctype, document
            ' and meeting controls are all off, while projects, project resources, task types and
            ' users are all on. It is also the only branch that sets ynibkp.Yes to True.
            Case UserType.SuperAdmin
                Yni4Tasks.SetProp(False, False, False, False)
                Yni4Modules.SetProp(False, False, False, False)
                Yni4Doctypes.SetProp(False, False, False, False)
                Yni4Documents.SetProp(False, False, False, False)
                Yni4Projects.SetProp(True, True, True, True)
                Yni4Projres.SetProp(True, True, True, True)
                Yni4TaskTypes.SetProp(True, True, True, True)
                Yni4Users.SetProp(True, True, True, True)
                Yni4Variables.SetProp(True, True, True, True)
                Yni4Queries.SetProp(True, True, True, True)
                Yni4Meetings.SetProp(False, False, False, False)
                ynibkp.Yes = True
                lblType_of_User.Text = "Type of User  :  Super Administrator"
            ' Undefined turns every flag off, and the label shows only its base text with no role
            ' name.
            Case UserType.Undefined
                Yni4Tasks.SetProp(False, False, False, False)
                Yni4Modules.SetProp(False, False, False, False)
                Yni4Doctypes.SetProp(False, False, False, False)
                Yni4Documents.SetProp(False, False, False, False)
                Yni4Projects.SetProp(False, False, False, False)
                Yni4Projres.SetProp(False, False, False, False)
                Yni4TaskTypes.SetProp(False, False, False, False)
                Yni4Users.SetProp(False, False, False, False)
                Yni4Variables.SetProp(False, False, False, False)
                Yni4Queries.SetProp(False, False, False, False)
                ynibkp.Yes = False
                Yni4Meetings.SetProp(False, False, False, False)
                lblType_of_User.Text = "Type of user"
        End Select
        ' SuperAdmin and Undefined skip the lookup, so their boxes stay empty after the clears at
        ' the top.
        If ComFun.UserIs <> UserType.Undefined And ComFun.UserIs <> UserType.SuperAdmin Then
            LoadDetails()
        End If
    End Sub

    ''' <summary>
    ''' The Load handler is empty, so nothing is filled when the form opens. SetUserPermissions must
    ''' be called for that.
    ''' </summary>
    Private Sub UserInfodisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' The four queries run one after another on the same command. Before each one, its text and
    ''' parameters are replaced and the previous reader is closed, because only one reader can be
    ''' open on the connection at a time.
    ''' </summary>
    Private Sub LoadDetails()
        Try
            S(StatusMessage.Getting_user_information)
            Dim STR As String
            ' A project appears once even if the user is both its ADMINISTRATOR and holds MADM on
            ' it. Both conditions test the same PROJECTS row, so that row is returned only once.
            STR = "SELECT PROJECTID FROM FACTUALDATA.PROJECTS WHERE ADMINISTRATOR=@uid OR PROJECTID IN(SELECT PROJECTID FROM FACTUALDATA.PROJRES WHERE USERID=@uid AND PROJROLE='MADM')"
            CMD.CommandText = STR
            ' Clearing the parameters before each AddWithValue is needed. Otherwise @uid would be
            ' added a second time to the reused command.
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@uid", WHOLOGGEDIN)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                ' Each ID is followed by vbCrLf. For example, rows P1 and P2 give the text "P1",
                ' newline, "P2", newline, ending with a trailing line break.
                txtAdminof.Text += RDR.Item(0) + vbCrLf
            Loop
            RDR.Close()
            RDR.Dispose()
            '
            STR = "SELECT PROJECTID FROM FACTUALDATA.PROJRES WHERE USERID=@uid AND PROJROLE='LEAD'"
            ' The remaining three queries differ only in the PROJROLE value (LEAD, PUSR, USER) and
            ' in the box they fill.
            CMD.CommandText = STR
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@uid", WHOLOGGEDIN)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                txtLeadof.Text += RDR.Item(0) + vbCrLf
            Loop
            RDR.Close()
            RDR.Dispose()
            '
            STR = "SELECT PROJECTID FROM FACTUALDATA.PROJRES WHERE USERID=@uid AND PROJROLE='PUSR'"
            CMD.CommandText = STR
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@uid", WHOLOGGEDIN)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                txtPUserof.Text += RDR.Item(0) + vbCrLf
            Loop
            RDR.Close()
            RDR.Dispose()
            '
            STR = "SELECT PROJECTID FROM FACTUALDATA.PROJRES WHERE USERID=@uid AND PROJROLE='USER'"
            CMD.CommandText = STR
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@uid", WHOLOGGEDIN)
            CMD.Connection = CON
            RDR = CMD.ExecuteReader
            Do While RDR.Read
                txtUserof.Text += RDR.Item(0) + vbCrLf
            Loop
            RDR.Close()
            RDR.Dispose()
            ' The parameters are cleared after the last query so that @uid is not left on the
            ' shared command for its next user.
            CMD.Parameters.Clear()
            '
            S(StatusMessage.Ready_sir)
        Catch ex As Exception
            ' After a failure the reader is closed, the Ready status is not shown, and the boxes
            ' keep whatever rows were read before it.
            If RDR IsNot Nothing Then RDR.Close()
            ' The exception is passed to DE instead of being rethrown, so SetUserPermissions
            ' returns normally after a failed lookup.
            DE(ex)
        End Try
    End Sub
End Class
