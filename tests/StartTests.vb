Public Class StartTests
    <Fact>
    Public Sub AboutShowsTheVersion()
        Desk.Start()
        Desk.Run(Sub() Desk.Main.AcercaDeToolStripMenuItem.PerformClick())
        Assert.Contains("5.93", Desk.Texts.Single())
    End Sub

    <Fact>
    Public Sub LogInFillsTheCarrierList()
        Desk.LogIn()
        Assert.Equal({"Todos Los Paises", "TELCEL"}, Desk.Main.CarrierList.Items.Cast(Of String)())
    End Sub
End Class
