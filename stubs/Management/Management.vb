' Stands in for System.Management's WMI query of Win32_NetworkAdapterConfiguration (Mono's ManagementClass throws NotImplementedException): the members the program calls, over System.Net.NetworkInformation.
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Global.System.Management
    Public Class ManagementClass
        Public Sub New(ByVal path As String)
        End Sub

        ''' <summary>One object per network interface that is up, with its IPv4 addresses.</summary>
        Public Function GetInstances() As ManagementObjectCollection
            Dim c As New ManagementObjectCollection
            For Each n As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim ips = n.GetIPProperties().UnicastAddresses.Where(Function(a) a.Address.AddressFamily = AddressFamily.InterNetwork).Select(Function(a) a.Address.ToString()).ToArray()
                Dim o As New ManagementObject
                o.Props("IPEnabled") = n.OperationalStatus <> OperationalStatus.Down AndAlso ips.Length > 0
                o.Props("IPAddress") = ips
                o.Props("MacAddress") = String.Join(":", n.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
                o.Props("Description") = n.Description
                c.Add(o)
            Next
            Return c
        End Function

        ''' <summary>Holds no native handle here, so there is nothing to release.</summary>
        Public Sub Dispose()
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)

        Public Sub Dispose()
        End Sub
    End Class

    Public Class ManagementObject
        Friend ReadOnly Props As New Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Props(name)
            End Get
        End Property
    End Class
End Namespace
