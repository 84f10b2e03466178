Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub LoginAndMainWindowOpenAsTheProgramMakesThem()
        ' The body runs on the single STA thread of UI.Run; Login is shown and closed before
        ' newMain is touched, and newMain's images, background and tree font are checked before
        ' Show, its docked panels after it.
        UI.Run(Sub()
                   Dim frm As New Login
                   frm.Show()
                   Assert.Equal(2, frm.ImageList1.Images.Count)
                   Assert.Contains("--Run as sladmin", frm.txtCreate.TextAsIs)
                   Assert.Contains("DROP DATABASE", frm.txtCleanup.TextAsIs)
                   frm.Close()
                   Assert.Equal(7, newMain.ImageList1.Images.Count)
                   Assert.NotNull(newMain.BackgroundImage)
                   Assert.NotNull(Global.SquadLead.My.MySettings.Default.TreeFont)
                   newMain.Show()
                   ' The first left panel must hold a FilterItems, the type TaskTests reads from
                   ' newMain's tvwTasks.
                   Assert.IsType(Of FilterItems)(newMain.tlbLeft(0).Control)
                   Assert.Equal("Documents and notes", newMain.Dockabletoolbar2.Title)
                   Assert.Same(newMain.DocumentList1, newMain.Dockabletoolbar2.InnerControl)
               End Sub)
    End Sub

End Class
