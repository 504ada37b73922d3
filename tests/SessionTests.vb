Public Class SessionTests
    <Fact>
    Public Sub LogInOpensTheRequestGroup()
        Desk.LogIn()
        Dim main = Desk.Main
        Assert.Empty(Desk.Texts)
        Assert.Equal({"Todos Los Paises", "TELCEL"}, main.CarrierList.Items.Cast(Of String)())
        Assert.StartsWith(Resource.LastCharged, main.GroupBox2.Text)
        ' In the logged-in layout the request group and Button3 are shown, the user and password
        ' boxes are hidden, and Button1 turns into Cancel.
        Assert.True(main.GroupBox2.Visible And main.Button3.Visible)
        Assert.False(main.UserPassContainer.Visible)
        Assert.Equal(Resource.Cancel, main.Button1.Text)
        ' The user name is saved under the program name "App", one of the two names that
        ' ForgetSettings clears.
        Assert.Equal("tienda", GetSetting("App", Resource.ssAppSettings, Resource.User))
    End Sub

    <Fact>
    Public Sub LogInWithoutAUserOrWithAWrongPasswordIsRefused()
        Desk.ForgetSettings()
        Desk.Start()
        Dim main = Desk.Main
        ' With the user box empty, the form answers with its own message.
        Desk.Run(Sub()
                     main.TextBox2.Text = "tienda123"
                     main.Button1.PerformClick()
                 End Sub)
        Assert.Equal({Resource.LakingPassOrUser}, Desk.Texts)
        Desk.Run(Sub() Desk.TypeLogIn("tienda", "otra"))
        Assert.Equal({Resource.ErrorPrefix & "Usuario o contraseña incorrectos."}, Desk.Texts)
        Assert.Equal("", main.TextBox2.Text)
        Assert.False(main.GroupBox2.Visible)
    End Sub

    <Fact>
    Public Sub RememberedPasswordLogsInAtTheNextStartUntilUnchecked()
        Desk.ForgetSettings()
        Desk.Start()
        Desk.Run(Sub()
                     ' Checking CheckBox1 before logging in keeps the password, so the next Start
                     ' logs in by itself, which the visible GroupBox2 shows.
                     Desk.Main.CheckBox1.Checked = True
                     Desk.TypeLogIn("tienda", "tienda123")
                 End Sub)
        Desk.Start()
        Assert.True(Desk.Main.GroupBox2.Visible)
        ' Button1 in the logged-in layout logs out and drops the remembered password, so the third
        ' Start stays on the login layout with an empty password.
        Desk.Run(Sub() Desk.Main.Button1.PerformClick())
        Desk.Start()
        Assert.False(Desk.Main.GroupBox2.Visible)
        Assert.Equal("", Desk.Main.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub ABalanceOwedAsksToPayAndNoGoesOn()
        ' No answers the question about paying, and the account still reaches the logged-in
        ' layout.
        Desk.LogIn("deudora", "deudora123", DialogResult.No)
        ' The expected text puts 125.5, this account's balance owed, between the two resource
        ' parts; & turns the number into text in the current culture.
        Assert.Equal({Resource.pagarAlgo0 & 125.5 & Resource.pagarAlgo1}, Desk.Texts)
        Assert.True(Desk.Main.GroupBox2.Visible)
    End Sub

    <Fact>
    Public Sub IdleTimeWithReportingOnIsSentToTheServer()
        Desk.LogIn()
        ' Yes turns idle reporting on, and the confirmation that follows gets the default OK.
        Desk.Run(Sub() Desk.Main.ReportarNumerosToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Desk.SetField("timeSinceLastAction", 180L)
        Assert.True(Desk.WaitFor(Function() Desk.Records("solicitudes.txt").Last()(2) = Resource.TimeExc, 10))
    End Sub

    <Fact>
    Public Sub SwitchingModeReloadsTheCarriersAndTravelsWithRequests()
        Desk.LogIn()
        Dim main = Desk.Main
        Desk.Run(Sub() main.OtrasToolStripMenuItem.PerformClick())
        Assert.Equal({"Todos Los Paises", "MOVISTAR", "UNEFON", "PINES"}, main.CarrierList.Items.Cast(Of String)())
        Assert.True(main.OtrasToolStripMenuItem.Checked And Not main.CambiarCompañíaToolStripMenuItem.Checked)
        Desk.Run(Sub() main.VerReporteToolStripMenuItem.PerformClick())
        ' The report request carries the current mode, which is saldotodo in the other mode.
        Assert.Equal("saldotodo", Desk.Records("solicitudes.txt").Last()(3))
        Desk.Run(Sub() main.CambiarCompañíaToolStripMenuItem.PerformClick())
        ' Switching back reloads the first mode's list, and only one of the two menu items is
        ' checked at a time.
        Assert.Equal({"Todos Los Paises", "TELCEL"}, main.CarrierList.Items.Cast(Of String)())
        Assert.True(main.CambiarCompañíaToolStripMenuItem.Checked And Not main.OtrasToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub SwitchingModeBeforeLogInLoadsThatModesCarriersAtLogIn()
        Desk.ForgetSettings()
        Desk.Start()
        Dim main = Desk.Main
        Desk.Run(Sub()
                     ' The mode chosen before login decides which carriers the login loads.
                     main.OtrasToolStripMenuItem.PerformClick()
                     Desk.TypeLogIn("tienda", "tienda123")
                 End Sub)
        Assert.Equal({"Todos Los Paises", "MOVISTAR", "UNEFON", "PINES"}, main.CarrierList.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub LogOutReturnsToTheLoginLayout()
        Desk.LogIn()
        Dim main = Desk.Main
        ' Logging out also unchecks CheckBox1 and puts Enter back on Button1.
        Desk.Run(Sub() main.Button1.PerformClick())
        Assert.True(main.UserPassContainer.Visible)
        Assert.False(main.GroupBox2.Visible Or main.Button3.Visible Or main.CheckBox1.Checked)
        Assert.Equal("", main.TextBox2.Text)
        Assert.Equal(Resource.Enter, main.Button1.Text)
    End Sub
End Class
