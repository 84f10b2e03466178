Imports Xunit

Public Class StartTests

    <Fact>
    Public Sub LoginAndMainWindowOpen()
        Dim frm As New SquadLead.Login
        frm.Show()
        Assert.Equal(2, frm.ImageList1.Images.Count)
        frm.Close()
    End Sub

End Class
