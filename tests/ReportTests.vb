''' <summary>
''' Checks the report window that the main form opens from its menu, which lists the logged-in
''' user's recharges for one day. Each test records a recharge first, so the report has a row to
''' find.
''' </summary>
Public Class ReportTests
    <Fact>
    Public Sub ReportShowsTodaysRecharges()
        Desk.LogIn()
        Desk.Recharge("TELCEL", "5511112222", "100")
        Dim folio = Desk.Records("recargas.txt").Last()(8)
        Desk.Run(Sub() Desk.Main.VerReporteToolStripMenuItem.PerformClick())
        Assert.True(Desk.Report.Visible)
        Assert.Contains("Folio " & folio & " ", Desk.Report.OutputTextBox.Text)
    End Sub

    <Fact>
    Public Sub ReportNeedsALogIn()
        Desk.ForgetSettings()
        Desk.Start()
        Desk.Run(Sub() Desk.Main.VerReporteToolStripMenuItem.PerformClick())
        Assert.Equal({Resource.UnassignedOperator}, Desk.Texts)
    End Sub

    <Fact>
    Public Sub ReportForAnotherDateAndClose()
        Desk.LogIn()
        Desk.Recharge("TELCEL", "5533334444", "20")
        Desk.Run(Sub() Desk.Main.VerReporteToolStripMenuItem.PerformClick())
        Dim report = Desk.Report
        Desk.Run(Sub()
                     report.DatePicker.Value = Today.AddDays(-1)
                     report.GenerateButton.PerformClick()
                 End Sub)
        Assert.DoesNotContain("5533334444", report.OutputTextBox.Text)
        Desk.Run(Sub()
                     report.DatePicker.Value = Now
                     report.GenerateButton.PerformClick()
                 End Sub)
        Assert.Contains("5533334444", report.OutputTextBox.Text)
        Desk.Run(Sub() report.CloseButton.PerformClick())
        ' Closing disposes the report form.
        Assert.True(report.IsDisposed)
    End Sub
End Class
