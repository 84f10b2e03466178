Imports Xunit

''' <summary>Choosing a project and the roles, the Modules window and the main window's own controls (jobs 8, 9, 23, 24).</summary>
Public Class ProjectTests

    <Fact>
    Public Sub EachRoleGetsItsControls()
        UI.Run(Sub()
                   Db.Prepare()
                   ' Each LoginAs replaces the previous session, and the role comes from the
                   ' user's row for the project.
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   Assert.Equal(UserType.ProjectAdmin, UserIs)
                   Assert.Equal("Apollo", newMain.lblProjSelected.Text)
                   Assert.True(newMain.ModulesToolStripMenuItem.Enabled)
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Assert.Equal(UserType.ProjectLead, UserIs)
                   ' The lead loses the Modules item that the admin has, yet keeps Variables.
                   Assert.False(newMain.ModulesToolStripMenuItem.Enabled)
                   Assert.True(newMain.VariablesToolStripMenuItem.Enabled)
                   Db.LoginAs("dave", "dave-pw", "Apollo")
                   Assert.Equal(UserType.PrivilegedUser, UserIs)
                   Assert.True(newMain.NewTaskToolStripMenuItem.Enabled)
                   ' The privileged user may create tasks but not report on them.
                   Assert.False(newMain.ReportOnTasksToolStripMenuItem.Enabled)
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   Assert.Equal(UserType.ProjectUser, UserIs)
                   ' The plain user cannot create tasks but can still open the calendar.
                   Assert.False(newMain.NewTaskToolStripMenuItem.Enabled)
                   Assert.True(newMain.CalendarToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoRowOrNoProjectIsUndefined()
        UI.Run(Sub()
                   Db.Prepare()
                   ' Cancel on the selector after a login leaves no project chosen.
                   Db.LoginAs("carol", "carol-pw")
                   Assert.Equal("Select a project", Messages.Last)
                   Assert.Equal(UserType.Undefined, UserIs)
                   Assert.Equal("No Project Selected", newMain.lblProjSelected.Text)
                   Assert.False(newMain.CalendarToolStripMenuItem.Enabled)
                   Db.LoginAs("carol", "carol-pw", "Apollo")
                   ' carol's role row is removed while she is still logged in to Apollo.
                   Db.Scalar("DELETE FROM FACTUALDATA.PROJRES WHERE USERID='carol'")
                   Try
                       ' The project button offers the user's projects again; Cancel keeps Apollo.
                       Reply(DialogResult.Cancel)
                       ' With no row left, cancelling the selector leaves the role Undefined and
                       ' disables the change-password button.
                       newMain.butProjects.PerformClick()
                       Assert.Equal(UserType.Undefined, UserIs)
                       Assert.False(newMain.butChangepwd.Enabled)
                   Finally
                       ' The row is restored so that later tests still find carol as a USER of
                       ' Apollo.
                       Db.Scalar("INSERT INTO FACTUALDATA.PROJRES VALUES('Apollo','carol','USER')")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ModuleAddedShowsInTheTreeAndIsRemoved()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("alice", "alice-pw", "Apollo")
                   newMain.ModulesToolStripMenuItem.PerformClick()
                   Dim m As Modules = newMain.MdiChildren.OfType(Of Modules).Single

                   Assert.Equal("Modules", m.Text)
                   ' The first click, with no module name, adds nothing; the count of three below
                   ' covers the new module and those Db.Prepare leaves.
                   Click(m, "butAddmodule")
                   m.txtNewmodule.Text = "Reports"
                   m.txtDescription.Text = "Report screens"
                   Click(m, "butAddmodule")
                   Assert.Equal("Report screens", Db.Scalar("SELECT DESCRIPTION FROM FACTUALDATA.MODULES WHERE PROJECT='Apollo' AND MODULENAME='Reports'"))
                   Assert.Equal(3L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.MODULES WHERE PROJECT='Apollo'"))
                   ' The tree shows the new module only after a refresh.
                   newMain.butRefresh.PerformClick()
                   Assert.True(TaskTests.Tree.lsvModules.Items.ContainsKey("Reports"))
                   m.lsvModules.Items("Reports").Selected = True
                   ' Clearing the messages lets the next assertion require the confirmation as the
                   ' only message.
                   Messages.Clear()
                   Reply(DialogResult.Yes)
                   Click(m, "butRemovemdl")
                   Assert.Equal({"Do you really want to delete the Project module"}, Messages.ToArray)
                   Assert.Equal(0L, Db.Scalar("SELECT COUNT(*) FROM FACTUALDATA.MODULES WHERE PROJECT='Apollo' AND MODULENAME='Reports'"))
                   m.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ClockAndToolboxSideAreKept()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   Dim settings = Global.SquadLead.My.MySettings.Default
                   ' The clock's starting state is saved so the test can check both directions and
                   ' restore it.
                   Dim clock As Boolean = newMain.butClock.Checked
                   newMain.butClock.PerformClick()
                   ' The clock panel is visible exactly when the clock button is checked.
                   Assert.Equal(Not clock, newMain.DocumentList1.Panel1.Visible)
                   newMain.ToggleToolboxAlignToolStripMenuItem.PerformClick()
                   ' The toggle swaps the two toolbars' sides.
                   Assert.Equal(DockStyle.Right, newMain.Dockabletoolbar1.Dock)
                   Assert.Equal(DockStyle.Left, newMain.Dockabletoolbar2.Dock)
                   ' Saving and reloading shows the values persist instead of staying only in
                   ' memory.
                   settings.Save()
                   settings.Reload()
                   Assert.Equal(Not clock, settings.Clock)
                   ' 4 equals DockStyle.Right, the side Dockabletoolbar1 now has; after toggling
                   ' back, 3 equals DockStyle.Left.
                   Assert.Equal(4, settings.Toolbardock)
                   newMain.butClock.PerformClick()
                   newMain.ToggleToolboxAlignToolStripMenuItem.PerformClick()
                   Assert.Equal(3, settings.Toolbardock)
                   Assert.Equal(clock, settings.Clock)
               End Sub)
    End Sub

    <Fact>
    Public Sub SidePanelsCollapseAndExpand()
        UI.Run(Sub()
                   Db.Prepare()
                   Db.LoginAs("bob", "bob-pw", "Apollo")
                   ' The width before collapsing is kept to check that expanding restores it
                   ' exactly.
                   Dim width As Integer = newMain.Dockabletoolbar1.Width
                   newMain.Dockabletoolbar1.chkCollapse.Checked = True
                   Assert.False(newMain.Splitter2.Visible)
                   Assert.True(newMain.Dockabletoolbar1.Width < width)
                   newMain.Dockabletoolbar1.chkCollapse.Checked = False
                   Assert.True(newMain.Splitter2.Visible)
                   Assert.Equal(width, newMain.Dockabletoolbar1.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutAndHelpContents()
        UI.Run(Sub()
                   Db.Prepare()
                   ' One OK is queued for each of the two message boxes, from About and from
                   ' Contents.
                   Reply(DialogResult.OK, DialogResult.OK)
                   newMain.AboutToolStripMenuItem.PerformClick()
                   newMain.ContentsToolStripMenuItem.PerformClick()
                   Assert.Equal("About SquadLead", Messages(0))
                   Assert.Equal(2, Messages.Count)
                   ' AboutBox1 is built directly to check its labels, apart from the message box
                   ' the menu item shows.
                   Dim about As New AboutBox1
                   about.Show()
                   Assert.Equal("SquadLead", about.LabelProductName.Text)
                   Assert.StartsWith("Version ", about.LabelVersion.Text)
                   about.Close()
               End Sub)
    End Sub

End Class
