' Sends command frames to a field device over either a serial port or a TCP connection, chosen by
' comparing gbytTipoConexao with tipoCONEXAO_ETHERNET. FunBln_EscritaComando06 drives a retry loop
' through MCO_FunboolEnvRecDado and checks each reply's CRC and response code.
' MCO_FunboolEnviaDado frames an outgoing buffer and passes it to MCO_FunBool_BufferSaida. For
' serial links the frame gets a two-character checksum from MCO_Fun0GeraCRC; otherwise it gets a
' gscNULL and length prefix. MCO_FunBool_BufferSaida opens the TCP link through
' MCO_FunBool_AbrirConexao when needed and then writes the bytes. The shared module state is
' SerialPort, tcpClient and networkStream, and the flags gblnStopLooking and gblnGetout abort a
' send or a connection wait.
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO.Ports

Partial Module Mod_Comm


#Region " Declaracao de Variaveis "

    Structure gtypOnLineAsyncStructure
        Dim CommandIndex As Integer 'Recebe um inteiro indicador do comando que será emitido- usar equivalências definidas no Mod_Ofline_OnLine
        Dim Buffer As String 'Buffer a ser emitido - deve estar no formato (Alt+3);commando;tipo_comando(opcional);crc(Alt+3)
        Dim TimeOut As Long  'Tempo máximo que cada comando pode aguardar até obter resposta,
        'Se nenhuma resposta for obtida neste tempo o comando será enviado novamente
        'em duas tentativas, após as tentativas tender o equipamento como indisponível, e parar de emitir
        'o comando.
    End Structure

    Structure cmdlook
        Dim intID As Integer
        Dim strTipoEquipamento As String
        Dim strLANNETOR As String
        Dim strFirmwareVersion As String
        Dim intSerialNumber As Integer
        Dim strConfiguration As String
        Dim strDataHora As String
        Dim intStatus As Integer
        Dim intTipoEquipamento As Integer
    End Structure

    Structure cmdDwlModbus
        Dim offsetInicial As Integer
        Dim offsetFinal As Integer
    End Structure
    '--------------------------------------------------------------------------------------

    Structure typMonitTxError
        Dim intTotalTx As Integer
        Dim intTotalError As Integer
    End Structure

#End Region



    'Tipo 0 = Conexão Externa por RS-485/RS-232 - Requer 1 porta serial
    'Tipo 1 = Virtual RS-485- Acr1000 on ENCX1114M - Requer 1 porta ETH
    'Tipo 2 = Virtual RS-485- CX-72MA-E1 on ENC-1114M - Requer 1 porta ETH

#Region " Funcoes Alterada "
    ''' <summary>
    ''' Sends pstrbuffer unchanged up to gbytNumRetrans + 1 times, with a one-step progress display.
    ''' It returns True only after a reply passes MCO_funbool_ComparaCRC and its second character is
    ''' not the gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 code. Every other outcome shows a
    ''' message, closes frmPrgBar, hides the status panel, clears the wait cursor and returns the
    ''' default False.
    ''' </summary>
    Public Function FunBln_EscritaComando06(ByVal pstrbuffer As String, Optional ByVal pintTimeOut As Integer = 0) As Boolean

        Dim bln6FoundGoodChk As Boolean
        Dim i As Integer
        Dim shnTransmissionState As Short
        Dim IntExitVar As Integer
        Dim intBuffCounter As Integer
        Dim pi As Integer
        Dim pj As Integer
        Dim lngTimer As Long
        Dim StrEventData As String
        Dim bytAcknowlegde As String
        Dim StrUpRateZero As String
        Dim strCommand As String
        Dim intCountChar As Integer
        Dim bytChar As Byte
        Dim bytAux As Byte
        Dim intOperacao As Integer
        Dim intPrgBar As Integer
        Dim strMsgWarnErro As String
        Dim lngMaxProgVal As Long
        Dim blnReturn As Boolean

        i = 0

        StrEventData = 0
        bytAcknowlegde = 0
        strCommand = 0
        StrUpRateZero = 0

        intCountChar = 0
        strMsgWarnErro = ""
        blnReturn = False

        On Error GoTo ErrHandler
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        ' The progress range is 0 to 1 and the value is set to 1 straight away, so both bars show
        ' complete as soon as the first send starts.
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngProgValue As Long = 0

        sub_RxTxImg(False)
        lngProgValue = lngProgValue + 1
        sub_UpdatePrgBar(lngProgValue, False)
        frmMain.sbStatusBar_Panel3.Value = lngProgValue

        StrEventData = Nothing
        StrEventData = pstrbuffer

        shnTransmissionState = 0
        intOperacao = 0

        ' The state value 8 is passed to MCO_FunboolEnvRecDado on every attempt, together with the
        ' attempt number i and the optional timeout.
        shnTransmissionState = 8
        StrUpRateZero = ""

        For i = 1 To gbytNumRetrans + 1
            ' A False from the send/receive call ends the whole operation at once; retries happen
            ' only for replies that are too short.
            If MCO_FunboolEnvRecDado(i, StrEventData, StrUpRateZero, shnTransmissionState, False, pintTimeOut) = False Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before validation. A reply of two
            ' characters or fewer skips the CRC and code checks and falls through to the retry
            ' test below.
            MCO_Sub_GeraCRC_TCP_Com(StrUpRateZero)
            If Len(StrUpRateZero) > 2 Then
                If MCO_funbool_ComparaCRC(StrUpRateZero) Then
                    ' The second character is the response code. Any value other than the
                    ' _Linha_C15 constant counts as success and leaves the loop.
                    If Asc(Mid(StrUpRateZero, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 Then
                        Exit For
                    Else
                        If Asc(Mid(StrUpRateZero, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 Then
                            ' The numeric code of the third character is appended to the message
                            ' so the device's reason is shown to the user.
                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & _
                            Asc(Mid(StrUpRateZero, 3, 1)) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch ends the operation without retrying.
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' This is true only on the last pass. For example, with gbytNumRetrans = 2, attempts 1
            ' to 3 run, and only a third short reply reaches this exit.
            If i > gbytNumRetrans Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Execution reaches this point only through the Exit For on a valid reply.
        FunBln_EscritaComando06 = True
        Application.UseWaitCursor = False
        Exit Function
' Any runtime error in the steps above lands here, does the same UI cleanup and returns False.
ErrHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

#End Region

#Region " FUNCOES PARA A COMUNICACAO SERIAL ASSINCRONA "

#Region " Sub Rotinas do OnLine "

    ''' <summary>
    ''' Frames pstrBufferOut for the active link and sends it. It returns False if gblnStopLooking
    ''' is already set, or if it becomes set while the buffer is being written.
    ''' </summary>
    Public Function MCO_FunboolEnviaDado(ByVal pstrBufferOut As String) As Boolean

        Dim pintDeviceId As Integer
        Dim strDeviceType As String

        If gblnStopLooking Then
            MCO_FunboolEnviaDado = False
            Exit Function
        End If

        ' Serial frames get the two CRC characters appended, low byte first, as produced by
        ' MCO_Fun0GeraCRC.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Basic Configuration - WinSock connection - CX-72MA-E1 on ENC-1114M
            Dim pstrCRC As String
            pstrCRC = MCO_Fun0GeraCRC(pstrBufferOut)
            pstrBufferOut = pstrBufferOut & pstrCRC
        Else 'WinSock connection - Acr1000
            pintDeviceId = 0
            strDeviceType = ""
            Call Sub_GetIDandNomeEqui(pintDeviceId, strDeviceType)
            ' Device ID 21 is sent unframed while frmOnline is closed. Any other case gets five
            ' gscNULL characters and one character holding the payload length; for example, a
            ' 10-character command becomes 16 characters with Chr(10) in the sixth position.
            If pintDeviceId = 21 And (Not MGE_CheckIsFormOpened("frmOnline")) Then
                pstrBufferOut = pstrBufferOut
            Else
                pstrBufferOut = gscNULL & gscNULL & gscNULL & gscNULL & gscNULL & Chr(Len(pstrBufferOut)) & pstrBufferOut
            End If
        End If

        ' The flag is reset before writing, so the check after the send reflects only a stop
        ' raised while the write was running.
        gblnStopLooking = False

        MCO_FunboolEnviaDado = MCO_FunBool_BufferSaida(pstrBufferOut)

        If gblnStopLooking Then
            MCO_FunboolEnviaDado = False
        End If

    End Function


    ''' <summary>
    ''' Converts each character to one byte with Asc and writes the bytes to the serial port or the
    ''' network stream. If gbytTipoConexao is above tipoCONEXAO_ETHERNET, neither branch runs and
    ''' the function still returns True.
    ''' </summary>
    Public Function MCO_FunBool_BufferSaida(ByRef pstrOutput As String) As Boolean

        ' An error in any step returns False, so a True result means no error was raised and
        ' none of the explicit False exits below was taken.
        On Error GoTo ErrHandler

        Dim pintDestinyPortCom As Byte
        Dim pbytDadoEnvia() As Byte
        Dim i As Integer
        Dim chrepp As Char
        Dim pintNumFloppy As Integer
        Dim pintTamanho As Integer
        Dim pintTamanhoIP As Integer
        Dim pbytDadoEnviaIP() As Byte
        Dim pi As Integer

        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Basic Configuration - WinSock connection - CX-72MA-E1 on ENC-1114M
            ' The upper bound is the length minus one, so a 5-character frame gives indices 0 to
            ' 4.
            pintTamanho = Len(pstrOutput) - 1
            ReDim pbytDadoEnvia(pintTamanho)
            For i = 0 To Len(pstrOutput) - 1 Step 1
                pbytDadoEnvia(i) = Asc(Mid(pstrOutput, i + 1, 1))
            Next
            With SerialPort
                ' Pending input is discarded before writing, so the next read sees only bytes that
                ' arrive after this command.
                .DiscardInBuffer()
                .RtsEnable = True
                SerialPort.Write(pbytDadoEnvia, 0, pbytDadoEnvia.Length)

                ' The loop polls without sleeping until the driver's output buffer is empty. It
                ' returns False if gblnGetout is raised and ends the wait with True if the port
                ' closes.
                Do While .BytesToWrite <> 0
                    If gblnGetout Then
                        MCO_FunBool_BufferSaida = False
                        Exit Function
                    End If

                    If Not SerialPort.IsOpen Then
                        Exit Do
                    End If
                Loop
            End With
            MCO_FunBool_BufferSaida = True
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then 'WinSock connection - Acr1000

            ' The TCP connection is opened, or confirmed, before every write. A failed open or a
            ' pending gblnGetout stops the send.
            If (Not MCO_FunBool_AbrirConexao(True)) Or gblnGetout Then

                MCO_FunBool_BufferSaida = False
                Exit Function

            End If

            pintTamanhoIP = Len(pstrOutput) - 1
            ReDim pbytDadoEnviaIP(pintTamanhoIP)
            For pi = 0 To Len(pstrOutput) - 1 Step 1
                pbytDadoEnviaIP(pi) = Asc(Mid(pstrOutput, pi + 1, 1))
            Next
            If (networkStream.CanWrite) And (networkStream.CanRead) Then
                networkStream.Write(pbytDadoEnviaIP, 0, pbytDadoEnviaIP.Length)
            Else
                ' When the stream cannot both write and read, the stream and client are closed.
                ' The next MCO_FunBool_AbrirConexao call then sees a disconnected client and
                ' reconnects.
                MCO_FunBool_BufferSaida = False
                networkStream.Close()
                tcpClient.Close()
                Exit Function
            End If
        End If

        MCO_FunBool_BufferSaida = True

        Exit Function
ErrHandler:
        MCO_FunBool_BufferSaida = False
    End Function

    ''' <summary>
    ''' Opens (pblnOpenConnect = True) or closes (False) the active link. It returns True when the
    ''' link ends in the requested state. Mismatched outcomes go to ErrHandler, which closes the
    ''' serial port or the TCP client and returns False; errors raised while closing are absorbed
    ''' through ErrHandlerTCP.
    ''' </summary>
    Public Function MCO_FunBool_AbrirConexao(ByVal pblnOpenConnect As Boolean, _
    Optional ByVal pblnShowMessage As Boolean = False) As Boolean
        '*************************************************************************************************************************************
        '* Conteudo: Função que, dado o valor do True=abre conexão or False=fecha conexão, abre ou fecha o tipo de conexao selecionada para a comunicação.
        '*          
        '* Data da Modificação: 04/08/2005
        '*************************************************************************************************************************************
        On Error GoTo ErrHandler
        Dim pblnConnOpenOK As Boolean

        Dim TimeOutTimer As New Cls_Timer
        Dim pblnMsgOn As Boolean

        pblnConnOpenOK = pblnOpenConnect

        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Basic Configuration - WinSock connection - CX-72MA-E1 on ENC-1114M
            With SerialPort
                If pblnOpenConnect Then
                    If Not .IsOpen Then
                        .Open()
                    End If
                    pblnConnOpenOK = .IsOpen()
                Else
                    .Close()
                    pblnConnOpenOK = .IsOpen()
                End If
            End With
        Else 'WinSock connection - Acr1000 (network connection)
            Dim pblnKillClient As Boolean
            Dim switchSysCall As IAsyncResult
            Dim switchSysCallCallBack As AsyncCallback
            Dim switchSysCallState As Object
            Dim pdblOpenTimer As Double

            pblnKillClient = False
            ' A client with no underlying socket is replaced here. pblnKillClient records this so
            ' the replacement is not closed and replaced again before connecting.
            If IsNothing(tcpClient.Client) Then
                tcpClient = New TcpClient()
                pblnKillClient = True
            End If
            ' Asking to close a client that is not connected exits early and returns the default
            ' False.
            If Not tcpClient.Connected And Not pblnOpenConnect Then
                Exit Function
            End If
            If Not tcpClient.Connected Then
                If Not pblnKillClient Then
                    tcpClient.Close()
                    tcpClient = New TcpClient()
                End If
                ' The connect is started asynchronously with no callback or state object. The loop
                ' then polls IsCompleted while pumping UI messages, and shows progress on
                ' frmOnline only when pblnShowMessage is set.
                switchSysCall = tcpClient.BeginConnect(gstrENIP, gintENPort, switchSysCallCallBack, switchSysCallState)
                pdblOpenTimer = DateAndTime.Timer
                Do Until switchSysCall.IsCompleted()
                    Application.DoEvents()
                    ' A stop request cancels the wait and returns False; the pending connect
                    ' attempt is left as it is.
                    If gblnStopLooking Then
                        If MGE_CheckIsFormOpened("frmOnline") And pblnShowMessage Then
                            frmOnline.lblInformation.Text = "Conexão TCP/IP: " & gstrENIP & " Cancelada."
                        End If
                        Exit Function
                    End If
                    If MGE_CheckIsFormOpened("frmOnline") And pblnShowMessage Then
                        frmOnline.lblInformation.Text = "Estabelecendo conexão TCP/IP: " & gstrENIP
                    End If
                Loop
                ' Once the attempt completes, success is judged only by Connected. The shared
                ' networkStream is then taken from the client and must be able to both read and
                ' write.
                If tcpClient.Connected() Then
                    networkStream = tcpClient.GetStream()
                    If tcpClient.Connected Then
                        If (networkStream.CanWrite) And (networkStream.CanRead) Then
                            pblnConnOpenOK = True
                        Else
                            pblnConnOpenOK = False
                        End If
                    Else
                        pblnConnOpenOK = False
                    End If
                Else
                    If MGE_CheckIsFormOpened("frmOnline") And pblnShowMessage Then
                        frmOnline.lblInformation.Text = "Não foi possível estabelecer conexão TCP/IP: " & gstrENIP
                    End If
                    pblnConnOpenOK = False
                End If
            Else
                ' When closing a connected TCP link, this closes the client and returns True.
                If Not pblnOpenConnect Then tcpClient.Close()
                pblnConnOpenOK = pblnOpenConnect
            End If
        End If

        ' Outcome table: open requested and link up returns True; open requested and link down
        ' goes to ErrHandler; close requested and link still up goes to ErrHandler; close
        ' requested and link down returns True.
        If pblnConnOpenOK Then
            If pblnOpenConnect Then
                MCO_FunBool_AbrirConexao = True
            Else
                GoTo ErrHandler
            End If
        Else
            If pblnOpenConnect Then
                GoTo ErrHandler
            Else
                MCO_FunBool_AbrirConexao = True
            End If
        End If


        Exit Function
ErrHandler:
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Basic Configuration - WinSock connection - CX-72MA-E1 on ENC-1114M
            SerialPort.Close()
        Else
            On Error GoTo ErrHandlerTCP
            tcpClient.Close()
        End If

        Exit Function
ErrHandlerTCP:
        Exit Function
    End Function

    ''' <summary>
    ''' Computes a 16-bit CRC split across two registers: pshrSum holds the low byte and
    ''' pshrCrcReg3_C001 the high byte, and both start at &amp;HFF. Each character is XORed into the
    ''' low byte. Then, eight times, the pair is shifted right as one 16-bit value, with the high
    ''' byte's bit 0 moving into bit 7 of the low byte. When the bit shifted out was 1, the pair is
    ''' XORed with &amp;HA001. This is the same computation as the Modbus CRC-16.
    ''' </summary>
    Public Function MCO_Fun0GeraCRC(ByVal pstrOutBuf As String) As String
        '*************************************************************************************************************************************
        '* Conteudo: Função para montar o buffer de saida para o CRC
        '* Data da Modificação: 01/05/2005
        '*************************************************************************************************************************************

        Dim pShrIX As Short
        Dim pshrJX As Short
        Dim pshrSum As Short
        Dim pshrCrcReg3_C001 As Short
        Dim pshrRem As Short

        pshrCrcReg3_C001 = &HFFS 'initialize
        pshrSum = &HFFS       'initialize

        For pShrIX = 1 To Len(pstrOutBuf)
            pshrSum = pshrSum Xor Asc(Mid$(pstrOutBuf, pShrIX, 1))

            For pshrJX = 1 To 8
                pshrRem = pshrSum Mod 2
                pshrSum = pshrSum \ 2
                If pshrCrcReg3_C001 Mod 2 = 1 Then
                    pshrSum = pshrSum + &H80S 'achieved by forcing high bit on
                End If
                pshrCrcReg3_C001 = pshrCrcReg3_C001 \ 2

                ' Worked step for a first character of code 0: the register &HFFFF shifts to
                ' &H7FFF, and because the shifted-out bit was 1 it becomes &HDFFE (low byte &HFE,
                ' high byte &HDF).
                Select Case pshrRem
                    Case 0
                        ' nothing at moment, next step is rotation
                    Case 1
                        pshrSum = pshrSum Xor &H1S
                        pshrCrcReg3_C001 = pshrCrcReg3_C001 Xor &HA0S
                End Select
            Next pshrJX
        Next pShrIX

        ' The low byte comes first in the returned two-character string.
        MCO_Fun0GeraCRC = Chr(pshrSum) & Chr(pshrCrcReg3_C001)
    End Function

    ''' <summary>
    ''' Checks whether the configured COM port can be opened by opening it and closing it again. On
    ''' failure it sets pblnErrorPort and a port-in-use message. Nothing happens when
    ''' gstrNumPortaCom is empty or the link is not serial.
    ''' </summary>
    Public Sub MCO_SubChecaPortaCom(Optional ByRef pblnErrorPort As Boolean = False, Optional ByRef pstrMsgError As String = "")

        On Error GoTo ErrHandler

        'Verifica se pode abrir porta COM com tipo de conexao 0
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Basic Configuration - WinSock connection - CX-72MA-E1 on ENC-1114M
            If Len(gstrNumPortaCom) Then
                With SerialPort
                    If .IsOpen Then .Close()
                    ' Val keeps only the leading number, so "3" gives the port name "COM3".
                    .PortName = "COM" & Val(gstrNumPortaCom)
                    .Open()
                End With
                SerialPort.Close()
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then 'WinSock connection - Acr1000
        End If

        Exit Sub

ErrHandler:
        ' Error 5 gets one retry after 500 ms; any other error is reported as a busy port at once.
        If Err.Number = 5 Then
            Thread.Sleep(500)
            'Tenta de novo antes de encerrar a procura, pois em alguns casos o porta anda muito rapido
            If Len(gstrNumPortaCom) Then
                ' On Error GoTo -1 clears the active error state so that a new handler can take
                ' effect inside this handler. A second failure then reaches ErrHandlerPortInUse.
                On Error GoTo -1
                On Error GoTo ErrHandlerPortInUse
                With SerialPort
                    If .IsOpen Then .Close()
                    .PortName = "COM" & Val(gstrNumPortaCom)
                    .Open()
                End With
                SerialPort.Close()
            End If
        Else
            pblnErrorPort = True
            pstrMsgError = "Porta Serial já em uso! "
        End If

        Exit Sub

ErrHandlerPortInUse:
        pblnErrorPort = True
        pstrMsgError = "Porta Serial já em uso! "

        Exit Sub
    End Sub
#End Region

#End Region

#Region " Procedimentos de Entrada / Saída com a rede ethernet"
    ''' <summary>
    ''' Connects synchronously when the client is not connected, replacing tcpClient and the shared
    ''' networkStream. Exceptions are caught and discarded, so callers must check
    ''' tcpClient.Connected themselves.
    ''' </summary>
    Public Sub sub_ConnectEneth()
        Dim ex As Exception

        Try
            If (Not tcpClient.Connected) Then
                tcpClient = New TcpClient()
                tcpClient.Connect(gstrENIP, gintENPort)
                networkStream = tcpClient.GetStream()
                If tcpClient.Connected Then

                End If
            End If
        Catch ex
        End Try

    End Sub
   
#End Region


#Region " FUNCOES PARA RECURSO DE SEGURANCA "

    ''' <summary>
    ''' Selects an access code by the device ID returned from Sub_GetIDandNomeEqui. IDs 11 and 4
    ''' each get a distinct code; every other listed ID and Case Else share one common code.
    ''' </summary>
    Public Sub getPassword(ByRef strSenha As String)
        Dim intID As Integer = 0
        Dim strDeviceTypeName As String = ""

        Sub_GetIDandNomeEqui(intID, strDeviceTypeName)

        Select Case intID
            'Entrada com a senha para equipamentos 
            'EQUIPAMENTO 22 - DASMART-compatível
            Case 22   'DASMART (uma vez desativado a ser removido o case)
                strSenha = "9999"
                'EQUIPAMENTO 25 - CDC - Compatível
            Case 2, 26  'DSP, DA3000
                strSenha = "9999"
            Case 24  '4247 Rosemount
                strSenha = "9999"
            Case 25  'DSR (D/RSEA)
                strSenha = "9999"
            Case 11
                strSenha = "17"
            Case 4   'RTG D/RFA 002424(2)
                strSenha = "5856"
            Case 5   'RTG D/RFA 002424(0)
                strSenha = "9999"
            Case 6  'RTG D/SP1
                strSenha = "9999"
            Case 27  'CDC enhanced
                strSenha = "9999"
            Case 31  'DRS (DRS)
                strSenha = "9999"
            Case 12  'RCX
                strSenha = "9999"
            Case 13  'DACL
                strSenha = "9999"
            Case 14  'Crossflow
                strSenha = "9999"
            Case 15  'Coriolis
                strSenha = "9999"
            Case 19, 34    'DGM 356,357,358,359
                strSenha = "9999"
            Case Else
                strSenha = "9999"
        End Select

    End Sub

#End Region

End Module
