' Online-status bits, command-index lists and protocol constants that the program names but no other piece of Mod_Comm declares.
Partial Module Mod_Comm

#Region "gintOnLineStatus bits"
    ' Names other screens give to the bits of gcstOnlineState..gcstOLMonitAllXM152.
    Public Const ONLINE_CONNECTED As Integer = gcstOnlineState
    Public Const ONLINE_CYCLIC As Integer = gcstOLMonitoringState      ' frmmonitoracao's cyclic reading
    Public Const egolInitLANNETOR As Integer = gcstOnlineState
    Public Const egolReadVariable As Integer = gcstOLMonitoringCalibration ' frmGeneralCalibration's "Ler"; cmdOk clears &H40

    Public Enum eOnLineStatus
        olsOnLine = gcstOnlineState
    End Enum

    Public Enum EnumOnLineStatus
        OnLine = gcstOnlineState
    End Enum

    Public Enum enuStatus_OnLine
        OnLine = gcstOnlineState
    End Enum

    Public Enum eintonline
        eoffline = 0
        eonline = gcstOnlineState
    End Enum

    Public Enum enumEstado
        enumOnline = gcstOnlineState
        enumEstadoTrend = gcstOLTrendState
    End Enum

    Public Enum AppStatusEnum
        intOnline = gcstOnlineState
        intTrendPlotando = gcstOLTrendState
    End Enum
#End Region

#Region "CommandIndex lists"
    ' frmGeneralCalibration.ScaleCommands: each handler gets the code of the Mod_Comm constant named after it.
    Public Enum CommandList
        gAsync_Cmmd_Send_Login_Calibracao = gcstAsyncOLSendSenhaCalibDM310          ' 16, queued by frmGeneralCalibration.PasswordAndLanguage
        gAsync_Cmmd_Send_SaveCalibration = gcstAsyncOLSendCalibDM310Salvar
        gAsync_Cmmd_Send_SaveCalibrationZero = gcstAsyncOLSendCalibDM310Zero
        gAsync_Cmmd_Send_SaveCalibrationSpanHigh4_20mA = gcstAsyncOLSendCalibDM310Span10V
        gAsync_Cmmd_Send_SaveCalibrationSpanHighCu10ZN05 = gcstAsyncOLSendCalibDM310Span176mV
        gAsync_Cmmd_Send_SaveCalibrationSpan88mV = gcstAsyncOLSendCalibDM310Span88mV
        gAsync_Cmmd_Send_SaveCalibrationSpan44mV = gcstAsyncOLSendCalibDM310Span44mV
        gAsync_Cmmd_Send_SaveCalibrationSpan_5V = gcstAsyncOLSendCalibDM310Span5V
        gAsync_Cmmd_Send_SaveCalibrationZeroMvPT100 = gcstAsyncOLSendCalibDM310ZeroPT100_350mV
        gAsync_Cmmd_Send_SaveCalibrationSpanMvPT100 = gcstAsyncOLSendCalibDM310SpanPT100_350mV
        gAsync_Cmmd_Send_SaveCalibrationSpanAnaCorrente = gcstAsyncOLSendCalibDM310SpanCorrente_20mA
        gAsync_Cmmd_Send_SaveCalibrationZeroAnaCorrente = gcstAsyncOLSendCalibDM310ZeroSaidaAnalogica
        gAsync_Cmmd_Send_SaveCalibrationSpanSaidaAnaCorrente = gcstAsyncOLSendCalibDM310SpanSAnaCorrente
    End Enum

    ' frmSD3000_Calibracao.OutputCalibration (codes 3 to 8 and 11 to 15 of the "@" frame).
    Public Enum eAsyncCmmd
        CalibZero_EscalaRS = gcstAsyncOLSendCalibSD3000ZeroEscalaRS
        CalibSpan_EscalaRS = gcstAsyncOLSendCalibSD3000SpanEscalaRS
        CalibZero_CURR20MA = gcstAsyncOLSendCalibSD3000ZeroCurr20mA
        CalibSpan_CURR20MA = gcstAsyncOLSendCalibSD3000SpanCurr20mA
        CalibAD1ZERO = gcstAsyncOLSendCalibSD3000ZeroAD1
        CalibAD1SPAN = gcstAsyncOLSendCalibSD3000SpanAD1
        CalDA2 = gcstAsyncOLSendCalibSD3000DA2
        CalDA3 = gcstAsyncOLSendCalibSD3000VC4DA      ' its handler serves cmdVC4DA
        CalZeroPT100 = gcstAsyncOLSendCalibSD3000ZeroPT100
        CalSpanPT100 = gcstAsyncOLSendCalibSD3000SpanPT100
        CalOP_CURR1 = gcstAsyncOLSendCalibSD3000SaidaCurr1
    End Enum

    ' frmI210_Dwl_Up.
    Public Enum enuCommands
        intDWNLD_I210 = gcstAsyncOLDownloadOnlineI210
        intUPLD_I210 = gcstAsyncOLSendUploadI210
    End Enum

    ' frmXM152_Calibracao sends the queued password entry (frmXM152_Calibracao.ChannelsAndLogin queues it as 1701).
    Public Const READ_Parameters As Integer = gcstAsyncOLSendSenhaCalibXM152
#End Region

#Region "Link and frame constants"
    ' gbytTipoConexao below 2 is serial, 2 is Ethernet (Modbus TCP).
    Public Const TCP_RTU_CLIENT As Byte = 2
    Public Const tipoCONEXAO_ETHERNET As Byte = 2

    ' Extra reply wait in ms for MCO_FunboolEnvRecDado (frmXM210Calibration.FileDownload).
    Public Const DM510_TIME_OUT_NO_RECEIBED_10_SEC As Integer = 10000

    ' 1-based positions in a Modbus function 3 reply: function code, byte count, first data byte.
    Public Const cintTipoCmd_02 As Integer = 2
    Public Const cintLenData_03 As Integer = 3
    Public Const cintInicioRes_04 As Integer = 4

    ' The five zero bytes of the Modbus TCP header before the length byte (Mod_Comm.SendAndConnect).
    Public Const gscNULL As String = vbNullChar

    ' Direction of the last IM111 transfer: 1 = download, 2 = upload.
    Public gbytSendUpDown As Byte

    ' SD3000 status register read by Funbl_GetValueToCheckStatusCalibSD3000 (bit &H200 = adjustments
    ' locked); frmSD3000_Calibracao.DeviceExchange sets lngAddress = 17 just before that call.
    Public Const intCfgFerro As Integer = 17
#End Region

End Module
