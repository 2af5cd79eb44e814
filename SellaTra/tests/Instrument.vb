Imports System.Diagnostics

''' <summary>
''' Starts the instrument stand-in (stubs/Device) for a test: Modbus TCP on 127.0.0.1:502 and, when
''' asked, a serial line through a socat pty pair whose program end is COM1 in the test folder.
''' </summary>
Public Class Instrument
    Implements IDisposable

    Private ReadOnly Procs As New List(Of Process)
    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Instrument).Assembly.Location), "../../../../.."))
    ''' <summary>What the stand-ins printed since the last Instrument started: each request and reply, e.g. "tcp < 01 40 27 0F 01 00 00".</summary>
    Public Shared ReadOnly Heard As New List(Of String)

    Public Sub New(ByVal model As Integer, Optional ByVal serial As Boolean = False, Optional ByVal args As String = "--tcp 502")
        SyncLock Heard : Heard.Clear() : End SyncLock
        If serial Then
            Dim pty As String = Path.Combine(Path.GetTempPath(), "sellatra-dev" & Process.GetCurrentProcess().Id)
            Start("socat", "pty,raw,echo=0,link=" & Path.GetFullPath("COM1") & " pty,raw,echo=0,link=" & pty)
            Wait(Function() File.Exists("COM1") AndAlso File.Exists(pty))
            args &= " --serial " & pty
        End If
        Start("mono", Path.Combine(Root, "stubs/Device/bin/Debug/net48/Device.exe") & " --model " & model & " " & args)
        Threading.Thread.Sleep(1500)
    End Sub

    Private Sub Start(ByVal exe As String, ByVal args As String)
        Dim si As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim p As Process = Process.Start(si)
        AddHandler p.OutputDataReceived, Sub(o, e)
                                             SyncLock Heard
                                                 If e.Data IsNot Nothing Then Heard.Add(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        Procs.Add(p)
    End Sub

    Private Shared Sub Wait(ByVal ok As Func(Of Boolean))
        For i As Integer = 1 To 50
            If ok() Then Return
            Threading.Thread.Sleep(100)
        Next
    End Sub

    ''' <summary>Sends one Modbus TCP request (unit, function, data) to 127.0.0.1:502; returns the reply without its header.</summary>
    Public Shared Function Send(ParamArray q() As Byte) As Byte()
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 502), s As Net.Sockets.NetworkStream = c.GetStream()
            Dim b() As Byte = New Byte() {0, 0, 0, 0, 0, CByte(q.Length)}.Concat(q).ToArray(), r(299) As Byte, n As Integer
            s.Write(b, 0, b.Length)
            Do
                Dim k As Integer = s.Read(r, n, r.Length - n)
                If k <= 0 Then Exit Do
                n += k
            Loop
            Return r.Skip(gcstModbusTCPHeaderSize).Take(n - gcstModbusTCPHeaderSize).ToArray()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In Procs
            If Not p.HasExited Then p.Kill()
            p.WaitForExit(2000)
        Next
    End Sub
End Class
