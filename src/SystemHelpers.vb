Imports System.Management
Imports System.Security.Cryptography
Imports System.Text


Module SystemHelpers
    Public RequestPayload As String
    Public CachedValues(10) As String

    ''' <summary>
    ''' Returns the text between the first "&lt;busca&gt;" and the first "&lt;/busca&gt;", matched
    ''' case-sensitively; for "x&lt;a&gt;hi&lt;/a&gt;" and "a" it gives "hi".
    ''' </summary>
    Public Function ExtractTaggedValue(ByVal busca As String, ByVal Fulltext As String) As String
        ' When the end tag is absent the length goes negative, Mid raises, and the error is
        ' skipped, leaving Nothing.
        On Error Resume Next

        Dim LenStartMark As Long
        Dim PosStartMark As Long
        Dim PosEndMark As Long
        Dim Strlen As Long
        Dim startMark As String

        startMark = "<" & busca & ">"

        PosStartMark = InStr(Fulltext, startMark, CompareMethod.Binary)
        If PosStartMark = 0 Then Exit Function
        LenStartMark = Len(startMark)
        ' With "x<a>hi</a>": start 2, length 3, text begins at 5; end tag at 7 gives length 2, so
        ' "hi".
        PosEndMark = (PosStartMark + LenStartMark)
        Strlen = InStr(Fulltext, "</" & busca & ">", CompareMethod.Binary) - PosEndMark

        ExtractTaggedValue = Mid(Fulltext, PosEndMark, Strlen)
    End Function

    Function PostRequest(ByVal url As String, ByVal data As String, ByVal timeout As Integer) As String

        Dim myRequest As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        Dim postByte() As Byte = Encoding.UTF8.GetBytes(data)

        Try
            With myRequest
                .Method = "POST"
                .ContentType = "application/x-www-form-urlencoded"
                ' Byte count of the UTF-8 data, not the character count.
                .ContentLength = postByte.Length
                ' Timeout is in seconds; WebRequest expects milliseconds.
                .Timeout = timeout * 1000
            End With

            Dim postStream As IO.Stream = myRequest.GetRequestStream
            postStream.Write(postByte, 0, postByte.Length)
            postStream.Close()
            Dim myResponse As System.Net.WebResponse = myRequest.GetResponse
            Dim reader As New IO.StreamReader(myResponse.GetResponseStream)
            Dim respFromSvr As String = reader.ReadToEnd
            myResponse.Close()
            Return respFromSvr

        Catch exception As System.Net.WebException
            MsgBox("La aplicación debe estar conectada a internet", MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' RequestPayload must already hold the server reply; the tag name is lowercased before lookup.
    ''' </summary>
    Sub LoadServerItems(ByVal type As String)

        MainForm.CarrierList.Items.Clear()
        MainForm.CarrierList.Items.Add("Todos Los Paises")
        Dim reportes As String
        reportes = ExtractTaggedValue("etiqueta", RequestPayload)
        Dim operadoras As String
        operadoras = ExtractTaggedValue(type.ToLower(), reportes)
        ' A missing or empty list still splits into one blank entry.
        If operadoras Is Nothing Then operadoras = ""
        Dim carriers() As String = operadoras.Split("|"c)
        For i As Integer = 0 To carriers.Length - 1
            MainForm.CarrierList.Items.Add(carriers(i))
        Next i
        MainForm.CarrierList.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Reads only the first processor; with none, the result is Nothing.
    ''' </summary>
    Function GetFirstWmiValue() As String
        Dim query As New SelectQuery("Win32_Processor")
        Dim searcher As New ManagementObjectSearcher(query)
        Dim unaMaquina As ManagementObject
        For Each unaMaquina In searcher.Get()
            Return unaMaquina("ProcessorID").ToString()
        Next
    End Function

    Function GetHardwareId() As String
        Dim searcher As New ManagementObjectSearcher("Win32_NetworkAdapterConfiguration")
        Dim MacAddress As String
        ' The first adapter configuration with a MAC address is read; with none, the all-zero
        ' address, and with no configuration at all, Nothing is returned.
        For Each mo As ManagementObject In searcher.Get()
            If (mo("MacAddress") Is Nothing) Then
                MacAddress = "00:00:00:00:00:00"
            Else
                MacAddress = Trim(mo("MacAddress").ToString())
                Exit For
            End If
        Next
        Return MacAddress
    End Function

    ''' <summary>
    ''' Gives 32 lowercase hex characters from the UTF-8 bytes; byte 10 becomes "0a".
    ''' </summary>
    Public Function ComputeMd5Hash(ByVal input As String) As String
        Dim md5Hash As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        ' Convert the input string to a byte array and compute the hash.
        Dim data As Byte() = md5Hash.ComputeHash(Encoding.UTF8.GetBytes(input))
        md5Hash.Clear()
        Dim sBuilder As String = ""
        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        Dim i As Integer
        For i = 0 To data.Length - 1
            sBuilder += data(i).ToString("x2").PadLeft(2, "0"c)
        Next
        ' Return the hexadecimal string.
        Return sBuilder
    End Function

End Module
