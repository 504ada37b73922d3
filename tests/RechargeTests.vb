Public Class RechargeTests
    <Fact>
    Public Sub PickingACarrierFillsItsAmounts()
        Desk.LogIn()
        Dim main = Desk.Main
        Desk.Run(Sub() main.CarrierList.SelectedItem = "TELCEL")
        ' Assert.Equal compares the two sequences element by element and in order, so the amounts
        ' must come in the order 20, 50, 100.
        Assert.Equal({"20", "50", "100"}, main.QtyList.Items.Cast(Of String)())
        Assert.True(main.Num1.Visible)
        ' The other mode is switched to first, so that the carrier is picked from that mode's
        ' reloaded list; for that carrier both number fields are hidden.
        Desk.Run(Sub()
                     main.OtrasToolStripMenuItem.PerformClick()
                     main.CarrierList.SelectedItem = Resource.NoNumberCarrier
                 End Sub)
        Assert.Equal({"100", "200"}, main.QtyList.Items.Cast(Of String)())
        Assert.False(main.Num1.Visible Or main.Num2.Visible)
    End Sub

    <Fact>
    Public Sub ARechargeShowsTheTicketWithTheServersFolio()
        Desk.LogIn()
        Desk.Recharge("TELCEL", "5512345678", "50")
        Dim record = Desk.Records("recargas.txt").Last()
        Assert.Equal({"tienda", "TELCEL", "52", "5512345678", "50", "TEL050"}, record.Skip(2).Take(6))
        ' Texts(1) is the ticket shown after the Yes to the confirmation; its lines end in vbLf,
        ' and & turns Today into text in the current culture.
        Assert.Equal(Resource.RechargeDone & "5512345678" & vbLf & Resource.CarrierLabel & "TELCEL" & vbLf _
                     & Resource.QtyLabel & "50" & vbLf & Resource.FolioLabel & record(8) & vbLf _
                     & Resource.DateLabel & Today, Desk.Texts(1))
        Dim main = Desk.Main
        Assert.Equal(Resource.LastCharged & "5512345678", main.GroupBox2.Text)
        ' After a recharge that went through, the form empties both number fields and resets the
        ' carrier to the first entry, while GroupBox2 keeps the number just recharged.
        Assert.Equal("", main.Num1.Text & main.Num2.Text)
        Assert.Equal(0, main.CarrierList.SelectedIndex)
    End Sub

    <Fact>
    Public Sub MissingOrMismatchedInputsAreAskedForBeforeAnyRequest()
        Desk.LogIn()
        Dim main = Desk.Main
        Dim recorded = Desk.Records("solicitudes.txt").Length
        ' With no carrier chosen, the operator check answers first; each Run starts with empty
        ' Texts, so each assert sees only the message of that press.
        Desk.Run(Sub() main.Button2.PerformClick())
        Assert.Equal({Resource.LackingOperator}, Desk.Texts)
        Desk.Run(Sub()
                     main.CarrierList.SelectedItem = "TELCEL"
                     ' Nine digits with Num2 still empty are refused as a missing number.
                     main.Num1.Text = "551234567"
                     main.Button2.PerformClick()
                 End Sub)
        Assert.Equal({Resource.LackingNumber}, Desk.Texts)
        Desk.Run(Sub()
                     main.Num1.Text = "5512345678"
                     ' The two fields differ only in their last digit, so the form asks to verify
                     ' them.
                     main.Num2.Text = "5512345679"
                     main.Button2.PerformClick()
                 End Sub)
        Assert.Equal({Resource.VerifyFields}, Desk.Texts)
        Desk.Run(Sub()
                     ' With both fields equal, the check that is left is the balance
                     ' (LakingBalance).
                     main.Num2.Text = "5512345678"
                     main.Button2.PerformClick()
                 End Sub)
        Assert.Equal({Resource.LakingBalance}, Desk.Texts)
        Assert.Equal(recorded, Desk.Records("solicitudes.txt").Length)
    End Sub

    <Fact>
    Public Sub ARechargeTheServerRefusesShowsItsMessage()
        Desk.LogIn()
        Dim recharges = Desk.Records("recargas.txt").Length
        Desk.Run(Sub() SystemHelpers.RequestPayload = SystemHelpers.RequestPayload.Replace("TEL050", "TEL999"))
        Desk.Recharge("TELCEL", "5512345678", "50")
        Assert.Equal("Producto no disponible.", Desk.Texts(1))
        ' A refused recharge adds no row to recargas.txt, and the form still empties Num1.
        Assert.Equal(recharges, Desk.Records("recargas.txt").Length)
        Assert.Equal("", Desk.Main.Num1.Text)
    End Sub

    <Fact>
    Public Sub WithImprimirOnTheTicketIsPrinted()
        Dim folder = Environment.GetEnvironmentVariable("PDF_FOLDER")
        Desk.LogIn()
        Desk.Run(Sub() Desk.Main.ImprimirToolStripMenuItem.PerformClick(), DialogResult.Yes)
        ' The time is taken one second early so that a file whose write time is rounded down still
        ' counts as written after the request.
        Dim asked = Now.AddSeconds(-1)
        Desk.Recharge("TELCEL", "5587654321", "20")
        ' The PDF can appear after Recharge returns, so this polls every 200 ms for up to 30
        ' seconds.
        Assert.True(Desk.WaitFor(Function() Directory.Exists(folder) AndAlso
                                     Directory.GetFiles(folder, "*.pdf").Any(Function(f) File.GetLastWriteTime(f) > asked), 30))
    End Sub

    <Fact>
    Public Sub DeviceIdIsTheFirstNetworkAdaptersMacAddress()
        Desk.Start()
        Desk.Run(Sub() Desk.Main.VerIdentificadorDeEquipoToolStripMenuItem.PerformClick())
        Dim first = Directory.GetDirectories("/sys/class/net").OrderBy(Function(d) d, StringComparer.Ordinal).First()
        Assert.Equal(File.ReadAllText(Path.Combine(first, "address")).Trim(), Desk.Texts.Single())
    End Sub
End Class
