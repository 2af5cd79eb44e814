' Holds the program's shared state and helpers: calibration limit constants per device, the open
' DAO databases, INI key names, shared structures, and small routines for startup, language text,
' finding and placing forms, saving chart data and logging errors. Language text flows from
' Linguagem.mdb into gdtLinguagem through Sub_GetDBLinguagemUsingADO. GetStrings then looks
' entries up by a base ID plus the gintLanguage offset that Sub_GetLanguage sets, so the table
' must be filled before any message text is fetched. sub_CriaDBTrab rebuilds the working database
' gdbTrab from Branco.mdb, and Sub_AtualizaArray and Sub_AskToSaveGraPh then read from it. Most
' state lives in public module fields that forms read and write directly, with no locking.
Imports Microsoft.VisualBasic.Compatibility

Module Mod_General

    'Faixa de calibração IM111

    Public fMainForm As frmMain

    ''' <summary>
    ''' Min/Max pairs of integer limits, one pair per calibration point, named by product, zero or
    ''' span, and range. Values such as 130903 exceed the 16-bit Short range, which is why every
    ''' constant is declared Integer.
    ''' </summary>
    Public Const IM111Zero10VMin As Integer = 39
    Public Const IM111Zero10VMax As Integer = 98
    Public Const IM111Zero5VMin As Integer = 71
    Public Const IM111Zero5VMax As Integer = 190
    Public Const IM111Zero100mVMin As Integer = 269
    Public Const IM111Zero100mVMax As Integer = 756
    Public Const IM111ZeroCurr0mAMin As Integer = 15
    Public Const IM111ZeroCurr0mAMax As Integer = 32
    Public Const IM111ZeroCurr4mAMin As Integer = 25220
    Public Const IM111ZeroCurr4mAMax As Integer = 29722
    Public Const IM111Span10VMin As Integer = 113688
    Public Const IM111Span10VMax As Integer = 114976
    Public Const IM111Span5VMin As Integer = 109934
    Public Const IM111Span5VMax As Integer = 111557
    Public Const IM111Span100mVMin As Integer = 34748
    Public Const IM111Span100mVMax As Integer = 40239
    Public Const IM111SpanCurr20mAMin As Integer = 126298
    Public Const IM111SpanCurr20mAMax As Integer = 126659
    Public Const IM111ZeroSpanSAnalogCurrMin As Integer = 26946
    Public Const IM111ZeroSpanSAnalogCurrMax As Integer = 27397
    Public Const IM111ZeroPT100Min As Integer = 6171
    Public Const IM111ZeroPT100Max As Integer = 6351
    Public Const IM111SpanPT100Min As Integer = 20792
    Public Const IM111SpanPT100Max As Integer = 21364

    '---------------------------KM710 Limit Configs------------------------------
    Public Const KM710ZeroEntTensaoMin As Integer = 0
    ''' <summary>
    ''' Several KM710 pairs have equal Min and Max (0..0, 10..10, 20..20), so each of those bands
    ''' has zero width.
    ''' </summary>
    Public Const KM710ZeroEntTensaoMax As Integer = 0
    Public Const KM710EntCorrente1mAMin As Integer = 0
    Public Const KM710EntCorrente1mAMax As Integer = 0
    Public Const KM710SaidaTensaoMin As Integer = 10
    Public Const KM710SaidaTensaoMax As Integer = 10
    Public Const KM710SpanEntCurr20mAMin As Integer = 59762
    Public Const KM710SpanEntCurr20mAMax As Integer = 60368
    Public Const KM710SpanEntCurr4mAMin As Integer = 11908
    Public Const KM710SpanEntCurr4mAMax As Integer = 12055
    Public Const KM710Span10VMin As Integer = 62739
    Public Const KM710Span10VMax As Integer = 63645
    Public Const KM710Span5VMin As Integer = 60779
    Public Const KM710Span5VMax As Integer = 62210
    Public Const KM710SaidaCorrenteMin As Integer = 20
    Public Const KM710SaidaCorrenteMax As Integer = 20

    '---------------------------XM102 Limit Configs------------------------------
    Public Const XM102Zero10VMin As Integer = 82
    Public Const XM102Zero10VMax As Integer = 97
    Public Const XM102Zero5VMin As Integer = 162
    Public Const XM102Zero5VMax As Integer = 189
    Public Const XM102Zero100mVMin As Integer = 660
    Public Const XM102Zero100mVMax As Integer = 757
    Public Const XM102ZeroCurr0mAMin As Integer = 27
    Public Const XM102ZeroCurr0mAMax As Integer = 32
    Public Const XM102ZeroCurr4mAMin As Integer = 24667
    Public Const XM102ZeroCurr4mAMax As Integer = 28633
    Public Const XM102Span10VMin As Integer = 113666
    Public Const XM102Span10VMax As Integer = 114768
    Public Const XM102Span5VMin As Integer = 109936
    Public Const XM102Span5VMax As Integer = 111261
    Public Const XM102Span100mVMin As Integer = 39019
    Public Const XM102Span100mVMax As Integer = 40008
    Public Const XM102SpanCurr20mAMin As Integer = 126248
    Public Const XM102SpanCurr20mAMax As Integer = 130903
    Public Const XM102SpanSAnalogCurr1Min As Integer = 26958
    Public Const XM102SpanSAnalogCurr1Max As Integer = 28118
    Public Const XM102ZeroPT100Min As Integer = 6127
    Public Const XM102ZeroPT100Max As Integer = 6307
    Public Const XM102SpanPT100Min As Integer = 20833
    Public Const XM102SpanPT100Max As Integer = 21167

    '---------------------------XM112 Limit Configs------------------------------
    Public Const XM112SpanSAnalogCurr2Min As Integer = 27052
    Public Const XM112SpanSAnalogCurr2Max As Integer = 28174

    '------------------------Faixa de calibração XM152--------------------------------------------------
    '---------------------------XM152 Limit Configs------------------------------
    Public Const XM152ZeroPT100C0Min As Integer = 15620
    Public Const XM152ZeroPT100C0Max As Integer = 17268
    Public Const XM152ZeroPT100C1Min As Integer = 15620
    Public Const XM152ZeroPT100C1Max As Integer = 17268
    Public Const XM152ZeroPT100C2Min As Integer = 15620
    Public Const XM152ZeroPT100C2Max As Integer = 17268
    Public Const XM152ZeroPT100C3Min As Integer = 15620
    Public Const XM152ZeroPT100C3Max As Integer = 17268
    Public Const XM152ZeroPT100C4Min As Integer = 15620
    Public Const XM152ZeroPT100C4Max As Integer = 17268

    Public Const XM152SpanPT100C0Min As Integer = 9543
    Public Const XM152SpanPT100C0Max As Integer = 10352
    Public Const XM152SpanPT100C1Min As Integer = 9543
    Public Const XM152SpanPT100C1Max As Integer = 10352
    Public Const XM152SpanPT100C2Min As Integer = 9543
    Public Const XM152SpanPT100C2Max As Integer = 10352
    Public Const XM152SpanPT100C3Min As Integer = 9543
    Public Const XM152SpanPT100C3Max As Integer = 10352
    Public Const XM152SpanPT100C4Min As Integer = 9543
    Public Const XM152SpanPT100C4Max As Integer = 10352

    ''' <summary>
    ''' The XM152 mV zero band (45056..64512) is far wider than its span band (16118..16507).
    ''' </summary>
    Public Const XM152ZeromVC0Min As Integer = 45056
    Public Const XM152ZeromVC0Max As Integer = 64512
    Public Const XM152ZeromVC1Min As Integer = 45056
    Public Const XM152ZeromVC1Max As Integer = 64512
    Public Const XM152ZeromVC2Min As Integer = 45056
    Public Const XM152ZeromVC2Max As Integer = 64512
    Public Const XM152ZeromVC3Min As Integer = 45056
    Public Const XM152ZeromVC3Max As Integer = 64512
    Public Const XM152ZeromVC4Min As Integer = 45056
    Public Const XM152ZeromVC4Max As Integer = 64512

    Public Const XM152SpanmVC0Min As Integer = 16118
    Public Const XM152SpanmVC0Max As Integer = 16507
    Public Const XM152SpanmVC1Min As Integer = 16118
    Public Const XM152SpanmVC1Max As Integer = 16507
    Public Const XM152SpanmVC2Min As Integer = 16118
    Public Const XM152SpanmVC2Max As Integer = 16507
    Public Const XM152SpanmVC3Min As Integer = 16118
    Public Const XM152SpanmVC3Max As Integer = 16507
    Public Const XM152SpanmVC4Min As Integer = 16118
    Public Const XM152SpanmVC4Max As Integer = 16507


    '------------------------Faixa de calibração I210 e I210H------------------
    Public Const I210Zero10VMin As Integer = 91
    Public Const I210Zero10VMax As Integer = 94
    Public Const I210Zero5VMin As Integer = 177
    Public Const I210Zero5VMax As Integer = 184
    Public Const I210Zero100mVMin As Integer = 714
    Public Const I210Zero100mVMax As Integer = 738
    Public Const I210ZeroCurr0mAMin As Integer = 29
    Public Const I210ZeroCurr0mAMax As Integer = 31
    Public Const I210ZeroCurr4mAMin As Integer = 25268
    Public Const I210ZeroCurr4mAMax As Integer = 25307
    Public Const I210Span10VMin As Integer = 113926
    Public Const I210Span10VMax As Integer = 114367
    Public Const I210Span5VMin As Integer = 110341
    Public Const I210Span5VMax As Integer = 110707
    Public Const I210Span100mVMin As Integer = 39271
    Public Const I210Span100mVMax As Integer = 39539
    Public Const I210SpanCurr20mAMin As Integer = 126401
    Public Const I210SpanCurr20mAMax As Integer = 126500
    Public Const I210ZeroSpanSAnalogCurrMin As Integer = 27085
    Public Const I210ZeroSpanSAnalogCurrMax As Integer = 27302
    Public Const I210ZeroPT100Min As Integer = 6195
    Public Const I210ZeroPT100Max As Integer = 6242
    Public Const I210SpanPT100Min As Integer = 20846
    Public Const I210SpanPT100Max As Integer = 21026

    '------------------------Faixa de calibração XM210--------------------------------------------------

    Public Const XM210Zero10VMin As Integer = 2
    Public Const XM210Zero10VMax As Integer = 10
    Public Const XM210Zero5VMin As Integer = 2
    Public Const XM210Zero5VMax As Integer = 25
    Public Const XM210Zero88mVMin As Integer = 8
    Public Const XM210Zero88mVMax As Integer = 79
    Public Const XM210Zero44mVMin As Integer = 0
    Public Const XM210Zero44mVMax As Integer = 148

    Public Const XM210Span44mVMin As Integer = 29512
    Public Const XM210Span44mVMax As Integer = 29694

    Public Const XM210Span88mVMin As Integer = 31623
    Public Const XM210Span88mVMax As Integer = 31756
    Public Const XM210Span10VMin As Integer = 30909
    Public Const XM210Span10VMax As Integer = 31177
    Public Const XM210Span5VMin As Integer = 30902
    Public Const XM210Span5VMax As Integer = 31162

    ''' <summary>
    ''' Only channel 1 has a zero-current pair, while the span pairs for C1 to C16 are all
    ''' identical.
    ''' </summary>
    Public Const XM210ZeroCurr20mAC1Min As Integer = 2
    Public Const XM210ZeroCurr20mAC1Max As Integer = 24

    Public Const XM210SpanCurr20mAC1Min As Integer = 31573
    Public Const XM210SpanCurr20mAC1Max As Integer = 31897

    Public Const XM210SpanCurr20mAC2Min As Integer = 31573
    Public Const XM210SpanCurr20mAC2Max As Integer = 31897

    Public Const XM210SpanCurr20mAC3Min As Integer = 31573
    Public Const XM210SpanCurr20mAC3Max As Integer = 31897

    Public Const XM210SpanCurr20mAC4Min As Integer = 31573
    Public Const XM210SpanCurr20mAC4Max As Integer = 31897

    Public Const XM210SpanCurr20mAC5Min As Integer = 31573
    Public Const XM210SpanCurr20mAC5Max As Integer = 31897

    Public Const XM210SpanCurr20mAC6Min As Integer = 31573
    Public Const XM210SpanCurr20mAC6Max As Integer = 31897

    Public Const XM210SpanCurr20mAC7Min As Integer = 31573
    Public Const XM210SpanCurr20mAC7Max As Integer = 31897

    Public Const XM210SpanCurr20mAC8Min As Integer = 31573
    Public Const XM210SpanCurr20mAC8Max As Integer = 31897

    Public Const XM210SpanCurr20mAC9Min As Integer = 31573
    Public Const XM210SpanCurr20mAC9Max As Integer = 31897

    Public Const XM210SpanCurr20mAC10Min As Integer = 31573
    Public Const XM210SpanCurr20mAC10Max As Integer = 31897

    Public Const XM210SpanCurr20mAC11Min As Integer = 31573
    Public Const XM210SpanCurr20mAC11Max As Integer = 31897

    Public Const XM210SpanCurr20mAC12Min As Integer = 31573
    Public Const XM210SpanCurr20mAC12Max As Integer = 31897

    Public Const XM210SpanCurr20mAC13Min As Integer = 31573
    Public Const XM210SpanCurr20mAC13Max As Integer = 31897

    Public Const XM210SpanCurr20mAC14Min As Integer = 31573
    Public Const XM210SpanCurr20mAC14Max As Integer = 31897

    Public Const XM210SpanCurr20mAC15Min As Integer = 31573
    Public Const XM210SpanCurr20mAC15Max As Integer = 31897

    Public Const XM210SpanCurr20mAC16Min As Integer = 31573
    Public Const XM210SpanCurr20mAC16Max As Integer = 31897

    Public Const XM210ZeroPT100Min As Integer = 5177
    Public Const XM210ZeroPT100Max As Integer = 5211
    Public Const XM210SpanPT100Min As Integer = 17837
    Public Const XM210SpanPT100Max As Integer = 17891


    'database trab
    Public gstrAppPath As String = ""
    Public gstrAppPathDB As String = ""
    ''' <summary>
    ''' Assigned by sub_CriaDBTrab after it recreates Trab.mdb; Sub_AtualizaArray and
    ''' Sub_AskToSaveGraPh read from it.
    ''' </summary>
    Public gdbTrab As DAO.Database
    Public Const gcstTrab As String = "Trab"

    'database constante
    Public gdbConst As DAO.Database
    Public Const gcstExtMDB As String = ".mdb"
    Public Const gcstConst As String = "Constante"

    'database branco
    Public gdbBranco As DAO.Database
    Public Const gcstBranco As String = "Branco"


    Public gdbADLog As DAO.Database
    Public strADLogDBPath As String = ""

    Public gdbUsers As DAO.Database

    Public gstrEquip As String = ""

    Public gstrArquivoConfigAtual As String = ""
    Public gstrEquipConfigAtual As String = ""
    Public gstrENIP As String = ""

    Public Const gcsWorking As String = "Working"
    Public Const gcstTNInformation As String = "Information"
    Public Const gcstOffSetSerialPSM750A As Integer = 22222

    ''' <summary>
    ''' Read once, when the module is first initialised.
    ''' </summary>
    Public gcstINIAppName As String = My.Application.Info.ProductName
    Public gintFlagControl As Short

    Public gcstDNUntitled As String = "Untitled"

    Public gcstINIDeviceID As String

    Public gcstINIBaudRate As String
    Public gcstINIParity As String

    Public Const gcstExtINI As String = ".INI"
    Public Const gcstINIRS232 As String = "RS232"
    Public Const gcstINIRS485 As String = "RS485"
    Public Const gcstINIPort As String = "Port"
    Public Const gcstINITimeOutUser As String = "Time Out User"
    Public Const gcstINIConnecttype As String = "Connection Type"
    Public Const gcstINITimesOfRetry As String = "Times of Retry"
    Public Const gcstINIENAdd As String = "EN Address"
    Public Const gcstINIENIP As String = "EN IP"
    Public Const gcstINIENPort As String = "EN Port"
    Public Const gcstRTS_CTS_TimeOut As String = "RTS CTS TimeOut"
    Public Const gcstINIMonitorPeriod As String = "Monitor Period"
    Public Const gcstINIADLogPath As String = "ADLog.mdb File Path"
    Public Const gcstINIFileHistoryPath As String = "File History Path"
    Public Const gcstINIFileHistoryName As String = "File History Name"
    Public gstrFilePathLOG As String = ""


    Public gstrFileHistoryName As String()
    Public gstrFileHistoryPath As String()
    Public Const gstrEmptyDescr As String = "..."
    Public gArrayHist(,) As String
    Public gArrayScan() As String
    Public Const gcstMaxLength As Byte = 23
    Public Const gcstDrive As Byte = 3
    Public Const gcstAbbr As Byte = 3
    Public Const gcstTotalRecentFile As Byte = 4

    ''' <summary>
    ''' Backing field for the gblnCancelTransfData property. Because it is Public, code can bypass
    ''' the property, and both paths change the same value.
    ''' </summary>
    Public _blnCancelTransfData As Boolean = False

    Public ginSelectScreeen As Integer = 0

    Public gstrIP_InterfaceSel As String = ""

    Public gblnGeraArqCaliDM As Boolean = False


    Public gblnMDI_Loaded As Boolean

    ''' <summary>
    ''' VBFixedArray(1) describes a two-element array (indices 0 and 1), but the array itself stays
    ''' Nothing until Initialize runs its ReDim.
    ''' </summary>
    Public Structure Cnv2Bytes
        <VBFixedArray(1)> Public Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(1)
        End Sub
    End Structure

    ''' <summary>
    ''' Has no fixed-size attribute; Initialize gives Bytes four elements, 0 to 3, which matches the
    ''' length BitConverter produces for a Single.
    ''' </summary>
    Public Structure Cnv4Bytes
        Public Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(3)
        End Sub

    End Structure

    Public Structure CnvInteger
        Public intVar As Short
    End Structure

    Public Structure CnvSingle
        Public sngVar As Single
    End Structure

    ''' <summary>
    ''' An offset added to every base string ID: 0 selects Portuguese and 10000 selects English, so
    ''' GetStrings(137 + gintLanguage) looks up ID 137 or ID 10137.
    ''' </summary>
    Public gintLanguage As Integer = 0

    Public gblnComesFromUpdPSM As Boolean = False
    Public gintSenhaCalibDM310 As Integer = 0
    Public gintSenhaCalibKM710 As Integer = 0
    Public gintSenhaCalibXM101 As Integer = 0
    Public gintSenhaCalibI200 As Integer = 0
    Public gintSenhaCalibSD3000 As Integer = 0
    Public gintSenhaCalibIM111 As Integer = 0
    Public gintSenhaCalibI210 As Integer = 0
    Public gintSenhaCalibXM112 As Integer = 0
    Public gintSenhaCalibXJ102 As Integer = 0
    Public gintSenhaCalibXM152 As Integer = 0

    Public gintENGDP_XJ102 As Integer = 0
    Public gblnIsUserEscaleTrend As Boolean = False

    Public gblnIsChanged As Boolean = False

    Public Structure strTrendFile
        'Describes a Trend File. gstructDadosTrend.strPathFileHistoricoTrend = Path of the current trendfile
        'gstructDadosTrend.sintHistoricoSequencia"= current sequence number of the trend file
        'gstructDadosTrend.sintSizeSequencia = number of points captured in the current trendfile

        Public strPathFileHistoricoTrend As String
        Public sintHistoricoSequencia As Integer
        Public sintSizeSequencia As Integer
    End Structure

    ''' <summary>
    ''' The single shared instance of strTrendFile that the trend code works with.
    ''' </summary>
    Public gstructDadosTrend As strTrendFile



    Public gstrEscalaY As gtypEscalaY


    Public gStrBlnTrendGrid As gtypGridTrend


    Public DefColorError As System.Drawing.Color = System.Drawing.Color.OrangeRed
    Public DefColorOK As System.Drawing.Color = System.Drawing.Color.GreenYellow

    Public Structure gtypEscalaY
        'Scales used for the trends
        Dim ValoMaxY As Integer
        Dim ValorMinY As Integer
        Dim QtdeDivY As Integer
    End Structure

    Public Structure gtypGridTrend
        Dim GridX As Boolean
        Dim GridY As Boolean
    End Structure

    Public Structure gtypSetChart
        Dim Varredura As Integer
        Dim PontosJanela As Integer
        Dim VerMarcador As Boolean
        Dim VerValor As Boolean
        Dim TipoChart As String
        Dim TipoEscala As Integer
        Dim EsUsVMaxY As Decimal
        Dim EsUsVMinY As Decimal
        Dim EsUsDivY As Decimal
        Dim VerGridX As Boolean
        Dim VerGridY As Boolean
        Dim TPontosHis As Integer
        Dim PlotPontoInicial As Integer
        Dim PlotPontoFinal As Integer
        Dim CorFundo As System.Drawing.Color
    End Structure

    Public gstrucChart As gtypSetChart

    ''' <summary>
    ''' Filled by Sub_GetDBLinguagemUsingADO and searched by GetStrings by its ID column.
    ''' </summary>
    Public gdtLinguagem As New DataTable

    ''' <summary>
    ''' Rebuilt by Sub_AtualizaArray; each slot index equals the Indice column of a TelasDef row.
    ''' </summary>
    Public gstrucPropTela() As typPropTela
    Public gstrCopyTelaControl As String = ""
    Public Structure typPropTela
        Dim sstrNomeTela As String
        Dim sstrDescTela As String
        Dim frmTela As Form
        Dim run As Boolean
    End Structure

    Public Structure DataCurrent
        Dim ID As Integer
        Dim IP As String
        Dim Mac As String
        Dim Mask As String
        Dim BR As Short
        Dim TimeOut As Integer
        Dim Parity As Short
        Dim serial As Integer
        Dim FirmV As FirmVersion
        Dim EndInit As Integer
        Dim EndFinal As Integer
        Dim FlagByPass As Integer
        Dim Gateway As String
        Dim OffsetCmd As Long
    End Structure
    Public Structure FirmVersion
        Dim Major As Short
        Dim Minor As Short
        Dim Revision As Short
    End Structure
    ''' <summary>
    ''' Declared with bounds (3, 0), which gives four rows of a single column.
    ''' </summary>
    Public typDataCurrent(3, 0) As DataCurrent

    Public gstrucSelectedControl As typSelectedControl
    Public Structure typSelectedControl
        Dim sintTipoControl As Integer
        Dim sintInstancia As Integer
        Dim Tela As Integer
    End Structure

    Public gStrParamCanal() As gtypPrmCanal
    Public Structure gtypPrmCanal
        Dim TipoSensor As Integer

        Dim Offset As Decimal
        Dim PDecimal As Integer     'Ponto Decimal
        Dim IndicMin As Decimal    'Range inferior de indicação
        Dim IndicMax As Decimal    'Range superior de indicação
        Dim Alarme_1 As Integer     'Tipo de acionamento do Alarme
        Dim Alarme_2 As Integer     'Tipo de acionamento do Alarme
        Dim Tipo_Retrans_PV As Integer       'Indexado(VP ou TR)
        Dim Tipo_Retrans_LHigh As Decimal    'Limite High - Retransmissora
        Dim Tipo_Retrans_LLow As Decimal     'Limite Low - Retransmissora
        Dim Retrans_AutoOuLocal As Integer   'Indexado(Auto ou Local)
        Dim Canal_Inicial As Integer         'Indexado(Canal1, Canal2)
        Dim Tempo_Varredura As Integer      'Tempo de varredura geral
        Dim Modo_Rele As Integer 'Modo de operação do rele
    End Structure

    Public gStrParamAlarm(,) As gytpPrmAlarme
    Public Structure gytpPrmAlarme
        Dim Histerese As Decimal
        Dim CondAlarme As Integer
        Dim Espera As Integer
        Dim SetPoint As Decimal
    End Structure

    Public gintIndexNode As Short

    Public Structure strPrmLeitura
        Dim valor As Single
        Dim datatime As Date
    End Structure

    Public frmGeneralCalibration As Form

    Public Structure gtypeMessageError
        Dim MessageError As String
        Dim Dica As String
        Dim TipoAction As Integer
    End Structure

    ''' <summary>
    ''' Filled by Mod_ShowFormMessageError each time, before frmMessageError is shown or focused.
    ''' </summary>
    Public gstrMessageError As gtypeMessageError

    ''' <summary>
    ''' frmMain is shown first and the splash after it, so the splash opens above the main form.
    ''' Refresh paints the splash at once, because no message loop runs until Application.Run
    ''' starts. That loop ends when frmMain closes.
    ''' </summary>
    Public Sub Main()
        frmMain.Show()
        frmSplash.Show()
        frmSplash.Refresh()
        Application.Run(frmMain)
    End Sub

    ''' <summary>
    ''' Wraps _blnCancelTransfData with no added logic, so reading or writing either one gives the
    ''' same result.
    ''' </summary>
    Public Property gblnCancelTransfData() As Boolean
        Get
            Return _blnCancelTransfData
        End Get
        Set(ByVal value As Boolean)
            _blnCancelTransfData = value
        End Set
    End Property

#Region "Conversão de valores"
    ''' <summary>
    ''' BitConverter uses the machine's byte order. On little-endian hardware, byte 0 of the
    ''' four-byte result is the lowest byte of the float.
    ''' </summary>
    Public Function FunBln_Convert_FloatTo4Bytes(ByVal psngValue As Single, ByRef pByte() As Byte) As Boolean
        pByte = BitConverter.GetBytes(psngValue)
    End Function

    ''' <summary>
    ''' Reads bytes 0 to 3 in the machine's byte order. An array shorter than four bytes makes
    ''' BitConverter throw.
    ''' </summary>
    Public Function FunBln_Convert_4BytesToFloat(ByVal bytes() As Byte, ByRef psngValue As Single) As Boolean
        psngValue = BitConverter.ToSingle(bytes, 0)
    End Function
#End Region

#Region "Atualiza o array de telas"
    ''' <summary>
    ''' Clears the screen table, then rebuilds it from TelasDef sorted by Indice. If TelasDef is
    ''' empty, gstrucPropTela stays Nothing.
    ''' </summary>
    Public Sub Sub_AtualizaArray()
        gstrucPropTela = Nothing
        Dim rsTelas As DAO.Recordset
        Dim strSql As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        rsTelas = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsTelas.EOF Then
            Do While Not rsTelas.EOF
                Dim blnRun As Boolean
                Dim intIndice As Integer
                Dim strComentario As String
                Dim strNome As String = CStr(rsTelas.Fields("Nome").Value)
                intIndice = CInt(rsTelas.Fields("Indice").Value)
                strComentario = CStr(rsTelas.Fields("Comentario").Value)
                blnRun = CBool(rsTelas.Fields("Run").Value)
                ' Rows arrive in ascending Indice order, so each ReDim Preserve grows the array or
                ' keeps its size. Rows with indices 0, 2 and 5 end with six slots, and slots 1, 3
                ' and 4 keep default values. A repeated Indice overwrites the earlier row's slot.
                ReDim Preserve gstrucPropTela(intIndice)
                ' Every slot points at the same frmScreen default instance; slots differ only in
                ' name, description and run flag.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNome
                gstrucPropTela(intIndice).sstrDescTela = strComentario
                gstrucPropTela(intIndice).run = blnRun
                rsTelas.MoveNext()
            Loop
        End If
        rsTelas.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Works on bits of gintOnLineStatus. Nothing changes unless the online bit is set; otherwise
    ''' the animation bit is set or cleared, and all other bits are left as they were.
    ''' </summary>
    Public Sub Sub_RunAnimation(ByVal pblnActive As Boolean)
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If
        If pblnActive Then
            gintOnLineStatus = gintOnLineStatus Or gcstOLAnimation
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLAnimation
        End If
    End Sub

#Region "Carrega a linguagem"
    ''' <summary>
    ''' The key is read without write access. A missing key or "linguagem" value converts to 0,
    ''' which marks a first run.
    ''' </summary>
    Public Sub Sub_GetLanguage()
        'Carrega informação da linguagem da chave de registro
        Dim intLanguage As Integer
        intLanguage = CType(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\LANNETOR\SellaTra", "linguagem", Nothing), Integer)
        If intLanguage = 0 Then
            'Por padrão coloca o idioma 1 - Portugues, '@ By default it sets the language 1 - Portuguese
            'ou seja, se não tem essa chave(linguagem) é por que é a primeira vez que entra no software. '@ That is, if the key (language) is missing, it is the first time you enter in the software.
            Try
                My.Computer.Registry.LocalMachine.CreateSubKey("Software\LANNETOR\SellaTra").SetValue("linguagem", "1")
            Catch ex As UnauthorizedAccessException
            Catch ex As System.Security.SecurityException
            End Try
        End If
        ' Reads the key again so that the switch below sees the value just written. If that write
        ' was refused, the value is still 0 and the Case Else branch applies.
        intLanguage = CType(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\LANNETOR\SellaTra", "linguagem", Nothing), Integer)

        ' Each branch sets the string ID offset and passes opposite third arguments for the two
        ' language menu items, with False going to the item of the language now in use.
        Select Case intLanguage
            Case 1 'Portugues
                gintLanguage = 0
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)


            Case 2 'English
                gintLanguage = 10000
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' Any value other than 1 or 2, including the 0 left by a failed write, falls back to
            ' the Portuguese settings.
            Case Else

                gintLanguage = 0
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Select

    End Sub
#End Region

#Region "Carrega informação da Linguagem"
    ''' <summary>
    ''' Loads the whole Linguagem table, sorted by ID, into the shared gdtLinguagem. pblnIsError
    ''' reports the outcome, and pstrErrorMessage is set only when an error occurs.
    ''' </summary>
    Public Sub Sub_GetDBLinguagemUsingADO(ByRef pblnIsError As Boolean, ByRef pstrErrorMessage As String)

        Dim sqlADOConn_Linguagem As New OleDb.OleDbConnection
        Dim sqlADOCmd_Linguagem As New OleDb.OleDbCommand
        Dim sqlADOAdap_Linguagem As New OleDb.OleDbDataAdapter

        ' Clearing first stops a reload from appending a second copy of every row to the table.
        gdtLinguagem.Clear()
        On Error GoTo Err
        ' Uses the Jet 4.0 OLE DB provider on Linguagem.mdb in the application folder, which
        ' relies on gstrAppPath ending with a separator.
        sqlADOConn_Linguagem.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPath & "Linguagem.mdb"
        sqlADOCmd_Linguagem.Connection = sqlADOConn_Linguagem

        sqlADOCmd_Linguagem.CommandText = "Select * From Linguagem  ORDER BY ID ASC ;"
        sqlADOAdap_Linguagem.SelectCommand = sqlADOCmd_Linguagem

        ' DataAdapter.Fill opens the closed connection itself and closes it again afterwards, so
        ' the connection is never opened explicitly here.
        sqlADOAdap_Linguagem.Fill(gdtLinguagem)
        sqlADOConn_Linguagem.Close()
        sqlADOCmd_Linguagem.Dispose()

        pblnIsError = False

        Exit Sub
' Any failure in the steps above jumps here. Rows that Fill had already added before the failure
' stay in gdtLinguagem.
Err:
        pblnIsError = True
        pstrErrorMessage = Err.Description

        sqlADOConn_Linguagem.Close()
        sqlADOCmd_Linguagem.Dispose()

    End Sub
#End Region

#Region "Verifica tela aberta"
    '@ Checks open screen
    Public Function MGE_CheckIsFormOpened(ByVal pstrForm As String) As Boolean
        ' The name comparison ignores case, so "FRMMAIN" matches a form named frmMain. The first
        ' match ends the search.
        Dim ofrmTemp As Form
        MGE_CheckIsFormOpened = False
        For Each ofrmTemp In My.Application.OpenForms
            If String.Compare(ofrmTemp.Name, pstrForm, True) = 0 Then
                MGE_CheckIsFormOpened = True
                Exit Function
            End If
        Next ofrmTemp
    End Function
#End Region

#Region "Pega o nome da form aberta"
    '@ Get the name of the form open
    Public Function MGE_GetFormOpened(ByVal pstrForm As String) As Form
        ' Unlike MGE_CheckIsFormOpened, this uses a case-sensitive = comparison. It returns the
        ' first open form whose name matches exactly, or Nothing.
        Dim ofrmTemp As Form
        MGE_GetFormOpened = Nothing
        For Each ofrmTemp In My.Application.OpenForms
            If ofrmTemp.Name = pstrForm Then
                MGE_GetFormOpened = ofrmTemp
                Exit Function
            End If
        Next ofrmTemp
    End Function
#End Region

    ''' <summary>
    ''' The span as hh:mm:ss for the charts' length box, with whole days counted into the hours:
    ''' 1 day 2 h 15 min gives 26:15:00.
    ''' </summary>
    Public Function FunStrDuracao(ByVal pSpan As TimeSpan) As String
        Return Format(Int(pSpan.TotalHours), "00") & ":" & Format(pSpan.Minutes, "00") & ":" & Format(pSpan.Seconds, "00")
    End Function

    '@ Hex SHA-256 digest of a text, for passwords the code compares without holding them
    Public Function Sha256Hex(ByVal s As String) As String
        ' BitConverter.ToString gives byte pairs joined by dashes, such as "AB-CD". Removing the
        ' dashes and lower-casing gives 64 lowercase hex characters for the 32-byte digest of the
        ' UTF-8 text.
        Return BitConverter.ToString(System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(s))).Replace("-", "").ToLower()
    End Function

#Region "Pega nome da string salvo na memoria do usuario"
    '@ Get the name of the string saved in memory user
    Public Function GetStrings(ByVal pintIndex As Integer) As String
        ' Finds the row whose ID equals pintIndex through a DataTable filter expression of the
        ' form "ID = 137", and returns its String column.
        On Error GoTo Err
        Dim stra As String
        stra = "ID = " & pintIndex & ""
        Dim po_Rows() As DataRow
        po_Rows = gdtLinguagem.Select(stra)

        ' When no row matches, po_Rows is empty and indexing element 0 raises an error. The
        ' handler then shows it in a message box and the function returns Nothing.
        GetStrings = CType(po_Rows(0).Item("String"), String)

        Exit Function
Err:

        MsgBox("Error: " & Err.Description, MsgBoxStyle.Critical)
    End Function
#End Region

#Region "Centraliza um form em um container"
    ''' <summary>
    ''' Positions and sizes a form relative to a container form through SetBounds. pblnMoveLeft and
    ''' pblnMoveTop choose which axes are centred. Only the unscaled path is handled, so with
    ''' pblnScale True the form is left as it is.
    ''' </summary>
    Public Sub MvcsSub_CenterControl(ByRef pctlControl As System.Windows.Forms.Form, ByRef pctlContainer As System.Windows.Forms.Form, _
                                     ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, ByVal pblnScale As Boolean, _
                                     Optional ByVal psglWidth As Object = Nothing, Optional ByVal psglHeight As Object = Nothing)

        Dim sglLeft As Single
        Dim sglTop As Single

        ' A container placed partly off screen gets its origin clamped to 0 before it is used as
        ' the centring offset.
        If pctlContainer.Left < 0 Then
            sglLeft = 0
        Else
            sglLeft = pctlContainer.Left
        End If

        If pctlContainer.Top < 0 Then
            sglTop = 0
        Else
            sglTop = pctlContainer.Top
        End If

        ' When no width or height is given, the control keeps its current size.
        If IsNothing(psglWidth) Then
            psglWidth = pctlControl.Width
        End If

        If IsNothing(psglHeight) Then
            psglHeight = pctlControl.Height
        End If


        If Not pblnScale Then
            'Now center the control.
            If pblnMoveLeft And pblnMoveTop Then
                If pctlContainer.Width > pctlControl.Width And pctlContainer.Height > pctlControl.Height Then
                    ' Centres inside the container's outer bounds, offset by its clamped origin. A
                    ' container at (100, 50) sized 800x600 with a 400x300 form puts the form at
                    ' (300, 200). CType to Integer rounds half to even, so 199.5 becomes 200.
                    pctlControl.SetBounds(CType(sglLeft + (pctlContainer.Width - pctlControl.Width) / 2, Integer), CType(sglTop + (pctlContainer.Height - pctlControl.Height) / 2, Integer), CType(psglWidth, Integer), CType(psglHeight, Integer))
                Else
                    ' The form does not fit on both axes. It is first placed at the container's
                    ' left and top with the requested size, then centred on whichever axis still
                    ' fits.
                    pctlControl.SetBounds(CType(sglLeft, Integer), pctlContainer.Top, CType(psglWidth, Integer), CType(psglHeight, Integer))
                    If pctlContainer.Width > pctlControl.Width Then
                        pctlControl.SetBounds(CType(sglLeft + (pctlContainer.Width - pctlControl.Width) / 2, Integer), pctlContainer.Top, pctlControl.Width, pctlControl.Height)
                    End If
                    If pctlContainer.Height > pctlControl.Height Then
                        pctlControl.SetBounds(pctlControl.Left, CType(sglTop + (pctlContainer.Height - pctlControl.Height) / 2, Integer), pctlControl.Width, pctlControl.Height)
                    End If
                End If
            ElseIf pblnMoveLeft Then
                If pctlContainer.Width > pctlControl.Width Then
                    ' Horizontal-only centring measures from 0 rather than from the container's
                    ' Left, so it suits a form held inside the container.
                    pctlControl.SetBounds(CType((pctlContainer.Width - pctlControl.Width) / 2, Integer), pctlControl.Top, CType(psglWidth, Integer), CType(psglHeight, Integer))
                End If
            ElseIf pblnMoveTop Then
                If pctlContainer.Height > pctlControl.Height Then
                    pctlControl.SetBounds(pctlControl.Left, CType((pctlContainer.Height - pctlControl.Height) / 2, Integer), CType(psglWidth, Integer), CType(psglHeight, Integer))
                End If
            Else
                ' With neither axis selected, the form only takes the requested size.
                pctlControl.SetBounds(pctlControl.Left, pctlControl.Top, CType(psglWidth, Integer), CType(psglHeight, Integer))

            End If
        End If
    End Sub
#End Region

#Region "Pede para salvar grafico"
    '@ Asks to save the chart data
    Public Sub Sub_AskToSaveGraPh()
        'Metodo solicitado pelo software menu/arquivo/salvar, é irar salvar a tela ativada
        Dim j As Integer = 0
        ' Saves the current equipment's chart table to a user-chosen .his file, which is itself an
        ' Access database produced by compacting a temporary copy, and then empties the table.
        ' Answering No to the question empties the table without saving. Cancelling the file
        ' dialog, or any failure, leaves the rows in place.
        Dim grfg As String = "", TemPath As String = "", ofile As String
        Dim strDBPathSource As String = ""
        Dim frm As Object
        Dim StrTabela As String = "", strAQR As String = ""
        Dim saveFileDialog1 As SaveFileDialog
        Dim blnKeepOpen As Boolean = False
        Dim intIDEquip As Integer = 0, strNomeEquip As String = ""
        Dim dbBrwse As DAO.Database
        Dim s As String = ""
        saveFileDialog1 = New SaveFileDialog

        ' The equipment ID picks both the source table and the form that owns the dialog. ID 3
        ' has no chart table, as an ID with no case.
        Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)
        ' frm becomes the owner window of the save dialog, so the dialog opens over the chart form
        ' that belongs to the equipment.
        frm = Nothing
        Select Case intIDEquip
            Case 1, 5, 6 '@ IM111, XJ102, XM152
                StrTabela = strNomeEquip & "_Grafico"
                frm = frmVBChart

            Case 2 '@ KM710
                StrTabela = strNomeEquip & "_Grafico"
                frm = frmVBChart

            Case 3 '@ XM210
                MsgBox(GetStrings(387 + gintLanguage), MsgBoxStyle.Critical)
                Exit Sub

            Case 4 '@ PSM750A
                StrTabela = "PSM750A_Grafico"
                frm = frmVBChartPSM750A

            Case Else
                MsgBox(GetStrings(387 + gintLanguage), MsgBoxStyle.Critical)
                Exit Sub
        End Select
        ' The table name is bracketed because it is built from the equipment name, which might
        ' contain characters that Jet SQL would not accept bare.
        strAQR = "SELECT * FROM [" & StrTabela & "] ;"
        Dim Rst As DAO.Recordset
        Rst = gdbTrab.OpenRecordset(strAQR, DAO.RecordsetTypeEnum.dbOpenDynaset)

        '@ Only when records were found
        If Not Rst.EOF Then

            'Pede a confirmação de salvamento
            '@ Asks for confirmation to save
            If MsgBox(GetStrings(137 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    saveFileDialog1.InitialDirectory = gstrAppPath & gcsWorking
                    saveFileDialog1.Filter = "Files (*.his)|*.his"
                    saveFileDialog1.Title = GetStrings(138 + gintLanguage)

                    ' Everything below runs only after the user confirms a file name; cancelling
                    ' skips both the copy and the delete.
                    If (saveFileDialog1.ShowDialog(frm) = DialogResult.OK) Then
                        ofile = saveFileDialog1.FileName
                        ' The temporary database dbHistTemp.mdb in the application folder receives
                        ' a copy of the chart table under the same name.
                        Call ModSub_CriaBancoDeDados(gstrAppPath, "dbHistTemp", True, blnKeepOpen)
                        dbBrwse = DAODBEngine_definst.OpenDatabase(gstrAppPath & "dbHistTemp.mdb")
                        Call ModSub_CopiaTabela(StrTabela, gdbTrab, dbBrwse, gstrAppPath, "dbHistTemp.mdb", StrTabela)
                        strDBPathSource = gstrAppPath & "dbHistTemp.mdb"
                        TemPath = ofile
                        ' Dir returns only the file name, such as "run1.his", so it is compared
                        ' without case against the last segment of the chosen path to find out
                        ' whether the file already exists.
                        grfg = Dir(TemPath, FileAttribute.Normal)
                        Dim strscan() As String
                        strscan = ofile.Split("\"c)
                        j = strscan.GetUpperBound(0)
                        s = strscan(j)
                        If StrComp(grfg, s, CompareMethod.Text) = 0 Then
                            ' CompactDatabase cannot write over an existing file, so any old file
                            ' at the target path is deleted first.
                            Kill(TemPath)
                        End If
                        ' The temporary database must be closed before it can be compacted to the
                        ' target file.
                        dbBrwse.Close()
                        dbBrwse = Nothing
                        DAODBEngine_definst.CompactDatabase(strDBPathSource, TemPath)
                        ' The working table is emptied only after the compact has succeeded, since
                        ' an exception in any earlier step jumps to the Catch block.
                        gdbTrab.Execute("Delete * From [" & StrTabela & "] ;")

                    End If
                Catch ex As Exception
                    ' Closes the temporary database if it was opened, then reports the failure;
                    ' the chart rows stay in gdbTrab.
                    If dbBrwse IsNot Nothing Then
                        dbBrwse.Close()
                        dbBrwse = Nothing
                    End If
                    MsgBox(GetStrings(388 + gintLanguage), MsgBoxStyle.Information)
                End Try
            Else
                ' The user declined to save, so the rows are discarded.
                gdbTrab.Execute("Delete * From [" & StrTabela & "] ;")
            End If
        End If

        ' The recordset was opened only to test for rows, and is closed on every path that reaches
        ' this point.
        Rst.Close()

    End Sub
#End Region


#Region "Registra um messagebox de error em um arquivo"
    '@Registering a messagebox error in a file
    Public Sub Mod_SubRegistraLogError(ByVal pstrPrintTxt As String)
        ' Appends one line to SellaTraLogError.txt in gstrAppPath, for example "[date][time] -
        ' text". Date and time use the current culture format. The file is opened shared, so other
        ' writers can append at the same time.
        Dim lngArqHandle As Integer = 0
        Dim strLogData As String = ""

        ' Today and TimeOfDay are formatted separately through the current culture, so the format
        ' of the stamp depends on the machine's settings.
        strLogData = "[" & Today & "][" & TimeOfDay & "] - "

        'get free file handle

        lngArqHandle = FreeFile()

        'open the file

        FileOpen(lngArqHandle, gstrAppPath & "SellaTraLogError.txt", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)

        'copy the keys to the file

        PrintLine(lngArqHandle, strLogData & pstrPrintTxt)

        'close the file

        FileClose(lngArqHandle)
    End Sub
#End Region

    ''' <summary>
    ''' Closes every MDI child of frmMain except the one named pstrForm. The name test ignores case,
    ''' and a name that matches no child closes them all.
    ''' </summary>
    Public Sub sub_CloseFormsAbertos(ByVal pstrForm As String)
        'Fecha seções que estejam abertas para que possa carregar a nova seção '@ Closes sections that are open so you can load the new section
        Dim ChildForm As Form
        ' MdiChildren returns an array built at that moment, so closing children inside the loop
        ' does not disturb the iteration.
        For Each ChildForm In frmMain.MdiChildren
            If StrComp(ChildForm.Name, pstrForm, CompareMethod.Text) <> 0 Then
                ChildForm.Close()
            End If
        Next
    End Sub

#Region "Cria banco de dados DBTrab"
    Public Sub sub_CriaDBTrab()

        ' Recreates Trab.mdb as a fresh copy of Branco.mdb and opens it as gdbTrab. Any error
        ' shows a message and leaves gdbTrab unchanged.
        Dim strADFile As String = "", strTrabFileFrom As String = "", strTrabFile As String = "", strSw As String
        Dim strOper As String = "", strAbort As String = "", strAbortNo As String = "", strLog As String = "", strLogo As String = ""
        Dim str16 As String = "", str132 As String = "", str16N As String = "", StrIndex As String = ""
        On Error GoTo Err
        strSw = "1"
        ' Dir returns the bare file name when Trab.mdb exists, and the comparison below relies on
        ' that.
        strTrabFile = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)
        '@ Kill DBTrab
        strSw = "2"
        If StrComp(strTrabFile, "Trab.mdb", CompareMethod.Text) = 0 Then
            ' Removing the old file is required, because CompactDatabase fails when its
            ' destination already exists.
            Kill(gstrAppPathDB & "Trab.mdb")
        End If
        strSw = "3"
        strTrabFileFrom = gstrAppPathDB & "Branco.mdb"
        ' Compacting Branco.mdb into Trab.mdb acts as the copy step, giving the working database
        ' the same tables as the template.
        strTrabFile = gstrAppPathDB & "Trab.mdb"
        '@ Compacts the Copy of the Trab.mdb When recreating the database for functioning
        DAODBEngine_definst.CompactDatabase(strTrabFileFrom, strTrabFile)
        strSw = "4"
        ' Every later gdbTrab user depends on this assignment having succeeded.
        gdbTrab = DAODBEngine_definst.OpenDatabase(strTrabFile)
        Exit Sub
Err:
        ' Runtime error 55 is the VB "file already open" error; it gets its own message, and every
        ' other error shows its description.
        If Err.Number = 55 Then
            MsgBox(GetStrings(402 + gintLanguage) & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        Else
            MsgBox(Err.Description & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Fills gstrMessageError, then shows frmMessageError or brings it to the front, and sets its
    ''' caption by action type. Every call also writes string 408 to the error log, whatever the
    ''' action type.
    ''' </summary>
    Public Sub Mod_ShowFormMessageError(ByVal pstrMessageError As String, ByVal pstrDica As String, ByVal pintTipoAction As String)
        gstrMessageError.MessageError = pstrMessageError
        gstrMessageError.Dica = pstrDica
        ' The action type arrives as a String and is converted with CType, so text that is not
        ' numeric raises a conversion error here.
        gstrMessageError.TipoAction = CType(pintTipoAction, Integer)
        If Not MGE_CheckIsFormOpened("frmMessageError") Then
            frmMessageError.Show()
        Else
            frmMessageError.Focus()
        End If
        ' The offline button is made visible on every call, so a button hidden by an earlier KM710
        ' call comes back for later types.
        frmMessageError.cmdOffline.Visible = True
        Select Case pintTipoAction

            Case 2 'Simulação

                '@ Simulation
                frmMessageError.Text = GetStrings(408 + gintLanguage) & " " & VB6.Format(Date.Now, "d/M/yy hh:mm:ss")

            Case 3 'Configuração KM710

                '@ Configuration KM710
                frmMessageError.Text = "Configuração KM710 "
                ' Only the KM710 configuration case hides the offline button.
                frmMessageError.cmdOffline.Visible = False

            Case 4 'DL-200
                frmMessageError.Text = "Configuração DL-200 "
        End Select
        ' The log receives the localized text of ID 408, not the message or tip passed in.
        Mod_SubRegistraLogError(GetStrings(408 + gintLanguage))
    End Sub


    ''' <summary>
    ''' A late-bound counterpart of MvcsSub_CenterControl that moves the control with Move. The
    ''' control and container objects must expose Left, Top, Width, Height and Move, plus ScaleWidth
    ''' and ScaleHeight when pblnScale is True. The members are resolved only at run time.
    ''' </summary>
    Public Sub Mod_AjustaForm(ByRef pctlControl As Object, ByRef pctlContainer As Object, _
                              ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, _
                              ByVal pblnScale As Boolean, Optional ByVal psglWidth As Object = Nothing, _
                              Optional ByVal psglHeight As Object = Nothing)

        Dim sglLeft As Single
        Dim sglTop As Single

        ' Negative container origins are clamped to 0, as in MvcsSub_CenterControl.
        If pctlContainer.Left < 0 Then
            sglLeft = 0
        Else
            sglLeft = pctlContainer.Left
        End If

        If pctlContainer.Top < 0 Then
            sglTop = 0
        Else
            sglTop = pctlContainer.Top
        End If

        If IsNothing(psglWidth) Then
            psglWidth = pctlControl.Width
        End If

        If IsNothing(psglHeight) Then
            psglHeight = pctlControl.Height
        End If


        If Not pblnScale Then
            'Now center the control.
            If pblnMoveLeft And pblnMoveTop Then
                If pctlContainer.Width > pctlControl.Width And pctlContainer.Height > pctlControl.Height Then
                    pctlControl.Move((sglLeft + (pctlContainer.Width - pctlControl.Width) / 2),
                     (sglTop + (pctlContainer.Height - pctlControl.Height) / 2),
                     psglWidth,
                    psglHeight)

                Else
                    ' Two-argument Move calls below change only the position and keep the size set
                    ' by this first call.
                    pctlControl.Move(sglLeft, pctlContainer.Top, psglWidth, psglHeight)
                    If pctlContainer.Width > pctlControl.Width Then
                        pctlControl.Move((sglLeft + (pctlContainer.Width - pctlControl.Width) / 2),
                                         pctlContainer.Top)
                    End If

                    If pctlContainer.Height > pctlControl.Height Then
                        pctlControl.Move(pctlControl.Left, (sglTop + (pctlContainer.Height - pctlControl.Height) / 2))
                    End If
                End If
            ElseIf pblnMoveLeft Then
                If pctlContainer.Width > pctlControl.Width Then
                    pctlControl.Move((pctlContainer.Width - pctlControl.Width) / 2, pctlControl.Top, psglWidth,
                                     psglHeight)
                End If
            ElseIf pblnMoveTop Then
                If pctlContainer.Height > pctlControl.Height Then
                    pctlControl.Move(pctlControl.Left, (pctlContainer.Height - pctlControl.Height) / 2, psglWidth, psglHeight)
                End If
            Else
                pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
            End If
        Else
            ' In scale mode, centring uses the container's inner ScaleWidth and ScaleHeight and
            ' adds no container offset. A 600x400 scale area with a 200x100 control places the
            ' control at (200, 150).
            If pblnMoveLeft And pblnMoveTop Then
                If pctlContainer.ScaleWidth > pctlControl.Width And pctlContainer.ScaleHeight > pctlControl.Height Then
                    pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, (pctlContainer.ScaleHeight - pctlControl.Height) / 2, psglWidth, psglHeight)
                Else
                    pctlControl.Move(sglLeft, pctlContainer.Top, psglWidth, psglHeight)
                    If pctlContainer.ScaleWidth > pctlControl.Width Then
                        pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlContainer.Top)
                    End If
                    If pctlContainer.ScaleHeight > pctlControl.Height Then
                        pctlControl.Move(pctlControl.Left, (pctlContainer.ScaleHeight - pctlControl.Height) / 2)
                    End If
                End If
            ElseIf pblnMoveLeft Then
                If pctlContainer.ScaleWidth > pctlControl.Width Then
                    pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlControl.Top, psglWidth, psglHeight)
                End If
            ElseIf pblnMoveTop Then
                If pctlContainer.ScaleHeight > pctlControl.Height Then
                    pctlControl.Move(pctlControl.Left, (pctlContainer.ScaleHeight - pctlControl.Height) / 2, psglWidth, psglHeight)
                End If
            Else
                pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
            End If
        End If
    End Sub

#Region "Atualiza Banco de Dados com Informações dos Canais "
    ''' <summary>
    ''' Finds the XM210 alarm configuration form among the open forms and, if its channel panel is
    ''' visible, saves the current channel through that form.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalXM210()
        Dim ofrmTemp As Form
        For Each ofrmTemp In My.Application.OpenForms
            Select Case ofrmTemp.Name
                Case "frmXm210AlarmeConfig"
                    ' The calls go through the frmXm210AlarmeConfig default instance rather than
                    ' the matched loop variable, so they reach the same form only when that open
                    ' form is the default instance.
                    With frmXm210AlarmeConfig
                        If frmXm210AlarmeConfig.panelConfigCanal.Visible = True Then
                            .FunBlnSalvarBDDadosCanal(CType(.fintCanal, Short))
                        End If

                    End With

            End Select
        Next ofrmTemp
    End Sub


    ''' <summary>
    ''' Same as Mod_AtualizaDBCanalXM210, but for the Ethernet variant's configuration form.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalXM210ETH()
        Dim ofrmTemp As Form
        For Each ofrmTemp In My.Application.OpenForms
            Select Case ofrmTemp.Name
                Case "frmXM210ETHAlarmeConfig"
                    With frmXM210ETHAlarmeConfig
                        If frmXM210ETHAlarmeConfig.panelConfigCanal.Visible = True Then
                            .FunBlnSalvarBDDadosCanal(CType(.fintCanal, Short))
                        End If

                    End With

            End Select
        Next ofrmTemp
    End Sub
#End Region

#Region "Atualiza Banco de Dados com Informações dos Canais "
    ''' <summary>
    ''' Unlike the XM210 routines, this saves the KM710 configuration whenever the form is open,
    ''' with no panel check.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalKM710()
        Dim ofrmTemp As Form
        For Each ofrmTemp In My.Application.OpenForms
            Select Case ofrmTemp.Name
                Case "frmKM710_ConfigR"
                    With frmKM710_ConfigR
                        .FunBlnSalvarConfigDB_KM710()
                    End With

            End Select
        Next ofrmTemp
    End Sub
#End Region

    ''' <summary>
    ''' Adds the axis scroll tool that makes a chart's scrollbar follow the mouse, unless the chart's
    ''' controller already holds one. The charts call this on every range change and reload.
    ''' </summary>
    Public Sub AddAxisScrollToolOnce(ByVal pchtControl As Nevron.Chart.WinForm.NChartControl)
        ' TypeOf also matches any class derived from NAxisScrollTool, so an existing subclass
        ' instance also prevents the add.
        For Each tool As Object In pchtControl.Controller.Tools
            If TypeOf tool Is Nevron.Chart.WinForm.NAxisScrollTool Then Exit Sub
        Next
        pchtControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool())
    End Sub

End Module
