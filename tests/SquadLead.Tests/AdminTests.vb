Imports ValviTec.Libraries
Imports Xunit

''' <summary>The SuperAdmin's Settings window, backup and restore, and user information (jobs 5 to 7).</summary>
Public Class AdminTests

    Private Shared Function OpenSettings() As AdminSettings
        Db.Prepare()
        Db.LoginAs("sladmin", Db.SladminPassword)
        Dim a As New AdminSettings
        a.MdiParent = newMain
        a.Show()
        Return a
    End Function

    <Fact>
    Public Sub UsersProjectsResourcesAndTypesAreStoredAsLoginAndProjectChangedReadThem()
        UI.Run(Sub()
                   Db.Prepare()
                   Dim stored As String = CStr(Db.Scalar("SELECT UPASSWORD FROM FACTUALDATA.USERS WHERE USERID='bob'"))
                   Assert.Equal("bob-pw", New Encryptor().DecryptTripleDES(stored, UserKey))
                   ' Prepare's AddUser sets no check box, so both ENABLED and ENABLEMAIL read Y as
                   ' the window leaves them, and the e-mail is the user name plus "@example.com".
                   Assert.Equal("bob@example.com|Y|Y", Db.Scalar("SELECT EMAIL||'|'||ENABLED||'|'||ENABLEMAIL FROM FACTUALDATA.USERS WHERE USERID='bob'"))
                   Assert.Equal("alice|127.0.0.1,N,25", Db.Scalar("SELECT ADMINISTRATOR||'|'||SMTP FROM FACTUALDATA.PROJECTS WHERE PROJECTID='Apollo'"))
                   ' The role comes from Prepare's resource list, which puts bob in Apollo as
                   ' LEAD.
                   Assert.Equal("LEAD", Db.Scalar("SELECT PROJROLE FROM FACTUALDATA.PROJRES WHERE PROJECTID='Apollo' AND USERID='bob'"))
                   ' Prepare adds the Development type without marking it as a bug type, so ISBUG
                   ' holds N.
                   Assert.Equal("N", Db.Scalar("SELECT ISBUG FROM FACTUALDATA.TYPES WHERE PROJECT='Apollo' AND TYPEID='Development'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub UserChecksModifyAndDelete()
        UI.Run(Sub()
                   Dim a As AdminSettings = OpenSettings()
                   ' A blank user id adds nothing; a taken one is refused by the database.
                   a.txtUserID.Text = ""
                   a.txtUserPassword.Text = "x"
                   Click(a, "butAddUser")
                   ' The duplicate insert reports its database error in a message box, so the OK
                   ' answer is given before the second add.
                   Reply(DialogResult.OK)
                   ' bob already exists from Prepare, so this insert hits the primary key.
                   Db.AddUser(a, "bob")
                   ' Single requires exactly one message, which shows that the blank user ID
                   ' raised none and that the duplicate error is the only one.
                   Assert.Contains("duplicate key", Messages.Single)
                   Db.AddUser(a, "erin")
                   ' Selecting the row loads erin into the fields, so the modify changes only the
                   ' e-mail and the Enabled box set next.
                   a.lsvUsers.Items("erin").Selected = True
                   a.txtEmail.Text = "erin@example.org"
                   a.chkEnabled.Checked = False
                   Click(a, "butModifyUser")
                   Assert.Equal("erin@example.org|N", Db.Scalar("SELECT EMAIL||'|'||ENABLED FROM FACTUALDATA.USERS WHERE USERID='erin'"))
                   ' The stored password still decrypts to "erin-pw", so modifying the e-mail and
                   ' Enabled flag leaves the password as it was.
                   Assert.Equal("erin-pw", New Encryptor().DecryptTripleDES(CStr(Db.Scalar("SELECT UPASSWORD FROM FACTUALDATA.USERS WHERE USERID='erin'")), UserKey))
                   ' Clearing here makes the delete prompt the only message that the next
                   ' assertion sees.
                   Messages.Clear()
                   a.lsvUsers.Items("erin").Selected = True
                   ' A No answer keeps the row, so the count below stays 1.
                   Reply(DialogResult.No)
                   Click(a, "butDeleteUser")
                   Assert.Equal("Do you really want to delete the UserID", Messages.Single)
                   Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.USERS WHERE USERID='erin'"))
                   a.lsvUsers.Items("erin").Selected = True
                   Reply(DialogResult.Yes)
                   Click(a, "butDeleteUser")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.USERS WHERE USERID='erin'"))
                   a.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ProjectModifyAndResourceAndTypeDeletes()
        UI.Run(Sub()
                   Dim a As AdminSettings = OpenSettings()
                   ' Hermes starts with carol as administrator and an empty SMTP text.
                   Db.AddProject(a, "Hermes", "carol", "")
                   ' dave is Hermes' only resource, so Items(0) on the resources tab is his row.
                   Db.AddResource(a, "Hermes", "dave", "USER")
                   a.tabMain.SelectedTab = a.tbpProjects
                   a.lsvProjects.Items("Hermes").Selected = True
                   a.cboAdministrator.SelectedItem = "dave"
                   a.txtSMTP.Text = "mail.example.com,Y,465"
                   Click(a, "butModifyProject")
                   Assert.Equal("dave|mail.example.com,Y,465", Db.Scalar("SELECT ADMINISTRATOR||'|'||SMTP FROM FACTUALDATA.PROJECTS WHERE PROJECTID='Hermes'"))
                   a.tabMain.SelectedTab = a.tbpResources
                   ' Choosing Hermes fills the resource list with Hermes' rows only.
                   a.cboResProject.SelectedItem = "Hermes"
                   a.lsvResources.Items(0).Selected = True
                   Reply(DialogResult.Yes)
                   Click(a, "butDeleteResource")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJRES WHERE PROJECTID='Hermes'"))
                   a.tabMain.SelectedTab = a.tbpTypes
                   a.cboTypeProject.SelectedItem = "Hermes"
                   ' Support is Hermes' only type, so after its delete no TYPES row for Hermes
                   ' remains.
                   a.txtTypeID.Text = "Support"
                   Click(a, "butAddType")
                   a.lstTypes.SelectedItem = "Support"
                   Reply(DialogResult.Yes)
                   Click(a, "butDeleteType")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.TYPES WHERE PROJECT='Hermes'"))
                   a.tabMain.SelectedTab = a.tbpProjects
                   a.lsvProjects.Items("Hermes").Selected = True
                   Reply(DialogResult.Yes)
                   ' The project goes last, once its resource and type rows are already removed.
                   Click(a, "butDeleteProject")
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJECTS WHERE PROJECTID='Hermes'"))
                   ' The array holds exactly these three prompts in order, so no other message
                   ' came up between the three deletes.
                   Assert.Equal({"Do you really want to delete the Project user", "Do you really want to delete the Project task type", "Do you really want to delete the Project"}, Messages.ToArray)
                   a.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub BackupThenRestoreBringsRowsBack()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("sladmin", Db.SladminPassword)
                   Dim b As New BackupnRestore
                   b.MdiParent = newMain
                   b.Show()
                   ' The live projects table is moved into the list of tables to back up.
                   b.lstAvtables.SelectedItem = "projects"
                   b.butAdd.PerformClick()
                   Reply(DialogResult.Yes)
                   b.butBackup.PerformClick()
                   ' The copy holds Apollo and Zeus, the two projects Prepare entered.
                   Assert.Equal(2L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJECTS_BKP"))
                   ' Zeus is removed from the live table so that the restore has a row to bring
                   ' back.
                   Db.Scalar("DELETE FROM FACTUALDATA.PROJECTS WHERE PROJECTID='Zeus'")
                   b.lstAvtables1.SelectedItem = "projects_bkp"
                   b.butAdd1.PerformClick()
                   Reply(DialogResult.Yes)
                   b.butRestoretables.PerformClick()
                   Assert.Equal(1L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJECTS WHERE PROJECTID='Zeus'"))
                   Assert.Contains("Successfully restored projects", b.txtLog.Text)
                   b.butVacuum.PerformClick()
                   Assert.Equal(2, Messages.Count)
                   ' A restore whose insert fails leaves the live table as it was.
                   Db.Scalar("INSERT INTO FACTUALDATA.PROJECTS_BKP SELECT * FROM FACTUALDATA.PROJECTS_BKP WHERE PROJECTID='Zeus'")
                   ' Yes answers the restore's confirmation and OK answers the error that follows.
                   Reply(DialogResult.Yes, DialogResult.OK)
                   Dim logged As String = b.txtLog.Text
                   b.butRestoretables.PerformClick()
                   Assert.Contains("duplicate key", Messages.Last)
                   ' The log text is unchanged, so a failed restore writes no success line.
                   Assert.Equal(logged, b.txtLog.Text)
                   ' Apollo and Zeus are still there, so the failed restore left the live table as
                   ' it was.
                   Assert.Equal(2L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.PROJECTS"))
                   b.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub UserInformationShowsTheRoleAndTheProjects()
        UI.Run(Sub()
                   Db.Prepare()
                   ' bob is LEAD of Apollo and, through Prepare, administrator of Zeus.
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Dim info As New UserInformation
                   With info.SettingControl1
                       Assert.Equal("Type of User  :  Project Lead", .lblType_of_User.Text)
                       Assert.Equal("Apollo", .txtLeadof.Text.Trim)
                       ' Zeus is the project that Prepare added with bob as administrator.
                       Assert.Equal("Zeus", .txtAdminof.Text.Trim)
                       Assert.True(.Yni4Tasks.YesNoIndicator2.Yes)
                       Assert.False(.Yni4Modules.YesNoIndicator2.Yes)
                   End With
               End Sub)
    End Sub

End Class
