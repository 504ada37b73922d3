' Stand-in for System.Management, whose WMI queries Mono does not implement (Get() throws
' NotImplementedException there). It answers the one class the program asks for,
' Win32_NetworkAdapterConfiguration, from this machine's network adapters under /sys/class/net; any
' other class gives no objects.
Public Class SelectQuery
    Friend ReadOnly ClassName As String

    Public Sub New(className As String)
        Me.ClassName = className
    End Sub
End Class

Public Class ManagementObjectSearcher
    Private ReadOnly query As SelectQuery

    Public Sub New(className As String)
        Me.New(New SelectQuery(className))
    End Sub

    Public Sub New(query As SelectQuery)
        Me.query = query
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim found As New List(Of ManagementObject)
        If query.ClassName = "Win32_NetworkAdapterConfiguration" AndAlso Directory.Exists("/sys/class/net") Then
            For Each adapter In Directory.GetDirectories("/sys/class/net").OrderBy(Function(d) d, StringComparer.Ordinal)
                Dim file = Path.Combine(adapter, "address")
                Dim address = If(IO.File.Exists(file), IO.File.ReadAllText(file).Trim(), "")
                ' An adapter without a hardware address (loopback, tunnels) has no MacAddress.
                If address = "" Or address = "00:00:00:00:00:00" Then address = Nothing
                found.Add(New ManagementObject(New Dictionary(Of String, Object) From {{"MacAddress", address}}))
            Next
        End If
        Return found
    End Function
End Class

Public Class ManagementObject
    Private ReadOnly properties As Dictionary(Of String, Object)

    Friend Sub New(properties As Dictionary(Of String, Object))
        Me.properties = properties
    End Sub

    Default Public ReadOnly Property Item(name As String) As Object
        Get
            Return If(properties.ContainsKey(name), properties(name), Nothing)
        End Get
    End Property
End Class
