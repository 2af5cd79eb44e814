' Holds program-wide communication state for serial and TCP links: port settings kept as strings,
' connection type, device ID, retransmission count, many form-visibility flags, and one shared
' SerialPort and TcpClient. MCO_AjustaPorta closes and reopens the shared SerialPort with the
' given baud rate and port number, takes its parity from gstrParidade, and reports failure through
' gblnErrorPortNumber. MCO_Sub_GeraCRC_TCP_Com appends a CRC to an outgoing buffer, but only when
' gbytTipoConexao marks an Ethernet connection. FunGetFirmwareVersion splits the firmware text in
' gtypCmdLook into numbers.
Imports System
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO.Ports

Partial Module Mod_Comm

#Region "Funcoes Polling Suposto inutilizadas, descontinuadas"

    ''' <summary>
    ''' Returns False on success and True on error. For example, "2.10" gives major 2 and minor 10,
    ''' and leaves the revision untouched. "1.5" gives major 1 and leaves the minor unset. A version
    ''' with four fields, or a field that is not a number, returns True.
    ''' </summary>
    Public Function FunGetFirmwareVersion(ByRef pintFirmwareMajor As Int32, ByRef pintFirmwareMinor As Int32, ByRef pintFirmwareRevision As Int32) As Boolean
        Dim strFirmwareVersion() As String
        Dim objEx As Exception

        Try
            FunGetFirmwareVersion = False
            ' Quebra o numero da versao pelo delimitador "."
            strFirmwareVersion = gtypCmdLook.strFirmwareVersion.Split(".")
            ' Se versao com 3 campos retorna como major o primeiro, minor o segundo e Revision o terceiro.
            If strFirmwareVersion.Length = 3 Then
                ' Each field goes from String to Int32 by implicit conversion. A field that is not
                ' a number throws here and ends in the Catch, and outputs already assigned keep
                ' their new values.
                pintFirmwareMajor = strFirmwareVersion(0)
                pintFirmwareMinor = strFirmwareVersion(1)
                pintFirmwareRevision = strFirmwareVersion(2)
            ElseIf strFirmwareVersion.Length = 2 Then
                ' Convert par Integer a versao major
                pintFirmwareMajor = CInt(strFirmwareVersion(0))

                ' The minor field is read only when the major is above 1; otherwise
                ' pintFirmwareMinor keeps the value the caller passed in.
                If pintFirmwareMajor > 1 Then
                    ' Convert para Integer a versao minor
                    pintFirmwareMinor = CInt(strFirmwareVersion(1))
                End If
            Else
                ' Erro
                FunGetFirmwareVersion = True
            End If

        Catch objEx
            FunGetFirmwareVersion = True
        End Try

    End Function

#End Region

#Region "Comunicacao"

    ''' <summary>
    ''' Each variable is declared as String but starts from the number 0, so each holds the text "0"
    ''' until it is configured.
    ''' </summary>
    Public gstrNumPortaCom As String = 0, _
           gstrParidade As String = 0, _
           gstrConfigPorta As String = 0, _
           gstrBaudRate As String = 0, _
           gstrDataReceived As String = 0

    ''' <summary>
    ''' Despite the prefix, this is a cls_CommStatus object, not a Boolean.
    ''' </summary>
    Public gblnIsCommPolling As New cls_CommStatus
    Public gobjFileStatus As New FileStatus
    Public gintENPort As Short,
              gbytTipoConexao As Byte,
              gbytID As Integer,
              gbytNumRetrans As Integer,
              gsngMonitorPeriod As Single

    Public gblnGetout,
              gblnErrorPortNumber,
              gblnStopLooking,
              gblnSendCompleted As Boolean,
              gblnAjustePadrao As Boolean = False

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 256 bytes.
    ''' </summary>
    Private readBuffer(255) As Byte
    ''' <summary>
    ''' Both glng names and glngNumDataRec share the As Integer clause; only gcstPrgExcp is a
    ''' String.
    ''' </summary>
    Public glngRTSCTSTimerOut,
              glngTimeOutUser,
              glngNumDataRec As Integer,
              gcstPrgExcp As String = String.Empty

    Public gblnShowFormGrafico, gblnShowFormMonitoracao, gblnShowfrmConfigDM310, _
           gblnShowfrmTestComm, gblnShowfrmMonitoraAlarme, gblnShowfrmMonitoraStatusDL200, _
           gblnShowfrmMonitoraAlarmeXM101, gblnShowfrmMonitoraAlarmeI200, gblnShowfrmMonitoraAlarmeIM111, gblnShowfrmMonitoraAlarmeI210, gblnShowfrmMonitoraAlarmeKM710, _
           gblnShowfrmXM210_Dwl_Up, gblnShowfrmXM210ETH_Dwl_Up, _
           gblnShowfrmKM710_Dwl_Up, _
           gblnShowfrmXM101_Dwl_Up, gblnShowfrmI200_Dwl_Up, gblnShowfrmIM111_Dwl_Up, _
            gblnShowfrmI210_Dwl_Up, gblnShowfrmXM152_Dwl_Up, gblnShowfrmXM112_Dwl_Up, _
            gblnShowfrmXJ102_Dwl_Up, gblnShowfrmC200_Dwl_Up, _
           gblnShowfrmPSM750, gblnUploading, gblnUpload, _
           gblnShowfrmConfigXM210, gblnShowfrmConfigXM210ETH, gblnShowfrmConfigKM710, _
           gblnShowfrmConfigXM101, gblnShowfrmConfigI200, gblnShowfrmConfigIM111, gblnShowfrmConfigXM112, _
           gblnShowfrmConfigI210, gblnShowfrmConfigXM152, _
           gblnShowfrmConfigXJ102, gblnShowfrmConfigSD3000, _
            gblnShowfrmSD3000_Dwl_Up, gblnShowfrmSD3000_DataLog, gblnShowfrmMonitoraAlarmeXM152, gblnShowfrmMonitoraAlarmeXM112, _
           gblnShowfrmDL200_Comm, gblnShowfrmDL200_Config, gblnShowfrmMonitoraAlarmeXJ102, gblnShowfrmMonitoraAlarmeC200, gblnShowfrmMonitoraAlarmeSD3000, gblnShowfrmKMVirtual As Boolean
    ''' <summary>
    ''' This is the only SerialPort; MCO_AjustaPorta reconfigures and reopens this same instance.
    ''' </summary>
    Public SerialPort As New SerialPort

    Public gintOnLineStatus As Integer = 0
    Public gblnIsCyclic As Boolean = False
    Public gblnSenhaOk As Boolean = False
    Public gblnReadDM310AL As Boolean = False
    Public gblnReadPSM750 As Boolean = False
    Public gblnStopCyclicRead As Boolean = False

    ''10-09-09
    ''Fun: MCO_AjustaPorta
    ''Desc: Liga a serial port com as configurações passadas.
    ''Param:pstrBR -> valor da velocidade (ex: 9600)
    ''       pstrSetting -> parity,data bits,stop bits(ex: 9600,N,8,1)
    ''       pintComPort -> valor da porta com na qual a SerialPort vai ser aberta (ex: 2 abre SerialPort2)
    Public Sub MCO_AjustaPorta(ByVal pstrBR As String, _
                               ByVal pstrSetting As String, _
                               ByVal pintComPort As Short)
        Dim lstrMSG As String = String.Empty
        Dim lblnJaTentou As Boolean = False

        gblnErrorPortNumber = False
        ' Any error in the With block below jumps to Trata_Erro, and the handler decides whether
        ' to retry.
        On Error GoTo Trata_Erro
        With SerialPort
            ' The port is closed first because PortName cannot be changed while the port is open.
            If .IsOpen Then .Close()
            .BaudRate = CInt(pstrBR)
            ' A pintComPort of 2 gives "COM2".
            .PortName = "COM" & pintComPort
            ' The comparison ignores case. Text matching neither gcstPar nor gcstImpar falls back
            ' to no parity.
            If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
                .Parity = Parity.Even
            ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
                .Parity = Parity.Odd
            Else
                .Parity = Parity.None
            End If
            ' Data bits and stop bits are fixed at 8 and 1, whatever the setting string holds.
            .DataBits = 8
            .StopBits = StopBits.One
            .Open()
        End With

        Exit Sub
Trata_Erro:
        ' Only error number 5 gets a second attempt, made after a 500 ms pause with identical
        ' settings. Errors raised during this retry are not handled here.
        If Err.Number = 5 Then
            Thread.Sleep(500)
            With SerialPort
                If .IsOpen Then .Close()
                .BaudRate = CInt(pstrBR)
                .PortName = "COM" & pintComPort
                If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
                    .Parity = Parity.Even
                ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
                    .Parity = Parity.Odd
                Else
                    .Parity = Parity.None
                End If
                .DataBits = 8
                .StopBits = StopBits.One
                .Open()
            End With

        Else
            ' Any other error sets gblnErrorPortNumber, which the callers check before going on.
            lstrMSG = Err.Description
            gblnErrorPortNumber = True
        End If

    End Sub


    Public Sub MCO_Sub_GeraCRC_TCP_Com(ByRef pstrBufferIn As String)
        'This subrotine generates the buffer CRC to communicate between the software and the ethernet device DWL-XP

        Dim lstrCRC As String = String.Empty

        ' For serial connections the buffer is returned unchanged.
        If gbytTipoConexao <> tipoCONEXAO_ETHERNET Then
            Exit Sub
        Else
            ' An empty buffer stays empty. Otherwise the CRC text is appended in place through
            ' ByRef, so the caller's own variable gains the suffix.
            If Len(pstrBufferIn) > 0 Then
                lstrCRC = MCO_Fun0GeraCRC(pstrBufferIn)
                pstrBufferIn = pstrBufferIn & lstrCRC
            End If
        End If
        Exit Sub

    End Sub

#End Region

#Region "Variaveis de Comunicacao NET"
    ''' <summary>
    ''' Created once when the module loads and shared by all TCP code.
    ''' </summary>
    Public tcpClient As New System.Net.Sockets.TcpClient()

#End Region

#Region "Controle da troca do baud-rate para o KM700 / 710"
    Public gblnComeFromFindId As Boolean = False
#End Region

#Region "View de Monitoracao KM710"
    Public gintIndexMenuKM710 As Integer = 0
    Public gintStatusAlarmeKM710 As Integer = 0
#End Region

#Region "View de Upload e Download do XM210"
    Public gdblTimeCycle As Double = 0
#End Region

End Module
