' Decodes each UDP datagram that the Winsock control delivers from a networked device and shows it
' on the form. The first ten characters name the reply kind: discovery replies are read field by
' field at fixed byte positions. Their IP, MAC and mask, per-channel serial settings, firmware
' version, bypass flags and an optional command offset are appended as a new column of
' typDataCurrent, copied into the form controls and listed as a node in the trwGate tree.
' Parameter-change replies instead stop the change timer and start a new search through
' cmdLocalizar_Click. State shared with the rest of the form includes typDataCurrent,
' gintIndexNode (the column of the device last found, read back when a change reply arrives), the
' tree node field nodX and the flag fblnDataArrivalState.
Partial Friend Class frmLME200
    Inherits System.Windows.Forms.Form

#Region "Socket Events"


#Region "UDP Socket"


    ''' <summary>
    ''' Runs once per received datagram. It parses into local arrays sized per reply: one entry for
    ''' single-channel IDs and four for four-channel IDs. A shared tail from the trata_canal label
    ''' then formats the addresses, stores the record and updates the UI. Reply kinds that end in
    ''' Exit Sub never reach that tail.
    ''' </summary>
    Private Sub SckUDP_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles SckUDP.DataArrival
        Dim bytesTotal As Integer = eventArgs.bytesTotal

        Dim dadosRx As String = ""

        Dim i As Integer = 0
        Dim l As Integer

        Dim achouID As Integer = 0
        Dim parando As Boolean = False

        Dim currentIP As String
        Dim currentMAC As String
        Dim currentMask As String
        Dim currentGateway As String
        Dim currentBR() As Integer
        Dim currentTimeOut() As Integer
        Dim currentParidade() As Integer
        Dim currentSerial() As Integer
        Dim currentMajor() As Integer
        Dim currentMinor() As Integer
        Dim currentRevision() As Integer
        Dim currentEndInit() As Integer
        Dim currentEndFinal() As Integer
        Dim currentByPass() As Integer
        Dim currentOffsetCmd() As Long

        Try

            ' The interface-card label and the upload button are cleared first, so a reply that
            ' fails to parse leaves neither showing data from the previous device.
            TSL_InterfaceCard.Text = ""
            cmdUploadConfig.Visible = False

            ' The flag stays True while this handler writes the decoded values into the form
            ' controls and is set back to False once they are filled.
            fblnDataArrivalState = True

            ' Reads the pending datagram as a String of up to 1024 characters, so each character
            ' holds one received byte. Asc() therefore returns the byte value and Mid$ positions
            ' are 1-based byte offsets.
            Call SckUDP.GetData(dadosRx, VariantType.String, 1024)

            ' A leading space marks the framing with a one-byte device ID. A leading "2" marks the
            ' framing with a two-byte ID, where every later field sits one position further on.
            ' Any other first character is treated as an error below.
            If Mid$(dadosRx, 1, 1) = " " Or Mid$(dadosRx, 1, 1) = "2" Then

                If Mid(dadosRx, 1, 10) = " RequestIP" Then

                    ' In this framing the device ID is the single byte at position 11. It decides
                    ' both the field layout and the number of channels.
                    l = Asc(Mid$(dadosRx, 11, 1))
                    achouID = 1

                    ' These four IDs use the single-channel layout. Every other ID falls to the
                    ' four-channel layout in the Else branch.
                    If l = 16 Or l = 32 Or l = 21 Or l = 35 Then

                        ' IP, MAC and mask are kept as raw 4-, 6- and 4-byte strings and are only
                        ' turned into dotted text after trata_canal.
                        currentIP = Mid$(dadosRx, 12, 4)
                        currentMAC = Mid$(dadosRx, 16, 6)
                        currentMask = Mid$(dadosRx, 22, 4)

                        ReDim currentBR(0), currentTimeOut(0), currentParidade(0), currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                        currentBR(0) = Asc(Mid$(dadosRx, 26, 1))
                        ' Two-byte values are big-endian: the high byte times 256 plus the low
                        ' byte. For example, bytes 1 and 244 give a timeout of 500.
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 27, 1)) * 256 + Asc(Mid$(dadosRx, 28, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 29, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 30, 1)) * 256 + Asc(Mid$(dadosRx, 31, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 32, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 33, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 34, 1))
                        ' VB's And binds tighter than Or, so this reads (ID not 21 and minor
                        ' version at least 2) or ID 35. Only then does byte 35 hold the bypass
                        ' byte, and only then is currentByPass allocated.
                        If l <> 21 And currentMinor(0) >= 2 Or l = 35 Then
                            ReDim currentByPass(0)
                            currentByPass(0) = Asc(Mid$(dadosRx, 35, 1))
                        End If
                        ' Only ID 35 carries a two-byte command offset, in bytes 36–37 here. Other
                        ' IDs leave currentOffsetCmd unallocated.
                        If l = 35 Then
                            ReDim currentOffsetCmd(0)
                            currentOffsetCmd(0) = Asc(Mid$(dadosRx, 36, 1)) * 256 + Asc(Mid$(dadosRx, 37, 1))
                        End If

                        ' Single-channel devices send no address range, so the start and end
                        ' addresses are stored as zero.
                        ReDim currentEndInit(0), currentEndFinal(0)
                        currentEndInit(0) = 0
                        currentEndFinal(0) = 0

                    Else


                        currentIP = Mid$(dadosRx, 12, 4)
                        currentMAC = Mid$(dadosRx, 16, 6)
                        currentMask = Mid$(dadosRx, 22, 4)

                        ' The four-channel layout fills index 0 with the full settings block plus
                        ' the firmware version. Indexes 1–3 follow in 6-byte groups: baud,
                        ' two-byte timeout, parity, start, end. Serial and version exist only for
                        ' channel 0.
                        ReDim currentBR(3), currentTimeOut(3), currentParidade(3), currentSerial(3), currentMajor(3), currentMinor(3), currentRevision(3), currentEndInit(3), currentEndFinal(3), currentByPass(3)
                        currentBR(0) = Asc(Mid$(dadosRx, 26, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 27, 1)) * 256 + Asc(Mid$(dadosRx, 28, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 29, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 30, 1)) * 256 + Asc(Mid$(dadosRx, 31, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 32, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 33, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentEndInit(0) = Asc(Mid$(dadosRx, 35, 1))
                        currentEndFinal(0) = Asc(Mid$(dadosRx, 36, 1))

                        currentBR(1) = Asc(Mid$(dadosRx, 37, 1))
                        currentTimeOut(1) = Asc(Mid$(dadosRx, 38, 1)) * 256 + Asc(Mid$(dadosRx, 39, 1))
                        currentParidade(1) = Asc(Mid$(dadosRx, 40, 1))
                        currentEndInit(1) = Asc(Mid$(dadosRx, 41, 1))
                        currentEndFinal(1) = Asc(Mid$(dadosRx, 42, 1))

                        currentBR(2) = Asc(Mid$(dadosRx, 43, 1))
                        currentTimeOut(2) = Asc(Mid$(dadosRx, 44, 1)) * 256 + Asc(Mid$(dadosRx, 45, 1))
                        currentParidade(2) = Asc(Mid$(dadosRx, 46, 1))
                        currentEndInit(2) = Asc(Mid$(dadosRx, 47, 1))
                        currentEndFinal(2) = Asc(Mid$(dadosRx, 48, 1))

                        currentBR(3) = Asc(Mid$(dadosRx, 49, 1))
                        currentTimeOut(3) = Asc(Mid$(dadosRx, 50, 1)) * 256 + Asc(Mid$(dadosRx, 51, 1))
                        currentParidade(3) = Asc(Mid$(dadosRx, 52, 1))
                        currentEndInit(3) = Asc(Mid$(dadosRx, 53, 1))
                        ' The position of the last channel's end address depends on the ID: byte
                        ' 53 for ID 20 and byte 55 for ID 33. For any other ID in this branch it
                        ' stays 0.
                        If l = 20 Then
                            currentEndFinal(3) = Asc(Mid$(dadosRx, 53, 1))
                        ElseIf l = 33 Then
                            currentEndFinal(3) = Asc(Mid$(dadosRx, 55, 1))
                        End If

                        ' This is a firmware test for version 1.2.3 or later, combined with ID 20.
                        ' For example, 1.2.3 and 1.3.0 pass but 1.2.2 does not. Every channel
                        ' receives the same bypass byte; each channel's own bit is extracted when
                        ' the record is stored.
                        If (currentMajor(0) > 1 Or currentMajor(0) = 1 And currentMinor(0) > 2 Or currentMajor(0) = 1 And currentMinor(0) = 2 And currentRevision(0) >= 3) And l = 20 Then
                            currentByPass(0) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(1) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(2) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(3) = Asc(Mid$(dadosRx, 54, 1))

                        ElseIf l = 33 Then
                            currentByPass(0) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(1) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(2) = Asc(Mid$(dadosRx, 54, 1))
                            currentByPass(3) = Asc(Mid$(dadosRx, 54, 1))

                        End If


                    End If

                    ' A reply has arrived, so the progress bar and the search and send timers are
                    ' stopped. The buttons and status text are reset, and the device group box
                    ' replaces the logo.
                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrSendCmd.Enabled = False
                    cmdLocalizar.Text = "Find"
                    stbGeral.Items(0).Text = "Device connected."
                    picLogo.Visible = False
                    gbDevice.Visible = True
                    cmdEnviar.Text = "Send"

                ElseIf Mid$(dadosRx, 1, 10) = "2RequestIP" Then

                    ' In the "2" framing the ID is a big-endian 16-bit value in bytes 11–12. For
                    ' example, bytes 0 and 20 give ID 20. All following fields are shifted one
                    ' byte later than in the space framing.
                    l = Asc(Mid$(dadosRx, 11, 1)) * 256 + Asc(Mid$(dadosRx, 12, 1))
                    achouID = 1

                    If l = 16 Or l = 21 Or l = 32 Or l = 35 Then
                        currentIP = Mid$(dadosRx, 13, 4)
                        currentMAC = Mid$(dadosRx, 17, 6)
                        currentMask = Mid$(dadosRx, 23, 4)

                        ReDim currentBR(0), currentTimeOut(0), currentParidade(0), currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                        currentBR(0) = Asc(Mid$(dadosRx, 27, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 28, 1)) * 256 + Asc(Mid$(dadosRx, 29, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 30, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 31, 1)) * 256 + Asc(Mid$(dadosRx, 32, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 33, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 35, 1))

                        ' This uses the same precedence as the space framing: (ID not 21 and minor
                        ' at least 2) or ID 35 selects a bypass byte, here at position 36.
                        If l <> 21 And currentMinor(0) >= 2 Or l = 35 Then
                            ReDim currentByPass(0)
                            currentByPass(0) = Asc(Mid$(dadosRx, 36, 1))
                        End If
                        If l = 35 Then
                            ReDim currentOffsetCmd(0)
                            currentOffsetCmd(0) = Asc(Mid$(dadosRx, 37, 1)) * 256 + Asc(Mid$(dadosRx, 38, 1))
                        End If

                        ReDim currentEndInit(0), currentEndFinal(0)
                        currentEndInit(0) = 0
                        currentEndFinal(0) = 0

                    ElseIf l = 20 Then

                        currentIP = Mid$(dadosRx, 13, 4)
                        currentMAC = Mid$(dadosRx, 17, 6)
                        currentMask = Mid$(dadosRx, 23, 4)

                        ' Same four-channel layout as the space framing, shifted by one byte. Here
                        ' the last channel's end address always comes from byte 55.
                        ReDim currentBR(3), currentTimeOut(3), currentParidade(3), currentSerial(3), currentMajor(3), currentMinor(3), currentRevision(3), currentEndInit(3), currentEndFinal(3), currentByPass(3)
                        currentBR(0) = Asc(Mid$(dadosRx, 27, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 28, 1)) * 256 + Asc(Mid$(dadosRx, 29, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 30, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 31, 1)) * 256 + Asc(Mid$(dadosRx, 32, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 33, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 35, 1))
                        currentEndInit(0) = Asc(Mid$(dadosRx, 36, 1))
                        currentEndFinal(0) = Asc(Mid$(dadosRx, 37, 1))

                        currentBR(1) = Asc(Mid$(dadosRx, 38, 1))
                        currentTimeOut(1) = Asc(Mid$(dadosRx, 39, 1)) * 256 + Asc(Mid$(dadosRx, 40, 1))
                        currentParidade(1) = Asc(Mid$(dadosRx, 41, 1))
                        currentEndInit(1) = Asc(Mid$(dadosRx, 42, 1))
                        currentEndFinal(1) = Asc(Mid$(dadosRx, 43, 1))


                        currentBR(2) = Asc(Mid$(dadosRx, 44, 1))
                        currentTimeOut(2) = Asc(Mid$(dadosRx, 45, 1)) * 256 + Asc(Mid$(dadosRx, 46, 1))
                        currentParidade(2) = Asc(Mid$(dadosRx, 47, 1))
                        currentEndInit(2) = Asc(Mid$(dadosRx, 48, 1))
                        currentEndFinal(2) = Asc(Mid$(dadosRx, 49, 1))

                        currentBR(3) = Asc(Mid$(dadosRx, 50, 1))
                        currentTimeOut(3) = Asc(Mid$(dadosRx, 51, 1)) * 256 + Asc(Mid$(dadosRx, 52, 1))
                        currentParidade(3) = Asc(Mid$(dadosRx, 53, 1))
                        currentEndInit(3) = Asc(Mid$(dadosRx, 54, 1))
                        currentEndFinal(3) = Asc(Mid$(dadosRx, 55, 1))

                        ' Requires firmware 1.2.3 or later. In this framing the shared bypass byte
                        ' is read from position 55, the same byte as the last channel's end
                        ' address.
                        If (currentMajor(0) > 1 Or currentMajor(0) = 1 And currentMinor(0) > 2 Or currentMajor(0) = 1 And currentMinor(0) = 2 And currentRevision(0) >= 3) And l = 20 Then
                            currentByPass(0) = Asc(Mid$(dadosRx, 55, 1))
                            currentByPass(1) = Asc(Mid$(dadosRx, 55, 1))
                            currentByPass(2) = Asc(Mid$(dadosRx, 55, 1))
                            currentByPass(3) = Asc(Mid$(dadosRx, 55, 1))

                        End If


                    ElseIf l = 26 Then
                        ' ID 26 has no serial channel settings. Only addresses, serial number and
                        ' firmware version are read, and the gateway position depends on the
                        ' version.
                        currentIP = Mid$(dadosRx, 13, 4)
                        currentMAC = Mid$(dadosRx, 17, 6)
                        currentMask = Mid$(dadosRx, 23, 4)
                        ReDim currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                        currentSerial(0) = Asc(Mid$(dadosRx, 31, 1)) * 256 + Asc(Mid$(dadosRx, 32, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 33, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 35, 1))

                        ' The position of the gateway address depends on the firmware: 27 from
                        ' version 2.3 on, otherwise 37.
                        If currentMajor(0) > 2 Or currentMajor(0) = 2 And currentMinor(0) >= 3 Then
                            currentGateway = Mid$(dadosRx, 27, 4)
                        Else
                            currentGateway = Mid$(dadosRx, 37, 4)
                        End If

                        ' Serial settings do not apply to this ID, so every per-channel array is
                        ' filled with a single zero entry. The shared code can then index [0]
                        ' without special cases.
                        ReDim currentEndInit(0), currentEndFinal(0), currentBR(0), currentTimeOut(0), currentParidade(0), currentByPass(0)
                        currentEndInit(0) = 0
                        currentEndFinal(0) = 0
                        currentBR(0) = 0
                        currentTimeOut(0) = 0
                        currentParidade(0) = 0
                        currentByPass(0) = 0

                    End If


                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrSendCmd.Enabled = False
                    cmdLocalizar.Text = "Find"
                    stbGeral.Items(0).Text = "Device connected."
                    picLogo.Visible = False
                    gbDevice.Visible = True
                    cmdEnviar.Text = "Send"

                ElseIf Mid$(dadosRx, 1, 10) = " ChangeALL" Then

                    ' Change acknowledgements carry the addresses further in, at 17, 21 and 27.
                    ' They carry no device ID.
                    currentIP = Mid$(dadosRx, 17, 4)
                    currentMAC = Mid$(dadosRx, 21, 6)
                    currentMask = Mid$(dadosRx, 27, 4)
                    ' The ID is taken from the record of the device last found (column
                    ' gintIndexNode), which the code below sets when a discovery reply is stored.
                    l = typDataCurrent(0, gintIndexNode).ID
                    achouID = 2

                    If l = 16 Or l = 21 Or l = 32 Or l = 35 Then
                        ReDim currentBR(0), currentTimeOut(0), currentParidade(0), currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                        currentBR(0) = Asc(Mid$(dadosRx, 31, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 32, 1)) * 256 + Asc(Mid$(dadosRx, 33, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 35, 1)) * 256 + Asc(Mid$(dadosRx, 36, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 37, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 38, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 39, 1))
                        ' The bypass rule here differs from the discovery branches: IDs 32 and 35
                        ' always qualify, and IDs 16 and 20 qualify with minor version at least 2.
                        If l = 32 Or l = 35 Or ((l = 16 Or l = 20) And currentMinor(0) >= 2) Then
                            ReDim currentByPass(0)
                            currentByPass(0) = Asc(Mid$(dadosRx, 40, 1))
                        End If
                        If l = 35 Then
                            ReDim currentOffsetCmd(0)
                            currentOffsetCmd(0) = Asc(Mid$(dadosRx, 41, 1)) * 256 + Asc(Mid$(dadosRx, 42, 1))
                        End If


                    ElseIf l = 20 Then

                        ' The four-channel layout of the change acknowledgement starts at byte 31.
                        ' Its channel groups follow the same order as in discovery replies.
                        ReDim currentBR(3), currentTimeOut(3), currentParidade(3), currentSerial(3), currentMajor(3), currentMinor(3), currentRevision(3), currentEndInit(3), currentEndFinal(3), currentByPass(3)
                        currentBR(0) = Asc(Mid$(dadosRx, 31, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 32, 1)) * 256 + Asc(Mid$(dadosRx, 33, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 35, 1)) * 256 + Asc(Mid$(dadosRx, 36, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 37, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 38, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 39, 1))
                        currentEndInit(0) = Asc(Mid$(dadosRx, 40, 1))
                        currentEndFinal(0) = Asc(Mid$(dadosRx, 41, 1))

                        currentBR(1) = Asc(Mid$(dadosRx, 42, 1))
                        currentTimeOut(1) = Asc(Mid$(dadosRx, 43, 1)) * 256 + Asc(Mid$(dadosRx, 44, 1))
                        currentParidade(1) = Asc(Mid$(dadosRx, 45, 1))
                        currentEndInit(1) = Asc(Mid$(dadosRx, 46, 1))
                        currentEndFinal(1) = Asc(Mid$(dadosRx, 47, 1))

                        currentBR(2) = Asc(Mid$(dadosRx, 48, 1))
                        currentTimeOut(2) = Asc(Mid$(dadosRx, 49, 1)) * 256 + Asc(Mid$(dadosRx, 50, 1))
                        currentParidade(2) = Asc(Mid$(dadosRx, 51, 1))
                        currentEndInit(2) = Asc(Mid$(dadosRx, 52, 1))
                        currentEndFinal(2) = Asc(Mid$(dadosRx, 53, 1))

                        currentBR(3) = Asc(Mid$(dadosRx, 54, 1))
                        currentTimeOut(3) = Asc(Mid$(dadosRx, 55, 1)) * 256 + Asc(Mid$(dadosRx, 56, 1))
                        currentParidade(3) = Asc(Mid$(dadosRx, 57, 1))
                        currentEndInit(3) = Asc(Mid$(dadosRx, 58, 1))
                        ' The last channel's start and end addresses are both read from byte 58.
                        ' Firmware 1.2.3 or later adds a shared bypass byte at 59.
                        currentEndFinal(3) = Asc(Mid$(dadosRx, 58, 1))

                        If (currentMajor(0) > 1 Or currentMajor(0) = 1 And currentMinor(0) > 2 Or currentMajor(0) = 1 And currentMinor(0) = 2 And currentRevision(0) >= 3) And l = 20 Then
                            currentByPass(0) = Asc(Mid$(dadosRx, 59, 1))
                            currentByPass(1) = Asc(Mid$(dadosRx, 59, 1))
                            currentByPass(2) = Asc(Mid$(dadosRx, 59, 1))
                            currentByPass(3) = Asc(Mid$(dadosRx, 59, 1))
                        End If

                    ElseIf l = 26 Then
                        ReDim currentBR(0), currentTimeOut(0), currentParidade(0), currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                        currentBR(0) = Asc(Mid$(dadosRx, 31, 1))
                        currentTimeOut(0) = Asc(Mid$(dadosRx, 32, 1)) * 256 + Asc(Mid$(dadosRx, 33, 1))
                        currentParidade(0) = Asc(Mid$(dadosRx, 34, 1))
                        currentSerial(0) = Asc(Mid$(dadosRx, 35, 1)) * 256 + Asc(Mid$(dadosRx, 36, 1))
                        currentMajor(0) = Asc(Mid$(dadosRx, 37, 1))
                        currentMinor(0) = Asc(Mid$(dadosRx, 38, 1))
                        currentRevision(0) = Asc(Mid$(dadosRx, 39, 1))

                        If (l = 16 Or l = 32) And currentMinor(0) >= 2 Then
                            ReDim currentByPass(0)
                            currentByPass(0) = Asc(Mid$(dadosRx, 40, 1))
                        End If

                        ' Marks that the device needs a pause before it is searched for again. The
                        ' pause is applied after the UI reset below.
                        parando = True

                    End If

                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrCmdChangePrm.Enabled = False
                    cmdEnviar.Text = "Send"
                    stbGeral.Items(0).Text = "Parameters has changed."
                    If parando Then
                        ' Blocks the UI thread for 200 ms before the new search is started.
                        Call System.Threading.Thread.Sleep(200)
                        parando = False
                    End If


                    ' Calls the Find button's handler directly to start a new discovery, then
                    ' leaves. The shared formatting and tree code below is not run for change
                    ' acknowledgements.
                    Call cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())
                    Exit Sub

                ElseIf Mid$(dadosRx, 1, 10) = "2ChangeALL" Then

                    currentIP = Mid$(dadosRx, 17, 4)
                    currentMAC = Mid$(dadosRx, 21, 6)
                    currentMask = Mid$(dadosRx, 27, 4)

                    l = typDataCurrent(0, gintIndexNode).ID
                    achouID = 2

                    ' In the "2" framing of the acknowledgement only the serial number and
                    ' firmware version are read, starting at byte 32. The pause flag is set every
                    ' time.
                    ReDim currentSerial(0), currentMajor(0), currentMinor(0), currentRevision(0)

                    currentSerial(0) = Asc(Mid$(dadosRx, 32, 1)) * 256 + Asc(Mid$(dadosRx, 33, 1))
                    currentMajor(0) = Asc(Mid$(dadosRx, 34, 1))
                    currentMinor(0) = Asc(Mid$(dadosRx, 35, 1))
                    currentRevision(0) = Asc(Mid$(dadosRx, 36, 1))

                    parando = True

                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrCmdChangePrm.Enabled = False
                    cmdEnviar.Text = "Send"
                    stbGeral.Items(0).Text = "Parameters has changed."
                    If parando Then
                        Call System.Threading.Thread.Sleep(200)
                        parando = False
                    End If


                    ' As in the other change branch, a new discovery is started and the handler
                    ' returns without the formatting code.
                    Call cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())
                    Exit Sub

                ElseIf Mid$(dadosRx, 2, 9) = "ChangeMAC" Then

                    ' Jumps straight to the shared formatting section without parsing any fields
                    ' in this handler.
                    GoTo trata_canal

                End If


            Else

                ' Reached for any reply whose first character is neither a space nor "2". The
                ' handler stops here without touching the stored records.
                MsgBox("Error while getting the data from the gateway.", MsgBoxStyle.Critical)
                Exit Sub

            End If

' Shared tail reached by falling through from either discovery branch or by the jump above. It
' turns the raw address strings into text, appends the record and fills the controls.
trata_canal:
            Dim substringC As String
            Dim cont As String

            ' Each of the six MAC bytes becomes two uppercase hex digits joined by dots. Hex()
            ' drops a leading zero, so one-digit results are padded. For example, bytes 0 and 26
            ' give "00.1A".
            For i = 1 To 6
                If i <> 1 Then
                    If Len(Hex(Asc(Mid$(currentMAC, i, 1)))) = 1 Then
                        substringC = substringC & ".0" & Hex(Asc(Mid$(currentMAC, i, 1)))
                    Else
                        substringC = substringC & "." & Hex(Asc(Mid$(currentMAC, i, 1)))
                    End If
                Else
                    If Len(Hex(Asc(Mid$(currentMAC, i, 1)))) = 1 Then
                        substringC = substringC & "0" & Hex(Asc(Mid$(currentMAC, i, 1)))
                    Else
                        substringC = substringC & Hex(Asc(Mid$(currentMAC, i, 1)))
                    End If
                End If
            Next i


            txtMacAddress.Text = substringC


            For i = 1 To Len(currentIP)

                If i <> 1 Then
                    cont = cont & "." & Asc(Mid$(currentIP, i, 1))
                Else
                    cont = cont & Asc(Mid$(currentIP, i, 1))
                End If
            Next i

            txtIPAddress.Text = cont
            fstrIPAddressC = cont


            Dim substringM As String
            ' The mask is formatted as dotted decimal in the same way as the IP. Both branches of
            ' each inner test produce the same text.
            For i = 1 To Len(currentMask)

                If i <> 1 Then
                    If Len(Hex(Asc(Mid$(currentMask, i, 1)))) = 1 Then
                        substringM = substringM & "." & Asc(Mid$(currentMask, i, 1))
                    Else
                        substringM = substringM & "." & Asc(Mid$(currentMask, i, 1))
                    End If
                Else
                    If Len(Hex(Asc(Mid$(currentMask, i, 1)))) = 1 Then
                        substringM = substringM & Asc(Mid$(currentMask, i, 1))
                    Else
                        substringM = substringM & Asc(Mid$(currentMask, i, 1))
                    End If
                End If
            Next i
            fstrMaskC = substringM
            txtMask.Text = substringM


            Dim substringG As String
            ' Only ID 26 carries a gateway address, so only then is it formatted and shown.
            If l = 26 Then

                For i = 1 To Len(currentGateway)

                    If i <> 1 Then
                        substringG = substringG & "." & Asc(Mid$(currentGateway, i, 1))

                    Else
                        substringG = substringG & Asc(Mid$(currentGateway, i, 1))
                    End If
                Next i
                fstrGatewayC = substringG
                txtGateway.Text = substringG
            End If


            Dim Index As Short = 0
            ' Each reply becomes a new column one past the current upper bound. gintIndexNode
            ' points at that column, so a later change reply can read the stored ID back from it.
            Index = UBound(typDataCurrent, 2) + 1
            gintIndexNode = Index

            Dim j As Integer = 0

            ' j is the highest channel index to store and display: 0 for single-channel IDs and 3
            ' for four-channel IDs. This branch also hides the address-range and gateway controls.
            If l = 16 Or l = 21 Or l = 32 Or l = 35 Then

                ' ReDim Preserve may only grow the last dimension, so every device column has rows
                ' 0–3. Single-channel devices fill only row 0.
                ReDim Preserve typDataCurrent(3, Index)

                j = 0
                lblfaixaEnd.Visible = False
                nUDEndInit_C1.Visible = False
                Label16.Visible = False
                nUDEndFinal_C1.Visible = False
                txtGateway.Visible = False
                lblGateway.Visible = False
                If l = 35 Then
                    lblOffsetCmd.Visible = True
                    nUDOffset_cmd.Visible = True
                Else
                    lblOffsetCmd.Visible = False
                    nUDOffset_cmd.Visible = False
                End If

            ElseIf l = 20 Or l = 33 Then


                ReDim Preserve typDataCurrent(3, Index)
                j = 3
                lblfaixaEnd.Visible = True
                nUDEndInit_C1.Visible = True
                Label16.Visible = True
                txtGateway.Visible = False
                lblGateway.Visible = False
                ' The fourth channel's end-address control is shown for ID 33 and hidden for ID
                ' 20, matching where the parser read that value.
                If l = 20 Then
                    nUDEndFinal_C4.Visible = False
                    Label21.Visible = False
                ElseIf l = 33 Then
                    nUDEndFinal_C4.Visible = True
                    Label21.Visible = True
                End If

            ElseIf l = 26 Then
                ReDim Preserve typDataCurrent(3, Index)
                j = 0
                lblfaixaEnd.Visible = False
                nUDEndInit_C1.Visible = False
                Label16.Visible = False
                txtGateway.Visible = True
                lblGateway.Visible = True
            End If

            ' ID 26 with major at least 2 and minor at least 3 gets a record with zeroed serial
            ' settings and the gateway text. Every other case goes through the per-channel loop
            ' below.
            If l = 26 And (currentMajor(0) >= 2 And currentMinor(0) >= 3) Then
                typDataCurrent(0, Index).ID = l
                typDataCurrent(0, Index).IP = cont
                typDataCurrent(0, Index).Mac = substringC
                typDataCurrent(0, Index).Mask = substringM
                typDataCurrent(0, Index).BR = 0
                typDataCurrent(0, Index).TimeOut = 0
                typDataCurrent(0, Index).Parity = 0
                typDataCurrent(0, Index).serial = currentSerial(0)
                typDataCurrent(0, Index).FirmV.Major = currentMajor(0)
                typDataCurrent(0, Index).FirmV.Minor = currentMinor(0)
                typDataCurrent(0, Index).FirmV.Revision = currentRevision(0)
                typDataCurrent(0, Index).EndInit = 0
                typDataCurrent(0, Index).EndFinal = 0
                typDataCurrent(0, Index).FlagByPass = 0
                typDataCurrent(0, Index).Gateway = substringG
            Else
                For i = 0 To j
                    typDataCurrent(i, Index).ID = l
                    typDataCurrent(i, Index).IP = cont
                    typDataCurrent(i, Index).Mac = substringC
                    typDataCurrent(i, Index).Mask = substringM
                    typDataCurrent(i, Index).BR = currentBR(i)
                    typDataCurrent(i, Index).TimeOut = currentTimeOut(i)
                    typDataCurrent(i, Index).Parity = currentParidade(i)
                    typDataCurrent(i, Index).serial = currentSerial(i)
                    typDataCurrent(i, Index).FirmV.Major = currentMajor(i)
                    typDataCurrent(i, Index).FirmV.Minor = currentMinor(i)
                    typDataCurrent(i, Index).FirmV.Revision = currentRevision(i)
                    typDataCurrent(i, Index).EndInit = currentEndInit(i)
                    typDataCurrent(i, Index).EndFinal = currentEndFinal(i)

                    ' Uses the same rule as the controls below: (ID not 21 and minor at least 2)
                    ' or ID 33 or ID 35. For other IDs FlagByPass is left unset.
                    If (l <> 21 And currentMinor(0) >= 2) Or l = 33 Or l = 35 Then
                        ' Extracts bit i of the bypass byte as 0 or 1. For example, byte 5 (binary
                        ' 0101) gives 1 for channel 0, 0 for channel 1, 1 for channel 2 and 0 for
                        ' channel 3.
                        typDataCurrent(i, Index).FlagByPass = (currentByPass(i) And 2 ^ i) / 2 ^ i
                    End If
                    If l = 26 Then
                        typDataCurrent(i, Index).Gateway = substringG
                    End If
                    If l = 35 Then
                        typDataCurrent(i, Index).OffsetCmd = currentOffsetCmd(i)
                    End If

                Next i
            End If

            Dim verStr As String = String.Empty

            If l = 20 Or l = 33 Then

                ' Four-channel devices need tabs 1–3. They are made visible when fewer than four
                ' tabs show, and errors from the tab control are ignored.
                If GetNumberOfTabVisible() < 4 Then
                    Try
                        tabModbus.TabPages(1).PageVisible = True
                        tabModbus.TabPages(2).PageVisible = True
                        tabModbus.TabPages(3).PageVisible = True

                    Catch ex As Exception

                    End Try

                End If

                If l = 20 Then
                    verStr = "LME-210"
                    tabModbus.TabPages(3).Text = "Port RS-232"
                    GroupBox1.Text = "Modbus Settings - RS 232"
                ElseIf l = 33 Then
                    verStr = "LME-220"
                    tabModbus.TabPages(3).Text = "Port RS485-4"
                    GroupBox1.Text = "Modbus Settings - RS 485"
                End If

            ElseIf l = 16 Or l = 21 Or l = 26 Or l = 32 Or l = 35 Then
                ' Single-channel devices hide tabs 1–3 again if all four are visible.
                If GetNumberOfTabVisible() = 4 Then
                    Try
                        tabModbus.TabPages(1).PageVisible = False
                        tabModbus.TabPages(2).PageVisible = False
                        tabModbus.TabPages(3).PageVisible = False

                    Catch ex As Exception

                    End Try
                End If

                ' Picks the model label used in the tree node text from the ID. For an ID not
                ' listed here the label stays empty.
                If l = 21 Then
                    verStr = "DL200"
                ElseIf l = 16 Or l = 21 Then
                    verStr = "LME-200"
                ElseIf l = 26 Then
                    verStr = "XM210ETH"
                ElseIf l = 32 Then
                    verStr = "LME-100"
                ElseIf l = 35 Then
                    verStr = "LME-110"
                End If

            End If

            ' The controls are filled from the stored record instead of the local strings, so they
            ' show what typDataCurrent holds.
            txtIPAddress.Text = typDataCurrent(0, Index).IP
            txtMacAddress.Text = typDataCurrent(0, Index).Mac
            txtMask.Text = typDataCurrent(0, Index).Mask


            txtSerialShow.Text = typDataCurrent(0, Index).serial

            ' The firmware version is shown as V followed by major, minor and revision joined by
            ' dots. For example, 1, 2 and 3 give "V1.2.3".
            lblFirmVersionShow.Text = "V" & typDataCurrent(0, Index).FirmV.Major & "." & typDataCurrent(0, Index).FirmV.Minor & "." & typDataCurrent(0, Index).FirmV.Revision

            If l = 26 Then
                txtGateway.Text = typDataCurrent(0, Index).Gateway
                ' Tab 1 of the general tab control is hidden for ID 26 and shown for all other
                ' IDs.
                tabGeneral.TabPages(1).PageVisible = False
            Else
                tabGeneral.TabPages(1).PageVisible = True
            End If

            If l <> 26 Then
                For i = 0 To j

                    ' The stored byte values are used directly as list positions and numeric
                    ' values. For example, a baud byte of 3 selects the fourth entry of that
                    ' channel's combo box.
                    fcmbBR(i).SelectedIndex = typDataCurrent(i, Index).BR
                    ftxtTimeOut(i).Text = typDataCurrent(i, Index).TimeOut
                    fcmbParidade(i).SelectedIndex = typDataCurrent(i, Index).Parity
                    fnUDEndInit(i).Value = typDataCurrent(i, Index).EndInit
                    fnUDEndFinal(i).Value = typDataCurrent(i, Index).EndFinal

                    ' Each channel's bypass combo is filled only under the same condition that set
                    ' FlagByPass when the record was stored.
                    If (l <> 21 And currentMinor(0) >= 2) Or l = 33 Or l = 35 Then
                        fcmbFlagByPass(i).SelectedIndex = typDataCurrent(i, Index).FlagByPass
                    End If
                    If l = 35 Then
                        fnUDOffsetCmd(i).Value = typDataCurrent(i, Index).OffsetCmd
                    End If
                Next i

            End If

            fblnDataArrivalState = False

            ' The upload button appears only for ID 21. The mode selector follows the bypass rule
            ' used above.
            If l = 21 Then
                cmdUploadConfig.Visible = True
                cmbMode_C1.Visible = False
                lblMode_C1.Visible = False
            Else
                cmdUploadConfig.Visible = False
                If (l <> 21 And currentMinor(0) >= 2) Or l = 33 Or l = 35 Then
                    cmbMode_C1.Visible = True
                    lblMode_C1.Visible = True
                Else
                    cmbMode_C1.Visible = False
                    lblMode_C1.Visible = False
                End If

            End If


            Try

                ' achouID is 1 only for discovery replies. The jump from the ChangeMAC reply
                ' leaves it at 0 and takes the Else branch, which renames the current node.
                If achouID = 1 Then
                    ' Index 1 means this is the first device stored after column 0. The tree is
                    ' then rebuilt with a root node keyed "Root" and a child keyed "Eq".
                    If Index = 1 Then
                        trwGate.Nodes.Clear()

                        nodX = trwGate.Nodes.Add("Root", "LANNETOR Gateway")
                        nodX = trwGate.Nodes.Find("Root", True)(0).Nodes.Add("Eq", "Web Server Series")
                    End If

                    ' nodX is a form field kept across calls. When it is set, the device is added
                    ' under "Eq" with key "C" plus its column. When it is not set, only the two
                    ' base nodes are rebuilt and the device gets no node on this call.
                    If Not IsNothing(nodX) Then

                        nodX = trwGate.Nodes.Find("Eq", True)(0).Nodes.Add("C" & Index, verStr & ": IP: " & cont)
                        nodX.EnsureVisible()

                    Else
                        trwGate.Nodes.Clear()

                        nodX = trwGate.Nodes.Add("Root", "LANNETOR Gateway")
                        nodX = trwGate.Nodes.Find("Root", True)(0).Nodes.Add("Eq", "Web Server Series")
                    End If


                    tabGeneral.SelectedTabPageIndex = 0

                    ' Selects the first child of the root (the "Eq" node) and checks it. The logo
                    ' is then shown again and the device group box hidden.
                    trwGate.SelectedNode = trwGate.Nodes.Item(0).Nodes(0)
                    noSelected = trwGate.SelectedNode
                    noSelected.Checked = True

                    picLogo.Visible = True
                    gbDevice.Visible = False
                Else

                    ' Relabels the node last added with the model label and the formatted MAC.
                    nodX.Text = verStr & ": MAC: " & substringC

                End If

            Catch ex As Exception
                ' A failure while updating the tree shows the logo again, stops the change timer
                ' and starts a new search before returning.
                picLogo.Visible = True
                gbDevice.Visible = False
                tmrCmdChangePrm.Enabled = False
                cmdEnviar.Text = "Send"
                Call cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())

                Exit Sub
            End Try

            TSL_InterfaceCard.Text = ""

        Catch ex As Exception
            ' Any other failure during parsing or display hides the device box and reports one
            ' generic error message.
            picLogo.Visible = True
            gbDevice.Visible = False
            MsgBox("Error while getting the data from the gateway.", MsgBoxStyle.Critical)
        End Try

    End Sub

#End Region

#End Region


End Class
