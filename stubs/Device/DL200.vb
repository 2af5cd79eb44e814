' Stands in for the DL200 logger's text protocol and the LME200 discovery answer of the instrument (see Device.vb).
Option Strict Off
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Logger
    ' DL200: four rules (the 20 fields of "DL200 CONF<n> ..."), whether each is logging, the clock, the card's files.
    ReadOnly Rules(4)() As String
    ReadOnly Logging(4) As Boolean
    ''' <summary>
    ''' The card's files are kept only in memory, so they are lost when the stub exits, whereas the
    ''' logger's memory card keeps them.
    ''' </summary>
    ReadOnly Files As New Dictionary(Of String, StringBuilder)
    ReadOnly Created As New Dictionary(Of String, Date)
    ''' <summary>
    ''' Battery is never changed here, so BAT always answers 0.00, whereas the logger reports its
    ''' measured battery voltage.
    ''' </summary>
    Dim ClockOffset As TimeSpan, Battery As String = "0.00", Reading As String
    Const CardSize As Integer = 2097152, Packet As Integer = 490
    ' LME200: the network settings it holds.
    ReadOnly Ip() As Byte = {127, 0, 0, 1}, Mac() As Byte = {2, 0, 0, 0, 0, 1}, Mask() As Byte = {255, 0, 0, 0}, Gateway(3) As Byte
    Dim LmeTimeout, Bypass As Integer

    Function Clock() As Date
        Return Date.Now + ClockOffset
    End Function

    Function FileName(ByVal n As Integer) As String
        Return Rules(n)(19) & ".csv"
    End Function

    ' One request per connection, raw text (a 6-byte header, when the program adds one, is kept on the reply).
    Function DL200Text(ByVal s As NetworkStream) As Byte()
        Dim b(1023) As Byte
        Dim n = s.Read(b, 0, b.Length)
        If n <= 0 Then Return Nothing
        Dim head = If(n > 6 AndAlso b(0) = 0 AndAlso b(1) = 0 AndAlso b(5) = n - 6, 6, 0)
        Dim cmd = Latin1.GetString(b, head, n - head).TrimEnd(ChrW(13), ChrW(10), ChrW(0))
        Console.WriteLine("dl200 < " & cmd)
        Dim a As String
        SyncLock Lock
            a = DL200Reply(cmd)
        End SyncLock
        Console.WriteLine("dl200 > " & a)
        Dim r = Latin1.GetBytes(a)
        If head = 0 Then Return r
        Return New Byte() {0, 0, 0, 0, CByte(r.Length >> 8), CByte(r.Length And 255)}.Concat(r).ToArray()
    End Function

    Function DL200Reply(ByVal cmd As String) As String
        Dim inv = CultureInfo.InvariantCulture
        Dim w = cmd.Split(" "c)
        Dim n = CInt(Val(Right(w(Math.Min(1, w.Length - 1)), 1)))
        If w.Length < 2 OrElse w(0) <> "DL200" Then Return "Unknown command."
        If w(1) = "STATUS" Then
            Return "DL200 STATUS," & Clock().ToString("yyyy/MM/dd HH:mm:ss", inv) & "," &
                   String.Join(",", Enumerable.Range(1, 4).Select(Function(i) If(Logging(i), "1", "0")))
        ElseIf w(1).StartsWith("CONF") AndAlso n >= 1 AndAlso n <= 4 AndAlso w.Length = 22 Then
            Rules(n) = w.Skip(2).ToArray()
            Return cmd
        ElseIf w(1).StartsWith("UPLOAD") AndAlso n >= 1 AndAlso n <= 4 Then
            Return "DL200 UPLOAD" & n & "," & n & "," & String.Join(",", If(Rules(n), Enumerable.Repeat("0", 19).Concat({""})))
        ElseIf w(1).StartsWith("CAPTURE") AndAlso n >= 1 AndAlso n <= 4 AndAlso Rules(n) IsNot Nothing Then
            If Logging(n) Then Return "Log" & n & " already it was initiated."
            Logging(n) = True
            If Not Files.ContainsKey(FileName(n)) Then
                Files(FileName(n)) = New StringBuilder("FORMAT: N" & vbLf)
                Created(FileName(n)) = Clock()
            End If
            Return "Start Log" & n & " Append OK."
        ElseIf w(1).StartsWith("STOP") AndAlso n >= 1 AndAlso n <= 4 Then
            Logging(n) = False
            Return "Stop Log" & n & " OK."
        ElseIf cmd.StartsWith("DL200 SYNC=") OrElse cmd.StartsWith("DL200 TIME SET ") Then
            Dim t As Date
            If Not Date.TryParseExact(cmd.Substring(11), "yyyy/MM/dd HH:mm:ss", inv, DateTimeStyles.None, t) AndAlso
               Not Date.TryParseExact(cmd.Substring(15), "HH:mm:ss, dd/MM/yyyy.", inv, DateTimeStyles.None, t) Then Return "DL200 TIME ERROR"
            ClockOffset = t - Date.Now
            Return "DL200 TIME=" & Clock().ToString("yyyy/MM/dd=HH:mm:ss", inv)
        ElseIf cmd = "DL200 GET TIME" Then
            Return "DL200 TIME=" & Clock().ToString("yyyy/MM/dd=HH:mm:ss", inv)
        ElseIf cmd = "DL200 BAT" Then
            Return "DL200 BAT=" & Battery
        ElseIf cmd = "DL200 DIR" Then
            If Files.Count = 0 Then Return "No files."
            Dim free = CardSize - Files.Values.Sum(Function(f) f.Length)
            Return String.Concat(Files.Keys.Select(Function(k) "#" & k & "," & Files(k).Length & "," &
                   Created(k).ToString("dd/MM/yyyy,HH:mm:ss", inv) & "," & free))
        ElseIf cmd.StartsWith("DL200 DEL ") Then
            Dim k = cmd.Substring(10).Trim()
            If Not Files.Remove(k) Then Return "File not found."
            Created.Remove(k)
            Return k & " Deleted."
        ElseIf cmd = "DL200 FORMAT" Then
            Files.Clear()
            Return "Memory Card Formatted."
        ElseIf w(1) = "DWL" OrElse w(1) = "DOWNLOAD" Then
            Dim k = cmd.Substring(w(0).Length + w(1).Length + 2).Trim()
            If Not Files.ContainsKey(k) Then Return "DL200 DWL DONT"
            Reading = k
            Return "DL200 DWL " & k & " OK"
        ElseIf w(1) = "FRM" AndAlso w.Length >= 3 Then
            ' Packet k (1-based) of the file being read; the last one is numbered 0, and "FRM 0" ends the transfer.
            Dim k = CInt(Val(w(2)))
            If Reading Is Nothing OrElse Not Files.ContainsKey(Reading) Then Return "DL200 FRM ABORTED"
            Dim text = Files(Reading).ToString()
            Dim count = Math.Max(1, (text.Length + Packet - 1) \ Packet)
            If k = 0 Then Reading = Nothing : Return "DL200 FRM 00000 0000 "
            If k > count Then Return "DL200 FRM END"
            Dim part = text.Substring((k - 1) * Packet, Math.Min(Packet, text.Length - (k - 1) * Packet))
            Return String.Format("DL200 FRM {0:00000} {1:0000} ", If(k = count, 0, k), part.Length) & part
        ElseIf cmd = "DL200 ABORT" Then
            Reading = Nothing
            Return cmd
        End If
        Return "Unknown command."
    End Function

    ' Each logging rule appends, every <interval> seconds, the date, time and its registers start..end from the bank.
    Sub LogRules()
        Dim tick As Long
        Do
            Thread.Sleep(1000)
            tick += 1
            SyncLock Lock
                For i = 1 To 4
                    If Not Logging(i) Then Continue For
                    Dim r = Rules(i), a = CInt(Val(r(1))), z = Math.Min(CInt(Val(r(2))), 65535)
                    If tick Mod Math.Max(1, CInt(Val(r(3)))) <> 0 OrElse Not Files.ContainsKey(FileName(i)) Then Continue For
                    Files(FileName(i)).Append(Clock().ToString("dd/MM/yyyy,HH:mm:ss", CultureInfo.InvariantCulture))
                    For k = a To z
                        Files(FileName(i)).Append("," & Bank(k))
                    Next
                    Files(FileName(i)).Append(vbLf)
                Next
            End SyncLock
        Loop
    End Sub

    ' LME200 discovery: the device kind is the DL200 (21), the XM210ETH (26) or, for the other models, the LME-200 gateway (16).
    Function Kind() As Integer
        Return If(Model = 21 OrElse Model = 26, Model, 16)
    End Function

    Function Settings(ByVal prefix As String) As Byte()
        Dim b As New List(Of Byte)(Latin1.GetBytes(prefix))
        Dim snb = {CByte(Sn >> 8), CByte(Sn And 255)}, ver = {CByte(4), CByte(9), CByte(9)}
        Select Case prefix
            Case " RequestIP" : b.Add(CByte(Kind()))
            Case "2RequestIP" : b.AddRange({CByte(0), CByte(Kind())})
            Case Else : b.AddRange(Mac)
        End Select
        b.AddRange(Ip) : b.AddRange(Mac) : b.AddRange(Mask)
        If Kind() = 26 Then
            If prefix = "2RequestIP" Then b.AddRange(Gateway) : b.AddRange(snb) : b.AddRange(ver)
            If prefix = "2ChangeALL" Then b.Add(0) : b.AddRange(snb) : b.AddRange(ver) : b.AddRange(Gateway)
        Else
            b.AddRange({CByte(BaudIdx), CByte(LmeTimeout >> 8), CByte(LmeTimeout And 255), CByte(ParIdx)})
            b.AddRange(snb) : b.AddRange(ver)
            If Kind() <> 21 Then b.Add(CByte(Bypass))
        End If
        Return b.ToArray()
    End Function

    Sub ServeUdp(ByVal port As Integer)
        Dim u As New UdpClient(New IPEndPoint(IPAddress.Any, port))
        Console.WriteLine("udp *:" & port)
        Do
            Dim from As IPEndPoint = Nothing
            Dim d = u.Receive(from)
            Dim t = Latin1.GetString(d), r As Byte() = Nothing
            Console.WriteLine("lme < " & t.Substring(0, Math.Min(10, t.Length)) & " from " & from.ToString)
            SyncLock Lock
                If t.StartsWith(" RequestIP") Then
                    r = Settings(If(Kind() = 26, "2RequestIP", " RequestIP"))
                ElseIf (t.StartsWith(" ChangeALL") OrElse t.StartsWith("2ChangeALL")) AndAlso d.Length >= 39 AndAlso d.Skip(10).Take(6).SequenceEqual(Mac) Then
                    Array.Copy(d, 16, Ip, 0, 4) : Array.Copy(d, 20, Mac, 0, 6) : Array.Copy(d, 26, Mask, 0, 4)
                    If t(0) = "2"c Then
                        Array.Copy(d, 30, Gateway, 0, 4)
                        Sn = W(d, 34)
                    Else
                        BaudIdx = d(30) : LmeTimeout = W(d, 31) : ParIdx = d(33) : Sn = W(d, 34)
                        If d.Length > 39 Then Bypass = d(39)
                    End If
                    r = Settings(If(t(0) = "2"c, "2ChangeALL", " ChangeALL"))
                End If
            End SyncLock
            If r IsNot Nothing Then u.Send(r, r.Length, from) : Log("lme >", r)
        Loop
    End Sub
End Module
