' Stands in for the instrument SellaTra talks to (one Modbus device, a DL200 logger, an LME200 discovery answer): it answers with what it holds.
'
' mono Device.exe --model N [--id N] [--sn N] [--serial PATH] [--tcp PORT] [--dl200 PORT] [--udp PORT] [--bind ADDR]
'   --model  Equipamento Id it plays (1,2,4,5,6,10-15,19,21-27,30,31,34): the type in the 0x11 and 0x51 replies.
'   --id     Modbus address (default 1). Com Prm changes it: the ID register of models 1/2/4/5/6/10-15/19/22/24-27/30/31/34.
'   --sn     serial number reported by 0x11 and LME200 (default 0); the model's '@' serial command changes it.
'   --serial Modbus RTU on this tty (our end of `socat -d -d pty,raw,echo=0,link=./COM1 pty,raw,echo=0,link=PATH`).
'   --tcp    Modbus TCP with the program's 6-byte header (502).   --dl200  DL200 text protocol (6342).
'   --udp    LME200 discovery (4048), on all addresses so broadcasts arrive; replies go to the sender only.
'   --bind   address of the TCP listeners (default 127.0.0.1).
' Each transport runs only when its option is given. One register bank (65536 registers, all 0 at start) keeps what is
' written; the name/date block is the 19 registers at &HAAAA; '@' subcode s reads and stores registers &HCA00+2s, +1.
' Each request and reply is printed as hex (or text) on standard output.
Option Strict Off
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Device
    Public ReadOnly Bank(65535) As Integer
    Public ReadOnly Lock As New Object
    Public ReadOnly Latin1 As Text.Encoding = Text.Encoding.GetEncoding(28591)
    Public Model, Id, Sn, BaudIdx, ParIdx As Integer
    Const NameBlock As Integer = &HAAAA, CalBase As Integer = &HCA00

    Sub Main(ByVal args() As String)
        Dim o As New Dictionary(Of String, String)
        For i = 0 To args.Length - 2 Step 2
            o(args(i).TrimStart("-"c).ToLower) = args(i + 1)
        Next
        If Not o.ContainsKey("model") Then
            Console.Error.WriteLine("usage: Device.exe --model N [--id N] [--sn N] [--serial PATH] [--tcp PORT] [--dl200 PORT] [--udp PORT] [--bind ADDR]")
            Environment.Exit(2)
        End If
        Model = CInt(o("model"))
        Id = If(o.ContainsKey("id"), CInt(o("id")), 1)
        Sn = If(o.ContainsKey("sn"), CInt(o("sn")), 0)
        Dim bind = IPAddress.Parse(If(o.ContainsKey("bind"), o("bind"), "127.0.0.1"))
        If o.ContainsKey("serial") Then Start(Sub() ServeSerial(o("serial")))
        If o.ContainsKey("tcp") Then Start(Sub() ServeTcp(bind, CInt(o("tcp")), AddressOf ModbusTcp))
        If o.ContainsKey("dl200") Then Start(Sub() ServeTcp(bind, CInt(o("dl200")), AddressOf DL200Text)) : Start(AddressOf LogRules)
        If o.ContainsKey("udp") Then Start(Sub() ServeUdp(CInt(o("udp"))))
        Console.WriteLine("device model " & Model & " id " & Id & ": " & String.Join(" ", args))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub Start(ByVal work As ThreadStart)
        Dim t As New Thread(Sub()
                                Try
                                    work()
                                Catch ex As Exception
                                    Console.WriteLine("stopped: " & ex.Message)
                                End Try
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Sub Log(ByVal dir As String, ByVal b As IEnumerable(Of Byte))
        Console.WriteLine(dir & " " & BitConverter.ToString(b.ToArray()).Replace("-", " "))
    End Sub

    Function W(ByVal q() As Byte, ByVal i As Integer) As Integer
        Return q(i) * 256 + q(i + 1)
    End Function

    ' Writes bytes into the bank, high byte first, starting at byte offset off of register reg.
    Sub PutBytes(ByVal reg As Integer, ByVal off As Integer, ByVal data As IEnumerable(Of Byte))
        For Each b In data
            Dim r = reg + off \ 2
            If r > 65535 Then Exit For
            Bank(r) = If(off Mod 2 = 0, (Bank(r) And &HFF) Or (CInt(b) << 8), (Bank(r) And &HFF00) Or b)
            off += 1
        Next
    End Sub

    Function GetBytes(ByVal reg As Integer, ByVal count As Integer) As IEnumerable(Of Byte)
        Return Enumerable.Range(reg, count).SelectMany(Function(r) {CByte(Bank(r) >> 8), CByte(Bank(r) And 255)})
    End Function

    ' The register that holds the Modbus address on the models whose Com Prm writes it (frmCommPrm.ParameterChange.vb).
    Function IdRegister() As Integer
        Select Case Model
            Case 1, 5, 6 : Return 23
            Case 4 : Return 26
            Case 12, 13, 14, 15 : Return 22
            Case 22, 24, 25, 27 : Return 7
            Case 10 : Return 11
            Case 11 : Return 12
            Case 30 : Return 13
            Case 31 : Return 10
            Case 2, 19, 26, 34 : Return 0
        End Select
        Return -1
    End Function

    ' The '@' subcode that sets the serial number on each model's calibration screen.
    Function SerialSubcode() As Integer
        Select Case Model
            Case 1, 2, 5, 6, 11, 12, 13, 14, 15, 26 : Return &H18
            Case 22, 24, 25, 27 : Return &HE
            Case 30 : Return 8
            Case 10 : Return 25
            Case 31 : Return 21
            Case 19, 34 : Return 18
        End Select
        Return -1
    End Function

    Sub Written(ByVal a As Integer, ByVal n As Integer)
        Dim r = IdRegister()
        If r >= a AndAlso r < a + n AndAlso Bank(r) >= 1 AndAlso Bank(r) <= 247 Then Id = Bank(r)
    End Sub

    Function Fail(ByVal q() As Byte, ByVal code As Byte) As Byte()
        Return {q(0), CByte(q(1) Or &H80), code}
    End Function

    ' Answers one request (address, function, data; no CRC or header). Nothing means silence.
    Function Answer(ByVal q() As Byte) As Byte()
        If q.Length < 2 OrElse q(0) <> Id Then Return Nothing
        Dim r As New List(Of Byte) From {q(0), q(1)}
        SyncLock Lock
            Select Case q(1)
                Case 3, &H1B
                    If q.Length < 6 Then Return Fail(q, 3)
                    Dim a = W(q, 2), n = W(q, 4)
                    If n < 1 OrElse n > If(q(1) = 3, 125, 32767) Then Return Fail(q, 3)
                    If a + n > 65536 Then Return Fail(q, 2)
                    If q(1) = 3 Then r.Add(CByte(2 * n)) Else r.AddRange({CByte((2 * n) >> 8), CByte((2 * n) And 255)})
                    r.AddRange(GetBytes(a, n))
                Case 6
                    If q.Length < 6 Then Return Fail(q, 3)
                    PutBytes(W(q, 2), 0, {q(4), q(5)})
                    Written(W(q, 2), 1)
                    Return q.Take(6).ToArray()
                Case &H10
                    If q.Length >= 7 AndAlso q.Length = 7 + q(6) AndAlso q(6) = 2 * W(q, 4) AndAlso q(6) > 0 Then
                        If W(q, 2) + W(q, 4) > 65536 Then Return Fail(q, 2)
                        PutBytes(W(q, 2), 0, q.Skip(7))
                        Written(W(q, 2), W(q, 4))
                        r.AddRange(q.Skip(2).Take(4))
                    Else
                        Return Fail(q, 3)
                    End If
                Case &H11
                    r.AddRange({CByte(13), CByte(&HDE), CByte(0), CByte(Model >> 8), CByte(Model And 255), CByte(4), CByte(9),
                                CByte(Sn >> 8), CByte(Sn And 255), CByte(9), CByte(0), CByte(0), CByte(0), CByte(0)})
                Case &H40
                    If q.Length < 5 Then Return Fail(q, 3)
                    Dim s = q(4), d = q.Skip(5).Take(4).ToArray()
                    If d.Any(Function(b) b <> 0) Then PutBytes(CalBase + 2 * s, 0, d)
                    If s = SerialSubcode() AndAlso q.Length >= 7 Then
                        If Model = 19 OrElse Model = 34 Then
                            If q.Length >= 9 Then Sn = CInt(BitConverter.ToSingle({q(8), q(7), q(6), q(5)}, 0)) And &HFFFF
                        Else
                            Sn = W(q, q.Length - 2)
                        End If
                    End If
                    r.AddRange({q(2), q(3), s})
                    r.AddRange(GetBytes(CalBase + 2 * s, 2))
                Case &H41
                    If Model = 4 Then
                        If q.Length < 4 Then Return Fail(q, 3)
                        PutBytes(NameBlock, q(2), q.Skip(3))
                    Else
                        PutBytes(NameBlock, 0, q.Skip(2))
                    End If
                    r.AddRange({CByte(0), CByte(q.Length - 2)})
                Case &H51
                    r.AddRange({CByte(41), CByte(&HDE), CByte(Model >> 8), CByte(Model And 255)})
                    r.AddRange(GetBytes(NameBlock, 19))
                Case Else
                    Return Fail(q, 1)
            End Select
        End SyncLock
        Return r.ToArray()
    End Function

    ' Modbus CRC-16 (init FFFF, polynomial A001), low byte first.
    Function Crc(ByVal b As IList(Of Byte), ByVal count As Integer) As Integer
        Dim c = &HFFFF
        For i = 0 To count - 1
            c = c Xor b(i)
            For k = 1 To 8
                c = If((c And 1) <> 0, (c >> 1) Xor &HA001, c >> 1)
            Next
        Next
        Return c
    End Function

    ' Modbus RTU on our end of the pty pair. A frame is complete when the bytes gathered so far end in their CRC;
    ' bytes left over after a 100 ms pause are dropped. The file is reopened if the link goes away.
    Sub ServeSerial(ByVal path As String)
        Dim buf As New List(Of Byte), last = DateTime.MinValue, chunk(1023) As Byte, lastError = ""
        Console.WriteLine("serial " & path)
        Do
            Try
                Using f As New FileStream(path, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                    Do
                        Dim n = f.Read(chunk, 0, chunk.Length)
                        If n <= 0 Then Exit Do
                        If (DateTime.Now - last).TotalMilliseconds > 100 Then buf.Clear()
                        last = DateTime.Now
                        buf.AddRange(chunk.Take(n))
                        If buf.Count >= 4 AndAlso Crc(buf, buf.Count - 2) = buf(buf.Count - 2) + 256 * buf(buf.Count - 1) Then
                            Dim q = buf.Take(buf.Count - 2).ToArray()
                            buf.Clear()
                            Log("rtu <", q)
                            Dim a = Answer(q)
                            If a IsNot Nothing Then
                                Dim c = Crc(a, a.Length)
                                Dim frame = a.Concat({CByte(c And 255), CByte(c >> 8)}).ToArray()
                                f.Write(frame, 0, frame.Length)
                                f.Flush()
                                Log("rtu >", a)
                            End If
                        End If
                    Loop
                End Using
            Catch ex As Exception
                If ex.Message <> lastError Then Console.WriteLine("serial: " & ex.Message)
                lastError = ex.Message
            End Try
            Thread.Sleep(200)
        Loop
    End Sub

    ' Accepts connections; each carries at most one request, answered in one write.
    Sub ServeTcp(ByVal bind As IPAddress, ByVal port As Integer, ByVal handler As Func(Of NetworkStream, Byte()))
        Dim l As New TcpListener(bind, port)
        l.Start()
        Console.WriteLine("tcp " & bind.ToString & ":" & port)
        Do
            Dim c = l.AcceptTcpClient()
            Start(Sub()
                      Using c
                          c.ReceiveTimeout = 3000
                          Dim s = c.GetStream()
                          Try
                              Dim a = handler(s)
                              If a Is Nothing Then Exit Sub
                              s.Write(a, 0, a.Length)
                              c.Client.Shutdown(SocketShutdown.Send)
                              s.Read(New Byte(15) {}, 0, 16)
                          Catch ex As IOException
                          End Try
                      End Using
                  End Sub)
        Loop
    End Sub

    ' Reads until n bytes are there, or the peer stops sending.
    Function ReadAtLeast(ByVal s As NetworkStream, ByVal b() As Byte, ByVal have As Integer, ByVal n As Integer) As Integer
        While have < n
            Dim k = s.Read(b, have, b.Length - have)
            If k <= 0 Then Exit While
            have += k
        End While
        Return have
    End Function

    ' The program's Modbus TCP: 00 00 00 00 00 LEN, then unit, function, data; the reply has the same header form.
    Function ModbusTcp(ByVal s As NetworkStream) As Byte()
        Dim b(1023) As Byte
        Dim n = ReadAtLeast(s, b, 0, 6)
        If n < 6 Then Return Nothing
        Dim len = W(b, 4)
        n = ReadAtLeast(s, b, n, Math.Min(6 + len, b.Length))
        If len < 2 OrElse n < 6 + len Then Return Nothing
        Dim q = b.Skip(6).Take(len).ToArray()
        Log("tcp <", q)
        Dim a = Answer(q)
        If a Is Nothing Then Return Nothing
        Log("tcp >", a)
        Return b.Take(4).Concat({CByte(a.Length >> 8), CByte(a.Length And 255)}).Concat(a).ToArray()
    End Function
End Module
