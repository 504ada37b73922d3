''' <summary>
''' Checks what the main form restores on Start and how its menu options ask before they change.
''' Desk.Start throws away the form and the last server reply but keeps the saved settings, so tests
''' that need none call ForgetSettings first. Answers given to Desk.Run go to the dialogs in the
''' order they open, and any dialog beyond them gets OK.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheLoginWindowWithWhatWasSaved()
        Desk.LogIn()
        ' The two Yes answers go to the dialogs in the order these three clicks open them.
        Desk.Run(Sub()
                     Desk.Main.ImprimirToolStripMenuItem.PerformClick()
                     Desk.Main.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.PerformClick()
                     Desk.Main.ReportarNumerosToolStripMenuItem.PerformClick()
                 End Sub, DialogResult.Yes, DialogResult.Yes)
        ' The new form is built from the saved settings, so the title, the user name and the three
        ' menu checks come back; with no remembered password it stays on the login layout.
        Desk.Start()
        Dim main = Desk.Main
        Assert.Equal("Recargas Tienda Ejemplo TELCEL", main.Text)
        Assert.Equal("tienda", main.TextBox1.Text)
        Assert.True(main.UserPassContainer.Visible)
        Assert.True(main.ImprimirToolStripMenuItem.Checked)
        Assert.True(main.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked)
        Assert.True(main.ReportarNumerosToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub ImprimirAsksWhetherToPrintTickets()
        Desk.ForgetSettings()
        Desk.Start()
        Desk.Run(Sub() Desk.Main.ImprimirToolStripMenuItem.PerformClick(), DialogResult.Yes)
        ' The question is asked once; Yes checks Imprimir and No unchecks it.
        Assert.Equal({Resource.AskPrint}, Desk.Texts)
        Assert.True(Desk.Main.ImprimirToolStripMenuItem.Checked)
        Desk.Run(Sub() Desk.Main.ImprimirToolStripMenuItem.PerformClick(), DialogResult.No)
        Assert.False(Desk.Main.ImprimirToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub NumberConfirmationMenuTogglesTheConfirmationField()
        Desk.LogIn()
        ' A carrier with a number shows the confirmation field Num2 until the menu item is
        ' toggled.
        Desk.Run(Sub() Desk.Main.CarrierList.SelectedItem = "TELCEL")
        Assert.True(Desk.Main.Num2.Visible)
        Desk.Run(Sub() Desk.Main.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.PerformClick())
        Assert.False(Desk.Main.Num2.Visible)
        Desk.Run(Sub() Desk.Main.NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.PerformClick())
        Assert.True(Desk.Main.Num2.Visible)
    End Sub

    <Fact>
    Public Sub IdleReportingYesTurnsItOnCancelKeepsItNoTurnsItOff()
        Desk.ForgetSettings()
        Desk.Start()
        Dim item = Desk.Main.ReportarNumerosToolStripMenuItem
        Desk.Run(Sub() item.PerformClick(), DialogResult.Yes)
        ' Yes opens two dialogs, the question and then the notice that reporting is on; Cancel
        ' leaves the item as it was, and No turns it off.
        Assert.Equal({Resource.AskRevNum, Resource.RevNumActiveOK}, Desk.Texts)
        Desk.Run(Sub() item.PerformClick(), DialogResult.Cancel)
        Assert.True(item.Checked)
        Desk.Run(Sub() item.PerformClick(), DialogResult.No)
        Assert.False(item.Checked)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Desk.Start()
        Desk.Run(Sub() Desk.Main.AcercaDeToolStripMenuItem.PerformClick())
        ' Single also requires that About opens exactly one dialog.
        Assert.Contains("5.93", Desk.Texts.Single())
    End Sub

    <Fact>
    Public Sub ExitAsksFirst()
        Desk.LogIn()
        Dim main = Desk.Main
        ' No keeps the program open, while Button3 answered with Yes closes and disposes the form.
        Desk.Run(Sub() main.SalirToolStripMenuItem.PerformClick(), DialogResult.No)
        Assert.Equal({Resource.ClosingApp}, Desk.Texts)
        Assert.True(main.Visible)
        Desk.Run(Sub() main.Button3.PerformClick(), DialogResult.Yes)
        Assert.True(main.IsDisposed)
    End Sub
End Class
