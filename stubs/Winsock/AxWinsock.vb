' Stands in for AxMSWinsockLib (the ActiveX wrapper of the Winsock control): UDP over System.Net.Sockets.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace AxMSWinsockLib

    ''' <summary>
    ''' The Winsock control as the program uses it: a UDP socket bound to LocalPort (and a local IP),
    ''' sending to RemoteHost:RemotePort. Each datagram received is queued and announced by
    ''' DataArrival on the thread that bound the socket (the form's); GetData takes it out. Errors
    ''' are thrown as COMException with the Winsock error number, as the ActiveX control does, so
    ''' Err.Number gives e.g. 10049.
    ''' </summary>
    Public Class AxWinsock
        Inherits Control
        Implements ISupportInitialize

        Public Event DataArrival(ByVal sender As Object, ByVal e As DMSWinsockControlEvents_DataArrivalEvent)
        Public Event [Error](ByVal sender As Object, ByVal e As DMSWinsockControlEvents_ErrorEvent)
        Public Event ConnectEvent As EventHandler
        Public Event SendComplete As EventHandler

        ' Strings travel one byte per character, as the control's ANSI strings did.
        Private Shared ReadOnly Latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Private sock As Socket
        Private ctx As SynchronizationContext
        Private ReadOnly received As New Queue(Of Byte())

        Public Property Protocol As MSWinsockLib.ProtocolConstants = MSWinsockLib.ProtocolConstants.sckTCPProtocol
        Public Property RemoteHost As String = ""
        Public Property RemotePort As Integer
        Public Property LocalPort As Integer
        Public Property OcxState As AxHost.State

        Public Sub New()
            ' The control is invisible at run time.
            Visible = False
        End Sub

        Public ReadOnly Property LocalHostName As String
            Get
                Return Dns.GetHostName()
            End Get
        End Property

        Public Sub Bind(Optional ByVal LocalPort As Object = Nothing, Optional ByVal LocalIP As Object = Nothing)
            If sock IsNot Nothing OrElse Protocol <> MSWinsockLib.ProtocolConstants.sckUDPProtocol Then Throw WinsockError(40020, "Invalid operation at current state")
            If LocalPort IsNot Nothing Then Me.LocalPort = CInt(LocalPort)
            Dim ip As IPAddress = IPAddress.Any
            If LocalIP IsNot Nothing AndAlso CStr(LocalIP) <> "" Then ip = IPAddress.Parse(CStr(LocalIP))
            Dim s As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
            Try
                s.EnableBroadcast = True
                s.Bind(New IPEndPoint(ip, Me.LocalPort))
            Catch ex As SocketException
                s.Close()
                Throw WinsockError(ex.ErrorCode, ex.Message)
            End Try
            sock = s
            ctx = SynchronizationContext.Current
            Dim t As New Thread(AddressOf ReceiveLoop)
            t.IsBackground = True
            t.Start(s)
        End Sub

        Public Sub SendData(ByVal data As Object)
            If sock Is Nothing Then Bind()
            Dim bytes As Byte() = If(TypeOf data Is Byte(), DirectCast(data, Byte()), Latin1.GetBytes(CStr(data)))
            Dim addr As IPAddress = Nothing
            If Not IPAddress.TryParse(RemoteHost, addr) Then
                addr = Array.Find(Dns.GetHostAddresses(RemoteHost), Function(a) a.AddressFamily = AddressFamily.InterNetwork)
            End If
            ' A broadcast leaves only through the interface the socket is bound to; on loopback
            ' that is the loopback broadcast address.
            Dim local As IPAddress = DirectCast(sock.LocalEndPoint, IPEndPoint).Address
            If addr.Equals(IPAddress.Broadcast) AndAlso IPAddress.IsLoopback(local) Then addr = IPAddress.Parse("127.255.255.255")
            Try
                sock.SendTo(bytes, New IPEndPoint(addr, RemotePort))
            Catch ex As SocketException
                Throw WinsockError(ex.ErrorCode, ex.Message)
            End Try
            Post(Sub() RaiseEvent SendComplete(Me, EventArgs.Empty))
        End Sub

        ''' <summary>
        ''' Takes the oldest datagram received: as a Byte array when type is vbArray + vbByte (or
        ''' data already holds one), otherwise as a String; maxLen cuts it, the rest is lost.
        ''' </summary>
        Public Sub GetData(ByRef data As Object, Optional ByVal type As Object = Nothing, Optional ByVal maxLen As Object = Nothing)
            Dim bytes As Byte() = If(received.Count > 0, received.Dequeue(), New Byte() {})
            If maxLen IsNot Nothing AndAlso CInt(maxLen) < bytes.Length Then Array.Resize(bytes, CInt(maxLen))
            If TypeOf data Is Byte() OrElse (type IsNot Nothing AndAlso CInt(type) = (VariantType.Array Or VariantType.Byte)) Then
                data = bytes
            Else
                data = Latin1.GetString(bytes)
            End If
        End Sub

        Public Sub Close()
            Dim s As Socket = sock
            sock = Nothing
            received.Clear()
            If s IsNot Nothing Then s.Close()
        End Sub

        Private Sub ReceiveLoop(ByVal state As Object)
            Dim s As Socket = DirectCast(state, Socket)
            Dim buf(65535) As Byte
            Do
                Dim from As EndPoint = New IPEndPoint(IPAddress.Any, 0)
                Dim n As Integer
                Try
                    n = s.ReceiveFrom(buf, from)
                Catch ex As SocketException
                    ' Closing the socket ends the wait; anything else is the control's Error event.
                    If s Is sock Then Post(Sub() RaiseEvent [Error](Me, New DMSWinsockControlEvents_ErrorEvent(CShort(ex.ErrorCode), ex.Message)))
                    Exit Sub
                Catch ex As ObjectDisposedException
                    Exit Sub
                End Try
                Dim datagram(n - 1) As Byte
                Array.Copy(buf, datagram, n)
                Post(Sub()
                         If s IsNot sock Then Exit Sub
                         received.Enqueue(datagram)
                         RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(datagram.Length))
                     End Sub)
            Loop
        End Sub

        Private Sub Post(ByVal action As Action)
            If ctx Is Nothing Then action() Else ctx.Post(Sub(o) action(), Nothing)
        End Sub

        Private Shared Function WinsockError(ByVal number As Integer, ByVal message As String) As COMException
            Return New COMException(message, &H800A0000 Or number)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer

        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class DMSWinsockControlEvents_ErrorEvent
        Public number As Short
        Public description As String

        Public Sub New(ByVal number As Short, ByVal description As String)
            Me.number = number
            Me.description = description
        End Sub
    End Class

End Namespace
