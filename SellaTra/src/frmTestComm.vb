' Lets the user type bytes as space-separated hex, turns them into raw characters, sends them over
' a serial port or Ethernet, and shows the reply in the receive box. A send click either queues a
' request in the shared async command array when the online status bit is set, or calls
' Sub_SendCmd directly. The cyclic path sends through this form's own chain: send/receive, then
' add the Ethernet header, write the bytes, and read from the serial port or TCP stream. The chain
' shares the global SerialPort, networkStream, tcpClient and stop flags, and the TCP reader closes
' the connection after every read, so each write reopens it first.
Option Strict Off
Option Explicit On

Friend Class frmTestComm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Makes the form an MDI child of the main window and shows that window so the child has a
        ' visible host.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdClean_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClean.Click
        Me.txtRec.Text = vbNullString
        Me.txtSend.Text = vbNullString
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refuses to send while polling is active. Otherwise the online check is a bitwise And, so any
    ''' shared bit makes it true and the request is queued instead of sent directly.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click
        Dim pstrBufferOut As String
        Dim lngSizeCmmdSend As Long : lngSizeCmmdSend = 0

        pstrBufferOut = ""

        'Make sure Communication is possible

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'Check if PUTOOLS is online... if so, add the request to the queue
        If gintOnLineStatus And gcstOnlineState Then
            'PUTOOLS is online
            'If the Com port is used by PUTools add the current request to the queue

            lngSizeCmmdSend = UBound(gAsyncCmmdSend, 1) + 1
            ' Grows the queue by one slot. With an upper bound of 2 the new index is 3, and
            ' Preserve keeps entries 0 to 2.
            ReDim Preserve gAsyncCmmdSend(lngSizeCmmdSend)

            'Update structure
            'Buffer
            pstrBufferOut = ""
            ' The queued entry gets an empty buffer, a 1000 timeout and the test-command index.
            ' The typed text in txtSend is not copied into it.
            gAsyncCmmdSend(lngSizeCmmdSend).Buffer = pstrBufferOut
            'Time out
            gAsyncCmmdSend(lngSizeCmmdSend).TimeOut = 1000
            'Command Index
            gAsyncCmmdSend(lngSizeCmmdSend).CommandIndex = gcstAsyncOLSendCmdTestComm

            'Then redirect cyclic response
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        Else
            Sub_SendCmd()
        End If

    End Sub

    ''' <summary>
    ''' Builds the port settings, checks the ports, then opens the serial port or the Ethernet link.
    ''' It parses txtSend into one character per hex token and runs the send/receive with retries.
    ''' The reply is shown only if its CRC check passes.
    ''' </summary>
    Sub Sub_SendCmd()
        Dim X As Object
        Dim i As Short
        Dim blnAbort As Boolean
        Dim intPos1, intPos2 As Short
        Dim pstrBufferIn, pstrBufferOut, strTemp As String

        'Build Configuration
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            ' Settings are parity, data bits and stop bits. The parity test ignores case, and any
            ' value other than EVEN or ODD gives no parity.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Verify com ports
        blnAbort = False : strTemp = Nothing
        ' The check returns its abort flag and message through the two by-reference arguments.
        Call MCO_SubChecaPortaCom(blnAbort, strTemp)
        If blnAbort Then
            MsgBox(strTemp, vbCritical, X)
            System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
            Exit Sub
        End If

        'Test communication types
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            ' Connection types below the Ethernet constant are serial. Types above it neither set
            ' up a port nor connect.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                Exit Sub
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If

        System.Windows.Forms.Application.UseWaitCursor = True 'hourglass
        txtRec.Text = vbNullString 'Limpar a janela de recepção antes de receber a resposta

        intPos2 = 1

        'Check if some data was introduced in send field
        If Len(txtSend.Text) = 0 Then
            System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
            Exit Sub
        End If

        ' A trailing space makes the last token end in a space that InStr can find. Without it,
        ' InStr returns 0 for the last token and Mid gets a negative length.
        If Mid(txtSend.Text, Len(txtSend.Text), 1) <> " " Then txtSend.Text = txtSend.Text & " "

        strTemp = vbNullString
        While intPos2 < Len(txtSend.Text)
            intPos1 = InStr(intPos2, txtSend.Text, " ")
            ' Traced for "68 05": the text becomes "68 05 ". The first pass reads "68" (space at
            ' 3), and the next reads "05" (space at 6). The position then moves to 7, which ends
            ' the loop.
            pstrBufferOut = "&H" & Mid(txtSend.Text, intPos2, intPos1 - intPos2)


            ' Val reads the token as hex. Any value over 255 cannot fit one byte. For example,
            ' "1FF" gives 511, which shows a message, puts the caret at the end and stops.
            If Val(pstrBufferOut) > 255 Then
                'Código hexa inválido na linha de SEND
                MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                With txtSend
                    .Focus()
                    .SelectionStart = Len(txtSend.Text) + 1
                    .SelectionLength = 0
                End With
                System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
                Exit Sub
            End If

            ' Each token becomes one character whose code is the byte value. For example, "41"
            ' gives character 65.
            strTemp = strTemp & Chr(Val(pstrBufferOut))
            intPos2 = intPos1 + 1
            ' Skips runs of extra spaces so that doubled spaces do not produce empty tokens.
            While Mid(txtSend.Text, intPos2, 1) = " " And intPos2 < Len(txtSend.Text)
                intPos2 = intPos2 + 1
            End While

            ' Once the position reaches the final trailing space there is nothing left to parse.
            If intPos2 >= Len(txtSend.Text) Then
                Exit While
            End If
        End While

        ' Makes at most gbytNumRetrans+1 attempts. The attempt number is passed on and lengthens
        ' the receive wait on later tries.
        For i = 1 To gbytNumRetrans + 1
            ' If the exchange fails, the cursor is restored and the method returns without
            ' touching txtRec.
            If MCO_FunboolEnvRecDado(CByte(i), strTemp, pstrBufferIn, 600, False, 500) <> True Then System.Windows.Forms.Application.UseWaitCursor = False : Exit Sub
            MCO_Sub_GeraCRC_TCP_Com(pstrBufferIn)
            ' A reply of two characters or fewer counts as no answer. A longer reply ends the
            ' retries and shows either the formatted response or a checksum error text.
            If Len(pstrBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(pstrBufferIn) = True Then
                    txtRec.Text = MCO_Fun0MostraResp(pstrBufferIn)
                Else
                    'Erro de checksum
                    txtRec.Text = GetStrings(186 + gintLanguage)
                End If
                Exit For
            ElseIf i > gbytNumRetrans Then
                txtRec.Text = GetStrings(99 + gintLanguage)
            End If
        Next i

        ' Returns focus to the send box with the caret at the end so the user can keep typing.
        With txtSend
            .Focus()
            .SelectionStart = Len(txtSend.Text) + 1
            .SelectionLength = 0
        End With

        System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default

    End Sub

    ''' <summary>
    ''' Follows the same steps as Sub_SendCmd, with these differences. It parses the string it is
    ''' given, uses this form's generic send/receive with a minimum length of 2 and no added
    ''' timeout, and shows the reply without a CRC check. On errors it also stops the cyclic timer
    ''' so the next ticks do not repeat them.
    ''' </summary>
    Sub Sub_SendCmd_Profibus(ByVal pstrBufferOut As String)
        Dim strTemp As String
        Dim pstrBufferIn As String
        Dim X As Object
        Dim i As Short
        Dim blnAbort As Boolean
        Dim intPos1, intPos2 As Short
        Dim strByte As String

        'Build Configuration
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        'Verify com ports
        blnAbort = False : strTemp = Nothing
        Call MCO_SubChecaPortaCom(blnAbort, strTemp)
        If blnAbort Then
            ' Stopping the timer and restoring the caption puts the cyclic button back in its idle
            ' state.
            tmrProfibus.Enabled = False
            cmdCyclic.Text = "Ciclico"
            MsgBox(strTemp, vbCritical, X)
            System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
            Exit Sub
        End If

        'Test communication types
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                Exit Sub
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If

        pstrBufferIn = ""
        System.Windows.Forms.Application.UseWaitCursor = True 'hourglass

        System.Windows.Forms.Application.UseWaitCursor = True 'hourglass
        txtRec.Text = vbNullString 'Limpar a janela de recepção antes de receber a resposta

        intPos2 = 1

        'Check if some data was introduced in send field
        If Len(pstrBufferOut) = 0 Then
            System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
            Exit Sub
        End If

        ' The parameter is passed by value, so padding it here leaves the caller's text unchanged.
        If Mid(pstrBufferOut, Len(pstrBufferOut), 1) <> " " Then pstrBufferOut = pstrBufferOut & " "

        strTemp = vbNullString
        While intPos2 < Len(pstrBufferOut)
            intPos1 = InStr(intPos2, pstrBufferOut, " ")
            strByte = "&H" & Mid(pstrBufferOut, intPos2, intPos1 - intPos2)

            If Val(strByte) > 255 Then
                'Código hexa inválido na linha de SEND
                tmrProfibus.Enabled = False
                cmdCyclic.Text = "Ciclico"
                MsgBox(GetStrings(185 + gintLanguage), MsgBoxStyle.Information)
                With txtSend
                    .Focus()
                    .SelectionStart = Len(pstrBufferOut) + 1
                    .SelectionLength = 0
                End With
                System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
                Exit Sub
            End If

            strTemp = strTemp & Chr(Val(strByte))
            intPos2 = intPos1 + 1
            While Mid(pstrBufferOut, intPos2, 1) = " " And intPos2 < Len(pstrBufferOut)
                intPos2 = intPos2 + 1
            End While

            If intPos2 >= Len(pstrBufferOut) Then
                Exit While
            End If
        End While

        For i = 1 To gbytNumRetrans + 1
            ' A minimum length of 2 makes the serial reader wait until at least two bytes are
            ' buffered or the timeout passes.
            If Me.MCO_FunboolEnvRecDado_Generico(CByte(i), strTemp, pstrBufferIn, 2, False, 0) <> True Then System.Windows.Forms.Application.UseWaitCursor = False : Exit Sub
            MCO_Sub_GeraCRC_TCP_Com(pstrBufferIn)
            If Len(pstrBufferIn) > 2 Then
                txtRec.Text = MCO_Fun0MostraResp(pstrBufferIn)
                Exit For
            ElseIf i > gbytNumRetrans Then
                txtRec.Text = GetStrings(99 + gintLanguage)
            End If
        Next i

        With txtSend
            .Focus()
            .SelectionStart = Len(txtSend.Text) + 1
            .SelectionLength = 0
        End With

        System.Windows.Forms.Application.UseWaitCursor = False 'mouse pointer from hourglass to default
    End Sub

    ''' <summary>
    ''' Each time the form is activated, focus goes to the send button.
    ''' </summary>
    Private Sub frmTestComm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated


        cmdSend.Focus()

    End Sub

    Private Sub txtSend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSend.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter in the send box sends immediately, the same as clicking the button.
        If KeyAscii = 13 Then
            Call cmdSend_Click(cmdSend, New System.EventArgs())
        End If

        ' KeyAscii is not changed here, so the character is written back as it was, and only a key
        ' with code 0 is swallowed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Key codes 96 to 105 are the numeric keypad digits. Only those keys trigger automatic
    ''' spacing, so letters A to F and top-row digits do not.
    ''' </summary>
    Private Sub txtSend_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSend.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If (KeyCode > 95) And (KeyCode < 106) Then
            If Not Microsoft.VisualBasic.Right(txtSend.Text, 1) = " " Then
                ' Adds a space after every second digit. For example, "68 0" plus "5" gives "68
                ' 05", length 5, and 5 Mod 3 = 2, so a space is added.
                If Len(txtSend.Text) Mod 3 = 2 Then
                    txtSend.Text = txtSend.Text & Space(1)
                End If
                With txtSend
                    .SelectionStart = Len(txtSend.Text) + 1
                    .SelectionLength = 0
                End With
            End If
        End If

    End Sub

    Private Sub frmTestComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sub_UpdateLanguage_frmTestComm()
    End Sub

    ''' <summary>
    ''' Each caption comes from the string table. The index is offset by gintLanguage, so one base
    ''' number serves every language.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmTestComm()
        Me.Text = GetStrings(5 + gintLanguage)

        Me.fraSend.Text = GetStrings(182 + gintLanguage)
        Me.fraReceber.Text = GetStrings(183 + gintLanguage)

        Me.cmdClean.Text = GetStrings(184 + gintLanguage)
        Me.cmdClose.Text = GetStrings(9 + gintLanguage)
        Me.cmdSend.Text = GetStrings(78 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Hands this form's menu item back to the main window's menu/toolbar routine, then closes the
    ''' shared serial port if it is open.
    ''' </summary>
    Private Sub frmTestComm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Change Menu Items and toolbar
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuTestComm, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        If (SerialPort.IsOpen() = True) Then
            SerialPort.Close()
        End If

    End Sub

    Private Sub txtSend_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSend.TextChanged

    End Sub

    ''' <summary>
    ''' The preset command group is visible only while the checkbox is ticked.
    ''' </summary>
    Private Sub chkProfibus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProfibus.CheckedChanged

        If chkProfibus.Checked = True Then
            gbSelectCommand.Visible = True
        Else
            gbSelectCommand.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Puts one of three preset byte strings in txtSend, then appends a one-byte checksum and a
    ''' final "16". The checksum is the sum of the hex bytes modulo 256. Preset 2 skips only the
    ''' first byte, and the others skip the first four. If no preset is selected, the user's own
    ''' text gets the same treatment.
    ''' </summary>
    Private Sub cb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb.SelectedIndexChanged
        Dim strCheckSum As Byte
        Dim strSum As Short
        Dim i As Short
        Select Case cb.SelectedIndex
            Case 0
                txtSend.Text = "68 05 05 68 87 82 6d 3C 3E"
            Case 1
                txtSend.Text = "68 05 05 68 87 82 5d 3D 3E B8 FF FF 25 AF FE 00 E0 60 00 09 05 00 00 01 FF FF 00 00"
            Case 2
                txtSend.Text = "10 07 02 49"

        End Select

        strSum = 0
        Dim data As String = txtSend.Text
        Dim hexValue As String = ""
        Dim stringArray() As String = data.Split(" ")

        Dim sum As Integer = 0

        For i = 0 To stringArray.Length - 1
            If cb.SelectedIndex = 2 Then
                If i > 0 Then
                    Dim hexSTR As String = " &H" + stringArray(i)
                    Dim dec As Integer = CType(hexSTR, Integer)
                    sum = sum + dec
                End If
            Else
                ' Example with made-up bytes under the preset 2 rule: "10 07 02" skips 10 and sums
                ' 07 + 02 = 9, which appends " 9 16". Hex gives no leading zero, but the parser
                ' accepts one-digit tokens.
                If i > 3 Then
                    Dim hexSTR As String = " &H" + stringArray(i)
                    Dim dec As Integer = CType(hexSTR, Integer)
                    sum = sum + dec
                End If

            End If
        Next i
        ' The modulo keeps the value inside one byte. For example, a sum of 300 gives 44, shown as
        ' "2C".
        strCheckSum = CType(sum Mod 256, Byte)

        txtSend.Text = txtSend.Text + " " + Hex(strCheckSum) + " " + "16"
    End Sub

    ''' <summary>
    ''' The button caption serves as the on/off state, so changing the caption text would break the
    ''' toggle.
    ''' </summary>
    Private Sub cmdCyclic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click
        If cmdCyclic.Text = "Ciclico" Then
            tmrProfibus.Enabled = True
            cmdCyclic.Text = "Parar"
        Else
            tmrProfibus.Enabled = False
            cmdCyclic.Text = "Ciclico"
        End If

    End Sub

    Private Sub tmrProfibus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProfibus.Tick
        ' The interval is read from the text on every tick, so a change applies from the next
        ' tick. The first tick uses the timer's 100 ms default. Text that is not a number, or a
        ' value below 1, keeps the interval in use.
        If Val(txtTimer.Text) >= 1 Then tmrProfibus.Interval = Val(txtTimer.Text)
        ' Each tick resends whatever txtSend holds at that moment, so edits take effect on the
        ' next tick.
        Sub_SendCmd_Profibus(txtSend.Text)

    End Sub

    ''' <summary>
    ''' Returns False without sending if a stop was requested. The flag is cleared before the write
    ''' and checked again after it, so a stop raised during the write still makes the send fail.
    ''' </summary>
    Public Function MCO_FunboolEnviaDado_Generico(ByVal pstrBufferOut As String) As Boolean
        'Envia dados ou comandos para a Porta COM
        'T M Chart Informa os dados ou comandos a enviar atraves a porta COM

        If gblnStopLooking Then
            MCO_FunboolEnviaDado_Generico = False
            Exit Function
        End If

        'When using ethernet we must add six extra bytes in front of the command:
        'five bytes with 0 and one byte with the length of the command
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'RS232
            pstrBufferOut = pstrBufferOut
        Else
            ' The Ethernet header is five zero bytes and then a length byte. For example, a 4-byte
            ' command becomes 10 bytes, and the sixth byte is 4.
            pstrBufferOut = Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(Len(pstrBufferOut)) & pstrBufferOut
        End If


        gblnStopLooking = False

        MCO_FunboolEnviaDado_Generico = MCO_FunBool_BufferSaida_Generico(pstrBufferOut)
        If gblnStopLooking Then MCO_FunboolEnviaDado_Generico = False

    End Function
    ''' <summary>
    ''' Turns each character into one byte and writes the bytes to the serial port or TCP stream.
    ''' Any runtime error jumps to the handler and returns False.
    ''' </summary>
    Public Function MCO_FunBool_BufferSaida_Generico(ByRef pstrOutput As String) As Boolean

        On Error GoTo ErrHandler

        Dim Bytes1Send() As Byte
        Dim i As Integer
        Dim ByteBufferOutPut As Integer
        Dim lngVoutCount As Integer
        Dim bytVoutBuffer() As Byte

        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

            ' The upper bound is one less than the length, so an empty string gives a zero-length
            ' array and nothing is written.
            ByteBufferOutPut = Len(pstrOutput) - 1
            ReDim Bytes1Send(ByteBufferOutPut)


            For i = 0 To Len(pstrOutput) - 1
                Bytes1Send(i) = CByte(Asc(Mid(pstrOutput, (i + 1), 1)))
            Next i

            With SerialPort
                ' Clearing pending input first keeps stale bytes out of the reply that is read
                ' right after this write.
                .DiscardInBuffer()
                .RtsEnable = True
                SerialPort.Write(Bytes1Send, 0, Bytes1Send.Length)

                'Waiting for data to be sent

                While .BytesToWrite <> 0

                    ' Busy-waits until the output buffer drains. It leaves early if the exit flag
                    ' is set (returning False) or the port closes.
                    If gblnGetout Then MCO_FunBool_BufferSaida_Generico = False : Exit Function

                    If SerialPort.IsOpen = False Then
                        Exit While
                    End If
                End While
            End With

            MCO_FunBool_BufferSaida_Generico = True

        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            'Open the Ethernet connection
            If Not MCO_FunBool_AbrirConexao(True, False) Or gblnGetout Then
                MCO_FunBool_BufferSaida_Generico = False
                Exit Function
            End If

            'Write data to Ethernet
            ByteBufferOutPut = Len(pstrOutput) - 1
            ReDim bytVoutBuffer(ByteBufferOutPut)

            For lngVoutCount = 0 To Len(pstrOutput) - 1
                bytVoutBuffer(lngVoutCount) = CByte(Asc(Mid(pstrOutput, (lngVoutCount + 1), 1)))
            Next

            ' If the stream cannot both read and write, the connection is closed and the write
            ' fails.
            If (networkStream.CanWrite And networkStream.CanRead) Then
                networkStream.Write(bytVoutBuffer, 0, bytVoutBuffer.Length)
            Else
                MCO_FunBool_BufferSaida_Generico = False
                networkStream.Close()
                tcpClient.Close()
                Exit Function
            End If

        End If

        MCO_FunBool_BufferSaida_Generico = True

        Exit Function
ErrHandler:
        MCO_FunBool_BufferSaida_Generico = False
    End Function
    ''' <summary>
    ''' Sends, then receives. A minimum length of zero or less is replaced by 256. The wait per
    ''' attempt is iteration*50+50, so attempt 3 gives 200. The extra timeout is added to the user
    ''' timeout.
    ''' </summary>
    Public Function MCO_FunboolEnvRecDado_Generico(ByVal pbytIteration As Byte, _
                                       ByVal pstrBufferOut As String, _
    ByRef pstrBufferIn As String, _
    ByVal pintMinlen As Short, _
    Optional ByVal pblnCheckOnline As Boolean = False, _
    Optional ByRef plngAditionalTimeOut As Integer = 0) As Boolean
        'Envia dados ou comandos para a porta COM e depois ativa a rotina de recepção
        'T M Chart informa os dados ou comandos a enviar através a porta COM
        'T M Chart informa os dados ou comandos a receber através da porta COM

        pstrBufferIn = vbNullString

        If MCO_FunboolEnviaDado_Generico(pstrBufferOut) = False Then
            MCO_FunboolEnvRecDado_Generico = False
            Exit Function
        End If

        If pintMinlen > 0 Then
            pstrBufferIn = vbNullString

            If MCO_FunboolRecebeDado_Generico(pstrBufferIn, pintMinlen, pbytIteration * 50 + 50, plngAditionalTimeOut) = False Then
                MCO_FunboolEnvRecDado_Generico = False
                Exit Function
            End If

        Else

            If MCO_FunboolRecebeDado_Generico(pstrBufferIn, 256, pbytIteration * 50 + 50, plngAditionalTimeOut) = False Then
                MCO_FunboolEnvRecDado_Generico = False
                Exit Function
            End If

        End If
        MCO_FunboolEnvRecDado_Generico = True
    End Function
    ''' <summary>
    ''' Always returns True. A failed read shows up as an empty buffer, which the callers' length
    ''' check treats as no answer.
    ''' </summary>
    Public Function MCO_FunboolRecebeDado_Generico(ByRef pstrBufferIn As String, ByVal pintMinlen As Short, ByVal plngElapse As Integer, ByVal plngAddTimeOut As Integer) As Boolean
        'Recebe resposta (dados ou comandos) para a Porta COM
        Dim plngTimeOut As Integer
        Dim plngTempInString As Integer
        Dim pblnRes As Boolean
        Dim pstrAuxStr As String

        'Begin setting the maximum waiting time for the response
        plngTimeOut = glngTimeOutUser + plngAddTimeOut
        pblnRes = False

        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            'Get Serial Port BufferOutput
            pstrBufferIn = MCO_FunStrBufferEntrada_Generico(pintMinlen, plngElapse, plngTimeOut)
            MCO_FunboolRecebeDado_Generico = True
        Else
            'Get Ethernet data, without the six header bytes

            pstrAuxStr = MCO_fun0PegaDadoTCP_Generico(pintMinlen, plngElapse, plngTimeOut, plngAddTimeOut)

            plngTempInString = Len(pstrAuxStr)

            ' Drops the six header bytes. A 10-character reply keeps its last 4, and a reply of
            ' six or fewer becomes empty.
            If plngTempInString > 6 Then
                pstrBufferIn = Microsoft.VisualBasic.Right(pstrAuxStr, plngTempInString - 6)
            Else
                pstrBufferIn = vbNullString
            End If

            MCO_FunboolRecebeDado_Generico = True
        End If
    End Function
    ''' <summary>
    ''' Does one blocking read of up to 1025 bytes. ReDim with 1024 gives indexes 0 to 1024. The
    ''' stream and client are closed on every path.
    ''' </summary>
    Private Function MCO_fun0PegaDadoTCP_Generico(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer, ByVal plngAddTimeOut As Integer) As String

        'plngAddTimeOut will be two or three minimum times bigger. It is used 
        'to give a safe time for low speed PLC's

        Try
            Dim intBytesToRead As Integer

            Dim bytBufferEntrada() As Byte

            Dim pstrString As String
            Dim IntReadedBytes As Integer

            tcpClient.ReceiveBufferSize = 1024

            ' plngTimeOut already includes the extra time, so it counts twice here. For example,
            ' user 500 and extra 200 give 500+200+200+1000 = 1900 ms.
            tcpClient.ReceiveTimeout = plngTimeOut + plngAddTimeOut + 1000
            intBytesToRead = tcpClient.Available

            ReDim bytBufferEntrada(1024)
            pstrString = String.Empty

            IntReadedBytes = 0

            Try
                IntReadedBytes = networkStream.Read(bytBufferEntrada, 0, bytBufferEntrada.Length)
            Catch ex As Exception
                'FreeUp TCP Wait for other chance
                networkStream.Close()
                tcpClient.Close()
                MCO_fun0PegaDadoTCP_Generico = vbNullString
                Exit Function
            End Try
            ' Code page 1252 maps each byte to exactly one character, which keeps the string
            ' length equal to the byte count.
            pstrString = System.Text.Encoding.GetEncoding(1252).GetString((bytBufferEntrada), 0, IntReadedBytes)
            'FreeUp TCP Wait for other chance
            networkStream.Close()
            tcpClient.Close()

            If IntReadedBytes > 0 Then
                MCO_fun0PegaDadoTCP_Generico = pstrString
            Else
                MCO_fun0PegaDadoTCP_Generico = vbNullString
            End If

        Catch ex As Exception
            'FreeUp TCP Wait for other chance
            networkStream.Close()
            tcpClient.Close()
            MCO_fun0PegaDadoTCP_Generico = vbNullString
        End Try

    End Function
    ''' <summary>
    ''' Waits until the minimum byte count is buffered or the timeout passes, then does a single
    ''' read. If nothing arrives, the result is an empty string.
    ''' </summary>
    Private Function MCO_FunStrBufferEntrada_Generico(ByVal pintMinInBufferCount As Short, ByVal plngElapse As Integer, ByVal plngTimeOut As Integer) As String
        'Devolve valor dos dados ou comandos recebidos na Porta COM
        'Utiliza a porta COM para a leitura
        'Se a recepção não foi bem sucedida devolve ""
        'Neste caso espera-se pelo menos pintMinInBufferCount caracteres.
        'pintMinInBufferCount indica o número mmínimo de bytes esperado
        Dim bytBufferEntrada() As Byte
        Dim pstrOutput As String
        Dim dblTempElapse As Double
        Dim dteActual As Date
        Dim sngInitTimer As Single

        Dim intSeconds As Integer 'Seconds

        With SerialPort
            If .BytesToRead < pintMinInBufferCount Then

                'Begin setting the maximum waiting time for the response

                If gblnComeFromFindId Then
                    ' Baud/11 is treated as characters per second. For example, 9600 baud and 2
                    ' bytes give about 2.3 ms, plus 120, for a limit near 122 ms. The flag is
                    ' cleared so this applies only once.
                    dblTempElapse = CInt(gstrBaudRate) / 11
                    If gstrBaudRate = "1200" Then
                        plngTimeOut = 1 / dblTempElapse * pintMinInBufferCount * 1000 + 150
                    Else
                        plngTimeOut = 1 / dblTempElapse * pintMinInBufferCount * 1000 + 120
                    End If
                    gblnComeFromFindId = False
                Else
                    ' Outside that case, the wait is never shorter than 60 ms.
                    If plngTimeOut < 60 Then plngTimeOut = 60
                End If

                sngInitTimer = Microsoft.VisualBasic.Timer
                dteActual = TimeOfDay
                intSeconds = Second(System.DateTime.Now)
                ' Timer counts seconds, so the limit in milliseconds is divided by 1000. When 256
                ' bytes are requested, the loop usually runs until the timeout.
                Do Until .BytesToRead >= pintMinInBufferCount Or Microsoft.VisualBasic.Timer - sngInitTimer > plngTimeOut / 1000

                    ' A stop request leaves the function without setting its result.
                    If gblnStopLooking Then Exit Function

                    If (gintOnLineStatus And gcstOLCalibration) = gcstOLCalibration Then
                        If frmPrgBar.Visible Then
                            ' Second() wraps each minute, so the progress label is updated only
                            ' when the difference is zero or positive.
                            If Second(System.DateTime.Now) - intSeconds > -1 Then
                                frmPrgBar.lblTimer.Text = "Tempo: " & Second(System.DateTime.Now) - intSeconds & " s"
                            End If
                            frmPrgBar.Refresh()
                        End If
                    End If

                Loop

            End If


            ReDim bytBufferEntrada(1024)

            pstrOutput = String.Empty

            ' The short pause lets bytes still arriving reach the buffer before the read.
            System.Threading.Thread.Sleep(10)

            Dim bytesRead As Integer

            bytesRead = 0

            SerialPort.ReadTimeout = 200
            Try
                ' The read takes whatever is buffered, up to the array size. A timeout or other
                ' error gives zero bytes and so an empty string.
                bytesRead = SerialPort.Read(bytBufferEntrada, 0, bytBufferEntrada.Length)
            Catch ex As Exception
                bytesRead = 0
            End Try

            pstrOutput = System.Text.Encoding.GetEncoding(1252).GetString((bytBufferEntrada), 0, bytesRead)

            MCO_FunStrBufferEntrada_Generico = pstrOutput
        End With
    End Function

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
