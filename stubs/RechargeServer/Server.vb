' Stand-in for the company's recharge server, which can't be had here. It answers the desktop client's
' form-encoded requests with tagged replies built from the accounts and catalog files beside it, and
' records every request and recharge in the folder it is given.
' Usage: RechargeServer.exe <address to listen on> <records folder>
Module Server
    Private dataFolder As String = AppDomain.CurrentDomain.BaseDirectory
    Private recordFolder As String

    Sub Main(args As String())
        recordFolder = args(1)
        Directory.CreateDirectory(recordFolder)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(args(0))
        listener.Start()
        Console.WriteLine("Recharge server stand-in listening on " & args(0))
        Do
            Dim context = listener.GetContext()
            Dim body As String
            Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                body = reader.ReadToEnd()
            End Using
            Dim reply = Encoding.UTF8.GetBytes(Answer(body))
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        Loop
    End Sub

    Function Answer(body As String) As String
        Dim form As New Dictionary(Of String, String)
        For Each pair In body.Split("&"c)
            Dim i = pair.IndexOf("="c)
            If i > 0 Then form(pair.Substring(0, i)) = WebUtility.UrlDecode(pair.Substring(i + 1))
        Next
        Dim user = Field(form, "usuario"), action = Field(form, "accion")
        ' An automatic login (norec) sends the MD5 of the password instead of the password.
        Dim account = Rows(dataFolder, "cuentas.txt").FirstOrDefault(Function(a) a(0) = user)
        If account Is Nothing OrElse Field(form, "clave") <> If(Field(form, "norec") = "", account(1), Md5(account(1))) Then
            Return Tag("estado", "ERROR") & Tag("mensaje", "Usuario o contraseña incorrectos.")
        End If
        Record("solicitudes.txt", Now.ToString("yyyy-MM-dd HH:mm:ss"), user, action, Field(form, "modo"), Field(form, "equipo"))

        Dim parts = action.Split(" "c)
        Select Case parts(0)
            Case "login"
                Return Tag("estado", "OK") & Tag("adeudo", account(2)) & Tag("pago", account(3)) _
                    & Tag("ultimo", LastNumber(user)) & Tag("datos", Payload())
            Case "recarga"
                Return Recharge(user, parts, form)
            Case "reporte"
                Return Report(user, CDate(action.Substring(parts(0).Length + 1)))
            Case "inactivo"
                Return Tag("estado", "OK")
        End Select
        Return Tag("estado", "ERROR") & Tag("mensaje", "Acción desconocida: " & parts(0))
    End Function

    ' The carriers of each mode, and each carrier's prefix, amounts and product codes.
    Function Payload() As String
        Dim catalog = Rows(dataFolder, "catalogo.txt")
        Dim modes = "", prefixes = "", amounts = "", codes = ""
        For Each mode In catalog.Select(Function(c) c(0)).Distinct()
            modes &= Tag(mode, String.Join("|", catalog.Where(Function(c) c(0) = mode).Select(Function(c) c(1))))
        Next
        For Each carrier In catalog
            Dim offered = Products(carrier)
            prefixes &= Tag(carrier(1), carrier(2))
            amounts &= Tag(carrier(1), String.Join(",", offered.Select(Function(p) p(0))))
            codes &= Tag(carrier(1), String.Concat(offered.Select(Function(p) Tag(p(0), p(1)))))
        Next
        Return Tag("etiqueta", modes) & Tag("lada", prefixes) & Tag("montos", amounts) & Tag("codigos", codes)
    End Function

    ' A catalog row's products, each as {amount, product code}.
    Function Products(carrier As String()) As IEnumerable(Of String())
        Return carrier(3).Split(","c).Select(Function(p) p.Split(":"c))
    End Function

    ' action: "recarga <prefix> <number> <product code>"
    Function Recharge(user As String, parts As String(), form As Dictionary(Of String, String)) As String
        Dim product = Rows(dataFolder, "catalogo.txt").SelectMany(
            Function(c) Products(c).Select(Function(p) {c(1), c(2), p(0), p(1)})) _
            .FirstOrDefault(Function(p) parts.Length = 4 AndAlso p(3) = parts(3))
        Dim refusal As String = Nothing
        If product Is Nothing Then
            refusal = "Producto no disponible."
        ElseIf product(1) <> "" And parts(2) = "" Then
            refusal = "Falta el número a recargar."
        End If
        If refusal IsNot Nothing Then
            Return Tag("resultado", "RECHAZADA") & Tag("mensaje", refusal) & Tag("ultimo", LastNumber(user))
        End If

        Dim folio = Rows(recordFolder, "recargas.txt").Count + 1
        Record("recargas.txt", Today.ToString("yyyy-MM-dd"), Now.ToString("HH:mm:ss"), user, product(0), parts(1),
               parts(2), product(2), product(3), CStr(folio), Field(form, "modo"), Field(form, "equipo"))
        Return Tag("resultado", "OK") & Tag("folio", CStr(folio)) & Tag("ultimo", LastNumber(user))
    End Function

    Function Report(user As String, day As Date) As String
        Dim recharges = Rows(recordFolder, "recargas.txt").Where(Function(r) r(2) = user And r(0) = day.ToString("yyyy-MM-dd")).ToList()
        Dim text = String.Concat(recharges.Select(Function(r) "Folio " & r(8) & "  " & r(1) & "  " & r(3) & "  " & r(5) & "  $" & r(6) & vbCrLf))
        Return Tag("estado", "OK") & Tag("mensaje", text & "Recargas: " & recharges.Count & "  Total: $" & recharges.Sum(Function(r) CDec(r(6))))
    End Function

    Function LastNumber(user As String) As String
        Return Rows(recordFolder, "recargas.txt").Where(Function(r) r(2) = user And r(5) <> "").Select(Function(r) r(5)).LastOrDefault()
    End Function

    Function Rows(folder As String, name As String) As List(Of String())
        Dim file = Path.Combine(folder, name)
        If Not IO.File.Exists(file) Then Return New List(Of String())
        Return IO.File.ReadAllLines(file).Where(Function(l) l <> "" And Not l.StartsWith("#")).Select(Function(l) l.Split("|"c)).ToList()
    End Function

    Sub Record(name As String, ParamArray values As String())
        IO.File.AppendAllText(Path.Combine(recordFolder, name), String.Join("|", values) & vbLf)
    End Sub

    Function Field(form As Dictionary(Of String, String), name As String) As String
        Return If(form.ContainsKey(name), form(name), "")
    End Function

    Function Tag(name As String, value As String) As String
        Return "<" & name & ">" & value & "</" & name & ">"
    End Function

    Function Md5(text As String) As String
        Using hash = Security.Cryptography.MD5.Create()
            Return String.Concat(hash.ComputeHash(Encoding.UTF8.GetBytes(text)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function
End Module
