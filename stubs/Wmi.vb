' STAND-IN for Windows Management Instrumentation (WMI), which Mono does not have:
' GetObject("winmgmts:") here answers the program's Win32_NetworkAdapter query from this
' machine's own network interfaces. It sits in the program's root namespace, so the calls in
' Form1_Load, CheckLicense and getPCinfos find it before the Visual Basic runtime's GetObject.
Imports System.Net.NetworkInformation

Module WmiStandIn
    Public Function GetObject(ByVal PathName As String) As Object
        Return New WmiServices()
    End Function

    Public Class WmiServices
        ' Win32_NetworkAdapter only; "WHERE MACAddress IS NOT NULL" drops interfaces without one.
        Public Function ExecQuery(ByVal query As String) As List(Of NetworkAdapter)
            Dim list As New List(Of NetworkAdapter)
            If InStr(query, "Win32_NetworkAdapter", CompareMethod.Text) = 0 Then Return list
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim bytes() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                Dim mac As String = Nothing
                If bytes.Length > 0 Then mac = String.Join(":", Array.ConvertAll(bytes, Function(b) b.ToString("X2")))
                If mac IsNot Nothing OrElse InStr(query, "MACAddress IS NOT NULL", CompareMethod.Text) = 0 Then
                    list.Add(New NetworkAdapter With {.Name = nic.Description, .MACAddress = mac})
                End If
            Next
            Return list
        End Function
    End Class

    Public Class NetworkAdapter
        Public Property Name As String
        Public Property MACAddress As String
    End Class
End Module
