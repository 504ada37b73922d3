''' <summary>
''' Logs a user in against a server and then sends phone top-up requests built from a carrier, a
''' ten-digit number and an amount. Button1 switches between login and logout by its caption. A
''' successful login stores the reply payload in SystemHelpers.RequestPayload, and later tag lookups
''' read carrier amounts, product codes and area codes from it. Every server call in this form is
''' built by buildRequest and posted through SystemHelpers.PostRequest. RefreshLayout must run after
''' isLoggedIn, the carrier list or the confirmation option changes, because it derives control
''' visibility, positions and form height from them. Preferences persist through GetSetting and
''' SaveSetting, and the load handler can start a login itself.
''' </summary>
Public Class MainForm
    ' Logged in state
    Private isLoggedIn As Boolean
    '
    Public Const RequestTimeout As Int32 = 300
    ''' <summary>
    ''' Compared against the telcel and saldotodo resources to choose focus targets, sent with every
    ''' request, and passed to LoadServerItems; it starts as the telcel resource and the two mode
    ''' menu items overwrite it.
    ''' </summary>
    Public _mode As String
    ''' <summary>
    ''' Sent as the version field of every request and shown in the About box.
    ''' </summary>
    Public Const MinVersion As Double = 5.93
    Public Const ReleaseDate As String = "13/05/16"

    ' Allow closing without confirmation
    Private closeWithoutAsking As Boolean

    ' Current credentials
    Private currentUser As String
    Private currentPass As String

    ' Server address
    Private serverUrl As String

    ' Texts for the request button
    Private solicitar As String
    ''' <summary>
    ''' Button2 shows confirmando while the confirmation box is open and verificando while the
    ''' request is posted; Button2_Click always ends by restoring solicitar.
    ''' </summary>
    Private verificando As String
    Private confirmando As String

    ' Time-out settings
    Const TIME_LIMIT = 180
    ''' <summary>
    ''' Counts Timer1 ticks since the last key press on the form; the timer resets it after sending
    ''' a TimeExc ping once it passes TIME_LIMIT.
    ''' </summary>
    Dim timeSinceLastAction As Long
    ''' <summary>
    ''' Set only by the load handler before its automatic click, and cleared on a failed login or on
    ''' logout. After a successful automatic login it stays True, so buildRequest keeps adding NoRec
    ''' to later requests.
    ''' </summary>
    Private automaticLogin As Boolean

    ' Form initializer
    Public Sub New()
        MyBase.New()

        ' Save values on load
        _mode = My.Resources.telcel
        serverUrl = My.Resources.ServerUrl
        solicitar = My.Resources.Solicitar
        verificando = My.Resources.Verifying
        confirmando = My.Resources.Confirming
        timeSinceLastAction = 0

        ' Controls exist only after this call, so nothing above may touch them.
        Me.InitializeComponent()
    End Sub

#Region "Eventos del formulario"
    ''' <summary>
    ''' Only key presses that reach the form reset the idle counter that Timer1 checks.
    ''' </summary>
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Reset time since last action to 0 for return
        timeSinceLastAction = 0
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set title
        Me.Text = My.Resources.VersionName + _mode.ToUpper

        ' Populate checkbox
        CheckBox1.Checked = GetSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                                       My.Resources.ssCheckbox, My.Resources.CheckDefault)

        ' Populate menu from settings
        If GetSetting(My.Resources.appSettings, My.Resources.common, My.Resources.reportar, _
                      My.Resources.none) = My.Resources.yes Then
            ReportarNumerosToolStripMenuItem.Checked = True
        End If

        If GetSetting(My.Resources.appSettings, My.Resources.common, My.Resources.pedirNumero, _
                     My.Resources.none) = My.Resources.yes Then
            NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked = True
        End If

        If GetSetting(My.Resources.appSettings, My.Resources.common, My.Resources.imprimir, My.Resources.none) = My.Resources.yes Then
            ImprimirToolStripMenuItem.Checked = True
        End If

        ' Set original button1 text
        Button1.Text = My.Resources.Enter

        ' Button2 is the submit button. Put its original text here
        Button2.Text = solicitar

        ' isLoggedIn is still False here, so the login fields are laid out visible and the form
        ' takes the shorter height.
        RefreshLayout()

        ' Show form
        Me.Show()
        ' The window is painted before a possible automatic login blocks on the server request.
        Me.Refresh()

        ' Populate username textbox, and focus on corresponding textbox
        TextBox1.Text = GetSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                        My.Resources.User, My.Resources.none)
        If TextBox1.Text.Length = 0 Then
            ' Focus on username if user never registered
            TextBox1.Focus()
        Else
            ' Focus on password
            TextBox2.Focus()
        End If

        If CheckBox1.Checked Then
            ' The stored value is the MD5 hash saved at the last manual login, so an automatic
            ' login sends that hash in the password field.
            TextBox2.Text = GetSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                        My.Resources.Pass, My.Resources.none)

            If TextBox1.Text.Length > 0 And TextBox2.Text.Length > 0 Then
                automaticLogin = True
                ' PerformClick runs Button1_Click synchronously. automaticLogin marks this as an
                ' automatic login, so buildRequest adds NoRec and Button1_Click does not save the
                ' password again.
                Button1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The caption decides the action: the Enter text logs in, and any other caption logs out.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        currentUser = TextBox1.Text
        currentPass = TextBox2.Text

        ' Verify title of button and act accordingly
        Dim cancelOperation As String
        Dim tryButton = My.Resources.Enter
        Dim cancelButton = My.Resources.Cancel
        cancelOperation = My.Resources.Cancelling

        Dim extUrl As String
        Dim numStatus As String

        Dim EnableRemote As Boolean = True

        If Button1.Text = tryButton Then
            ' Verificar primeramente que datos estén completos
            If TextBox1.Text.Length = 0 Then
                MsgBox(My.Resources.LakingPassOrUser, MsgBoxStyle.Critical)
                TextBox1.Focus()
                Exit Sub
            End If

            If TextBox2.Text.Length = 0 Then
                MsgBox(My.Resources.LackingPassword, MsgBoxStyle.Critical)
                TextBox2.Focus()
                Exit Sub
            End If

            ' Actualizar el título del botón para evitar acciones mientras el proceso
            ' de verificación termina
            Button1.Text = cancelOperation
            '
            Me.Refresh()

            Dim montoApagar As Double
            ' The request reads the text boxes directly, so both must already hold the credentials
            ' checked above.
            Dim request As String = buildRequest(My.Resources.LoginCommand)
            ' An empty reply is treated like an error status: the login is undone, but no message
            ' is shown.
            numStatus = SystemHelpers.PostRequest(serverUrl, request, RequestTimeout)

            ' Check if access is ok
            If SystemHelpers.ExtractTaggedValue(My.Resources.StatusKey, numStatus) = My.Resources.ErrorStatus Or numStatus.Length = 0 Then
                ' On failure the caption, the default button and the password field are reset, and
                ' the stored password is blanked so the next start does not try an automatic login
                ' with it.
                Button1.Text = tryButton
                If SystemHelpers.ExtractTaggedValue(My.Resources.StatusKey, numStatus) = My.Resources.ErrorStatus Then
                    MsgBox(My.Resources.ErrorPrefix & SystemHelpers.ExtractTaggedValue(My.Resources.MessageKey, numStatus), MsgBoxStyle.Critical)
                End If
                Me.AcceptButton = Button1
                TextBox2.Text = Nothing
                automaticLogin = False
                SaveSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                        My.Resources.Pass, My.Resources.none)
                Exit Sub
            End If

            ' Val reads only the leading number, so "12.5abc" gives 12.5 and a missing or
            ' non-numeric value gives 0, which skips the payment prompt.
            montoApagar = Val(SystemHelpers.ExtractTaggedValue(My.Resources.BalanceKey, numStatus))
            extUrl = SystemHelpers.ExtractTaggedValue(My.Resources.PayUrlKey, numStatus)
            ' This payload is kept for Button2_Click and CarrierList_SelectedIndexChanged, which
            ' read their lookup tables from it.
            SystemHelpers.RequestPayload = SystemHelpers.ExtractTaggedValue(My.Resources.PayloadKey, numStatus)
            SystemHelpers.LoadServerItems(_mode)

            ' Validate payment warning
            If montoApagar > 5.93 Then
                If MsgBox(My.Resources.pagarAlgo0 & montoApagar & My.Resources.pagarAlgo1, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ' Open page to pay
                    OpenWebPage(extUrl)
                End If
            ElseIf montoApagar > 5.93 And EnableRemote Then
                If MsgBox(My.Resources.pagarAlgo2 & montoApagar & My.Resources.pagarAlgo3, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ' Open page to pay
                    OpenWebPage(extUrl)
                Else
                    Me.closeWithoutAsking = True
                    ' Payment cancelled. Close
                    Me.Close()
                End If
            End If

            ' Set focus on request button
            Me.AcceptButton = Button2
            Button1.Text = cancelButton

            ' Show last charged number
            Me.setLastNumber(SystemHelpers.ExtractTaggedValue(My.Resources.LastNumberKey, numStatus))

            ' Save username to settings
            SaveSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                    My.Resources.User, TextBox1.Text)

            ' Save pass if remember me is activated
            If Not automaticLogin And CheckBox1.Checked Then
                ' The hash is saved only after a manual login. On an automatic login TextBox2
                ' already holds the stored hash, and hashing it again would overwrite it with a
                ' hash of the hash.
                SaveSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                    My.Resources.Pass, SystemHelpers.ComputeMd5Hash(TextBox2.Text))
            End If

            ' Logged in
            isLoggedIn = True

            Button1.Text = cancelButton
            Me.AcceptButton = Button2
        Else
            ' Reset password and username on logout
            CheckBox1.Checked = False
            ' Unchecking CheckBox1 on the line above raises CheckBox1_CheckedChanged, which saves
            ' the unchecked state and blanks the stored password before these flags are cleared.
            automaticLogin = False
            isLoggedIn = False

            ' Return to original state
            clearEverything()

            ' Restore button texts
            Button1.Text = tryButton

            ' Clear password field
            TextBox2.Text = Nothing

            ' Default action login on enter
            Me.AcceptButton = Button1
        End If

        ' Populate/depopulate items
        RefreshLayout()

        If _mode = My.Resources.telcel Then
            ' Same formula as the last line of RefreshLayout, applied again only in telcel mode.
            Me.Button2.Top = Me.QtyList.Top + Me.QtyList.Height + 10
        End If

        ' Choose control to focus on according to app mode
        If isLoggedIn Then
            ' After login the focus goes to the first field of the mode's entry flow; after logout
            ' or a failed login it returns to the password box.
            If _mode = My.Resources.telcel Then
                Me.Num1.Focus()
            ElseIf _mode = My.Resources.saldotodo Then
                CarrierList.Focus()
            End If
        Else
            Me.TextBox2.Focus()
        End If
    End Sub

    ' Show or hide controls according to session state
    Public Sub RefreshLayout()
        ' Everything here is derived from isLoggedIn, the carrier selection and the confirmation
        ' option, so calling it again with unchanged state gives the same layout.
        UserPassContainer.Visible = Not isLoggedIn
        If Not UserPassContainer.Visible Then
            ' When logged in, Button1 ends one button height above the group box middle and
            ' Button3 starts at the middle. For example, a height of 200 and buttons 30 high put
            ' Button1 at 70 and Button3 directly below it at 100.
            Button1.Top = CInt(GroupBox1.Height / 2 - Button1.Height)
        Else
            Button1.Top = UserPassContainer.Top + UserPassContainer.Height + 5
        End If

        Button3.Visible = isLoggedIn
        Button3.Width = Button1.Width
        Button3.Height = Button1.Height
        Button3.Top = CInt(GroupBox1.Height / 2)
        Button3.Left = Button1.Left

        GroupBox2.Visible = isLoggedIn

        ' The form height adds the caption bar and frame border to the bottom of the last visible
        ' group box. For example, Top 150, Height 200, caption 23 and border 4 give 150+200+27+20
        ' = 397.
        Dim borderWidth As Integer = SystemInformation.FrameBorderSize.Width
        Dim captionHeight As Integer = SystemInformation.CaptionHeight + borderWidth
        If isLoggedIn Then
            Me.Height = GroupBox2.Top + GroupBox2.Height + captionHeight + 20
        Else
            Me.Height = GroupBox1.Top + GroupBox1.Height + captionHeight + 20
        End If

        ' With no carrier selected, Num1 keeps whatever visibility it already had.
        If Not CarrierList.SelectedItem = Nothing Then
            Num1.Visible = Not (CarrierList.SelectedItem.ToString = My.Resources.NoNumberCarrier)
        End If
        Label3.Visible = Num1.Visible
        ' The confirmation field shows only when Num1 shows and the no-confirmation option is off.
        Num2.Visible = Not NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked And Num1.Visible
        Label4.Visible = Num2.Visible

        ' And binds tighter than Or, so this reads (index > 0 And count > 1) Or count = 2. A list
        ' of exactly two items therefore enables the amounts even while index 0 is selected.
        QtyList.Enabled = CarrierList.SelectedIndex > 0 And CarrierList.Items.Count > 1 Or CarrierList.Items.Count = 2

        ' Controls below the carrier list are stacked under the lowest visible number field, and
        ' Button2 follows 10 pixels under the amounts list.
        If Num2.Visible Then
            QtyList.Top = Num2.Top + Num2.Height + 2
        ElseIf Num1.Visible Then
            QtyList.Top = Num1.Top + Num1.Height + 2
        Else
            QtyList.Top = CarrierList.Top + CarrierList.Height + 2
        End If

        Button2.Top = QtyList.Top + QtyList.Height + 10
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Validate operator is selected
        If CarrierList.SelectedIndex = 0 And CarrierList.Items.Count > 1 Then
            MsgBox(My.Resources.LackingOperator, MsgBoxStyle.Information)
            CarrierList.Focus()
            Exit Sub
        End If

        ' Validate number
        If Num1.Text.Length < 10 And Num1.Visible Then
            MsgBox(My.Resources.LackingNumber, MsgBoxStyle.Information)
            Num1.Focus()
            Exit Sub
        End If

        ' Confirm number if enabled
        If Me.Num2.Visible Then
            If Num2.Text.Length < 10 And Me.Num2.Visible Then
                MsgBox(My.Resources.RetryNumberPlease, MsgBoxStyle.Information)
                Num2.Focus()
                Exit Sub
            End If

            If Not Num1.Text = Num2.Text Then
                MsgBox(My.Resources.VerifyFields, MsgBoxStyle.Information)
                Num2.Focus()
                Exit Sub
            End If
        End If

        ' Validate qty
        If QtyList.SelectedItem = Nothing Then
            ' SelectedItem must be set; text typed into QtyList without picking an item is
            ' rejected here.
            MsgBox(My.Resources.LakingBalance, MsgBoxStyle.Information)
            QtyList.Focus()
            Exit Sub
        End If

        ' Show waiting text
        Button2.Text = confirmando

        ' Declining the confirmation box skips the request entirely and only restores the button
        ' caption.
        Dim status As String
        Dim carrier As String
        Dim productCode As String
        Dim request As String
        Dim numStatus As String
        Dim ticket As String
        Dim printer As ReportPrinter

        ' Confirm transaction
        If MsgBox(My.Resources.confirmString & CarrierList.SelectedItem.ToString & My.Resources.space & Num1.Text _
                  & My.Resources.confirmQty & QtyList.SelectedItem.ToString & My.Resources.confirmString2, _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            Button2.Text = verificando
            Me.Refresh()

            ' Get product code for carrier and qty
            productCode = SystemHelpers.ExtractTaggedValue(My.Resources.ProductCodes, SystemHelpers.RequestPayload)
            ' Nested tag lookups narrow the payload step by step: the ProductCodes section, then
            ' the selected carrier's part, then the value for the selected amount.
            productCode = SystemHelpers.ExtractTaggedValue(CarrierList.SelectedItem.ToString, productCode)
            productCode = SystemHelpers.ExtractTaggedValue(QtyList.SelectedItem.ToString, productCode)

            ' Get lada for carrier
            carrier = SystemHelpers.ExtractTaggedValue(My.Resources.Lada, SystemHelpers.RequestPayload)
            ' The area code is found the same way, from the Lada section and then the selected
            ' carrier's entry.
            carrier = SystemHelpers.ExtractTaggedValue(CarrierList.SelectedItem.ToString, carrier)

            ' The action string joins the AddMoney command, the area code, the number and the
            ' product code, separated by the space resource.
            request = Me.buildRequest(My.Resources.AddMoney & carrier & My.Resources.space & Num1.Text & My.Resources.space & productCode)
            numStatus = SystemHelpers.PostRequest(serverUrl, request, RequestTimeout)
            ' Only a result equal to OKStat counts as success; the folio for the ticket is read
            ' from the same reply.
            status = SystemHelpers.ExtractTaggedValue(My.Resources.ResultKey, numStatus)

            If status = My.Resources.OKStat Then
                ' The ticket uses QtyList.Text, the displayed amount, and today's date without a
                ' time.
                ticket = My.Resources.RechargeDone & Num1.Text & My.Resources.NewLine & My.Resources.CarrierLabel _
                    & CarrierList.SelectedItem.ToString & My.Resources.NewLine & My.Resources.QtyLabel & QtyList.Text _
                    & My.Resources.NewLine & My.Resources.FolioLabel & SystemHelpers.ExtractTaggedValue(My.Resources.FolioKey, numStatus) _
                    & My.Resources.NewLine & My.Resources.DateLabel & Now.Date
                MsgBox(ticket, MsgBoxStyle.Information)

                ' Print ticket if enabled
                If GetSetting(My.Resources.appSettings, My.Resources.common, My.Resources.imprimir, My.Resources.none) = My.Resources.yes Then
                    ' Printing follows the saved setting rather than the menu item's checked
                    ' state; ImprimirToolStripMenuItem_Click keeps the two in step.
                    printer = New ReportPrinter()
                    printer.PrintText(ticket, My.Resources.none)
                End If
            ElseIf numStatus.Length > 0 Then
                ' A non-OK reply with content shows its message; an empty reply shows nothing.
                MsgBox(SystemHelpers.ExtractTaggedValue(My.Resources.MessageKey, numStatus), MsgBoxStyle.Critical)
            End If

            ' Show last charged number
            Me.setLastNumber(SystemHelpers.ExtractTaggedValue(My.Resources.LastNumberKey, numStatus))

            ' The fields are cleared after every confirmed attempt, whether it succeeded or not.
            clearEverything()
        End If

        Button2.Text = solicitar
    End Sub

    ''' <summary>
    ''' Used after a top-up attempt and on logout to return the entry fields to their starting
    ''' state.
    ''' </summary>
    Private Sub clearEverything()
        ' Limpiar campos
        Num1.Text = Nothing
        Num2.Text = Nothing

        ' Volver al primer elemento
        If CarrierList.Items.Count > 1 Then
            ' Selecting index 0 raises CarrierList_SelectedIndexChanged, which returns early for
            ' index 0, so QtyList keeps the amounts it already has.
            CarrierList.SelectedIndex = 0
        End If

        If _mode = My.Resources.telcel Then
            Num1.Focus()
        Else
            CarrierList.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each typed character is replaced with its upper-case form before the combo box handles it.
    ''' </summary>
    Private Sub CarrierList_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CarrierList.KeyPress
        ' Keep items upper case
        e.KeyChar = e.KeyChar.ToString.ToUpper

        'If enter is pressed, focus on next item
        If e.KeyChar = vbCr Or e.KeyChar = vbLf Or e.KeyChar = ControlChars.CrLf Or e.KeyChar = ControlChars.Cr Then
            ' Enter moves the focus straight to the amounts list, skipping the number fields.
            QtyList.Focus()
        End If
    End Sub

    ' Keep QTY on sync with carrier
    Private Sub CarrierList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarrierList.SelectedIndexChanged
        ' The placeholder entry or an empty selection leaves QtyList with its current items.
        If CarrierList.SelectedItem = Nothing Or CarrierList.SelectedIndex = 0 Then
            Exit Sub
        End If

        ' Clear combobox
        QtyList.Items.Clear()

        ' Populate from comma-separated values
        Dim amounts As String()

        ' Amounts come from the Qty section of the login payload, under the selected carrier, as a
        ' comma-separated list.
        Dim allAmounts As String = SystemHelpers.ExtractTaggedValue(My.Resources.Qty, SystemHelpers.RequestPayload)
        Dim carrierAmounts As String = SystemHelpers.ExtractTaggedValue(CarrierList.SelectedItem.ToString, allAmounts)

        Dim indice As Integer
        Dim charSplitter As Char() = {","c}

        ' "10,20,50" gives three entries. If the lookup returns an empty string, Split returns one
        ' empty entry, and that is added as a blank item.
        amounts = carrierAmounts.Split(charSplitter)
        For indice = 0 To amounts.Length - 1
            QtyList.Items.Add(amounts(indice))
        Next

        ' Update the display
        RefreshLayout()

        ' Set focus on number
        Num1.Focus()
    End Sub

    ' Move on when the number is complete
    Private Sub Num1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num1.TextChanged
        ' Focus moves only when the length reaches exactly 10. Num2 is cleared first, so the
        ' number must be typed again from scratch.
        If Num1.Text.Length = 10 Then
            If Num2.Visible Then
                Num2.Clear()
                Num2.Focus()
            ElseIf (_mode = My.Resources.telcel Or _mode = My.Resources.saldotodo) And QtyList.Enabled Then
                QtyList.Focus()
            Else
                CarrierList.Focus()
            End If
        End If
    End Sub

    ' Keep confirm on sync with number 1
    Private Sub Num2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num2.TextChanged
        ' Focus moves on only when the confirmation matches Num1 exactly at 10 characters.
        If Num1.Text = Num2.Text And Num2.Text.Length = 10 Then
            If QtyList.Enabled Then
                QtyList.Focus()
            Else
                CarrierList.Focus()
            End If
        End If
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        ' The About text shows MinVersion between two resource texts.
        Dim test As String = My.Resources.AcercaDeVersion & MinVersion & My.Resources.AcercaDeVersion2

        MsgBox(test, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' The group box caption shows the last-charged prefix followed by the value taken from the
    ''' server reply; an empty tag leaves just the prefix.
    ''' </summary>
    Private Sub setLastNumber(numberTag As String)
        ' Set number
        GroupBox2.Text = My.Resources.LastCharged + numberTag
    End Sub

    ' Open a web address in the default browser
    Private Shared Sub OpenWebPage(url As String)
        ' Only absolute http or https addresses are opened; anything else, including an empty
        ' reply field, is ignored without a message.
        Dim target As Uri = Nothing
        If Uri.TryCreate(url, UriKind.Absolute, target) AndAlso _
            (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
            Process.Start(target.AbsoluteUri)
        End If
    End Sub

    ' Toggle reporting based on user choice
    Private Sub ReportarNumerosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportarNumerosToolStripMenuItem.Click
        ' Ask user if wants to change default behaviour
        Dim msgBoxRes As MsgBoxResult
        ' Any answer except Cancel updates and saves the option. The item ends checked only for
        ' Yes, so every other answer turns reporting off.
        msgBoxRes = MsgBox(My.Resources.AskRevNum, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Information)

        If msgBoxRes <> MsgBoxResult.Cancel Then
            ReportarNumerosToolStripMenuItem.Checked = msgBoxRes = MsgBoxResult.Yes
            If ReportarNumerosToolStripMenuItem.Checked Then
                MsgBox(My.Resources.RevNumActiveOK, MsgBoxStyle.Information)
            Else
                MsgBox(My.Resources.RevNumDesacOK, MsgBoxStyle.Information)
            End If

            ' Save settings
            SaveSetting(My.Resources.appSettings, My.Resources.common, My.Resources.reportar, ReportarNumerosToolStripMenuItem.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Goes through MainForm_FormClosing, so the user is still asked to confirm.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Invoke closure of form
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button3 closes the form through the same confirmation as the menu item.
    ''' </summary>
    Private Sub Salir_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reports need a session, because ShowReport sends the current credentials.
    ''' </summary>
    Private Sub VerReporteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerReporteToolStripMenuItem.Click
        ' Show report
        If isLoggedIn Then
            Me.ShowReport(Now.Date)
        Else
            MsgBox(My.Resources.UnassignedOperator, MsgBoxStyle.Critical)
        End If
    End Sub

    ' Build request for the server
    Private Function buildRequest(action As String) As String
        ' Get device identifier
        Dim deviceId As String
        ' If reading the hardware id throws, deviceId stays Nothing and the request is still built
        ' with an empty id.
        On Error Resume Next
        ' With error handling suspended, a failure leaves deviceId as Nothing; concatenation then
        ' inserts an empty string in both places where the id is used.
        deviceId = SystemHelpers.GetHardwareId()
        On Error GoTo 0

        ' Mark requests of an automatic login
        Dim norec As String
        ' norec stays Nothing unless this is an automatic login, and Nothing concatenates as an
        ' empty string.
        If automaticLogin Then
            norec = My.Resources.NoRec
        End If

        ' The password is sent as it appears in TextBox2, and the device id is included twice,
        ' after IdParam and after DeviceParam.
        Return My.Resources.ActionParam & action & My.Resources.UserParam & TextBox1.Text & My.Resources.PasswordParam & Me.TextBox2.Text _
            & My.Resources.NoRecParam & norec & My.Resources.VersionParam & MinVersion & My.Resources.IdParam & deviceId _
            & My.Resources.ModeParam & _mode & My.Resources.OriginParam & My.Resources.DeviceParam & deviceId & My.Resources.EndParam
    End Function

    ''' <summary>
    ''' The timer is disabled while the tick runs, including the blocking ping, and re-enabled at
    ''' the end.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stop timer
        Timer1.Enabled = False

        ' Check and update time since last action
        timeSinceLastAction += 1

        ' Conditions to check on time
        If ReportarNumerosToolStripMenuItem.Checked And isLoggedIn And timeSinceLastAction > TIME_LIMIT Then
            ' Reset time since last action
            timeSinceLastAction = 0

            ' Send ping timeout
            Dim request As String
            request = buildRequest(My.Resources.TimeExc)
            ' The ping uses a 120 timeout, and its reply is ignored.
            SystemHelpers.PostRequest(serverUrl, request, 120)
        End If

        ' Reset timer
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs for every close, including the menu item and Button3. closeWithoutAsking skips the
    ''' prompt; otherwise answering No cancels the close.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'Ask To close
        If Not closeWithoutAsking Then
            If MsgBox(My.Resources.ClosingApp, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' ReportForm is used as VB's default form instance, so the same window is hidden, refilled and
    ''' shown again on each call.
    ''' </summary>
    Public Sub ShowReport(dateInput As Date)
        ReportForm.Visible = False
        ReportForm.Refresh()

        ' Create report date
        dateInput = CDate(My.Resources.space + Format(dateInput, My.Resources.dateFormat))

        ' Get info for the date
        Dim request As String = buildRequest(My.Resources.ReportCommand & dateInput)
        ' The date goes into the command through implicit Date-to-String conversion, so its text
        ' follows the current culture settings.
        Dim report As String = SystemHelpers.PostRequest(serverUrl, request, RequestTimeout)
        ' Only the message field of the reply is shown; an empty reply gives an empty report.
        report = SystemHelpers.ExtractTaggedValue(My.Resources.MessageKey, report)

        ' Show form
        ReportForm.OutputTextBox.Text = report
        ' The report window is shown modeless and owned by this form, with the server message as its text.
        ReportForm.Show(Me)
    End Sub

    ' Toggle number confirmation
    Private Sub NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Click
        ' The new state is saved and applied at once; RefreshLayout hides or shows Num2 and
        ' restacks the controls below it.
        NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked = Not NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked

        ' Save settings
        SaveSetting(My.Resources.appSettings, My.Resources.common, My.Resources.pedirNumero, NoSolicitarConfirmaciónDeNúmeroToolStripMenuItem.Checked)

        ' End action and update controls
        RefreshLayout()
    End Sub

    ' Show device identifier with inputbox
    Private Sub VerIdentificadorDeEquipoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerIdentificadorDeEquipoToolStripMenuItem.Click
        ' InputBox is used to show the id in a text box the user can copy from, and the value it
        ' returns is ignored.
        InputBox(My.Resources.DeviceInfo, My.Resources.none, SystemHelpers.GetHardwareId())
    End Sub

    ' Toggle ticket printing
    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Yes checks the option and any other answer unchecks it; the result is saved either way.
        If MsgBox(My.Resources.AskPrint, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            ImprimirToolStripMenuItem.Checked = True
        Else
            ImprimirToolStripMenuItem.Checked = False
        End If

        ' Save settings
        SaveSetting(My.Resources.appSettings, My.Resources.common, My.Resources.imprimir, ImprimirToolStripMenuItem.Checked)
    End Sub

    ' Switch to default mode
    Private Sub CambiarCompañíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarCompañíaToolStripMenuItem.Click
        ' The carrier list contents are not refreshed here; only the mode, the server item load
        ' and the menu check marks change.
        _mode = My.Resources.telcel
        SystemHelpers.LoadServerItems(_mode)
        CarrierList.Enabled = True
        CambiarCompañíaToolStripMenuItem.Checked = True
        OtrasToolStripMenuItem.Checked = False
    End Sub

    ' Switch to other carriers mode
    Private Sub OtrasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OtrasToolStripMenuItem.Click
        _mode = My.Resources.saldotodo
        SystemHelpers.LoadServerItems(_mode)
        CarrierList.Enabled = True
        CambiarCompañíaToolStripMenuItem.Checked = False
        OtrasToolStripMenuItem.Checked = True
    End Sub

    ' Save setting on changed value
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The value is stored as text such as "True", which MainForm_Load converts back when the
        ' form opens.
        SaveSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                            My.Resources.ssCheckbox, CheckBox1.Checked.ToString)

        ' Delete password value if check is cancelled
        If CheckBox1.Checked = False Then
            ' Unchecking "remember me" blanks the stored password, which also prevents the next
            ' automatic login.
            SaveSetting(My.Application.Info.AssemblyName, My.Resources.ssAppSettings, _
                            My.Resources.Pass, My.Resources.none)
        End If
    End Sub

#End Region

End Class
