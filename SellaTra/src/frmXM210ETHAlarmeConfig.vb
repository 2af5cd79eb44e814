' Windows Forms dialog that edits one input channel of the device (sensor type, decimal point,
' offset, indication limits, frequency maximum and two alarms) and a grid of per-channel alarm
' modes. Everything is kept in the working Jet database, through DAO recordsets and, for the grid,
' an OLE DB reader. The constructor binds the paired alarm controls into arrays, loads the device
' and the combo lists, fills the grid and sets captions. FunBlnGetBDDadosCanal then loads a
' channel into the controls and records it in fintCanal, and closing the form writes the controls
' back for that channel. Negative numbers are stored as 65536 plus the value and decoded on load,
' and changing sensor type or decimal point rescales the dependent spin boxes and flags
' differences on the main form.
Option Strict Off
Option Explicit On
Public Class frmXM210ETHAlarmeConfig

    'DECLARAÇÃO DE VARIÁVEIS DO MÓDULO

    Dim fcmbCondAlarme(2) As ComboBox
    ''' <summary>
    ''' Each array has slots 0 to 2; only slots 1 and 2 are filled (alarm 1 and alarm 2) and every
    ''' loop runs 1 To 2, so slot 0 stays Nothing.
    ''' </summary>
    Dim fUpDowHisterese(2) As NumericUpDown
    Dim fUpDowTEspera(2) As NumericUpDown
    Dim fUpDowSetPoint(2) As NumericUpDown
    ''' <summary>
    ''' Channel whose data the controls hold; FunBlnGetBDDadosCanal sets it, and FormClosed,
    ''' cmdOk_Click and the sensor and limit lookups use it. It stays 0 until a channel is loaded.
    ''' </summary>
    Public fintCanal As Integer = 0

    ''' <summary>
    ''' Shared business object used for the one-time parameter setup and for reading the stored
    ''' IndMax, IndMin and PDecimal of fintCanal; it is released when the form closes.
    ''' </summary>
    Dim sObjBussinesXM210ETH As New cls_Bussines_XM210ETH

    ''' <summary>
    ''' Closing always writes the current control values to the _Alarm and _Config rows of
    ''' fintCanal, so a channel must have been loaded before the user closes, or the rows for
    ''' IndexCanal 0 are the ones targeted.
    ''' </summary>
    Private Sub frmXM210ETHAlarmeConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Chamada Function para salva nas tabela (TRAB)
        FunBlnSalvarBDDadosCanal(fintCanal)

        ' Released only after the save, since the save path can trigger handlers that read through
        ' this object.
        sObjBussinesXM210ETH = Nothing
    End Sub

    ''' <summary>
    ''' Starts on the channel configuration panel with the alarm panel hidden, and keeps the
    ''' channel-name column of the grid from being edited.
    ''' </summary>
    Private Sub frmXM210ETHAlarmeConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        panelConfigCanal.Visible = True
        panelAlarm.Visible = False
        dgViewSaida.Columns(0).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Order matters: the control arrays must be filled before Sub_InicializaXM210ETH, which reads
    ''' fcmbCondAlarme(1) and (2), and the captions are set last so they override the title that
    ''' routine writes.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        ' Makes the form a child of the main window and shows that window so the child has a
        ' visible container.
        frmMain.Show()

        ' Slot n of each array is the control of alarm n, letting the load and save loops treat
        ' both alarms alike by index.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2

        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2

        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        ' Loads device data, combo lists and the alarm grid before the captions below are applied.
        Sub_InicializaXM210ETH()
        sub_UpdateLanguage_frmXM210ETHAlarmeConfig()
    End Sub

    ''' <summary>
    ''' Sets fixed Portuguese captions on the form and group boxes; no language index is consulted
    ''' here, unlike the list contents, which follow gintLanguage.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmXM210ETHAlarmeConfig()

        ' Replaces the "SellaTra [device]" title written during initialization, because this
        ' routine runs after it in the constructor.
        Me.Text = "XM-210ETH"
        fraInput.Text = "Entradas"
        lblTipoSensor.Text = "Tipo Sensor:"
        lblPontoDecimal.Text = "Ponto Decimal:"

        gbTipoFreq.Text = "Entrada de Freqüência"
        gbFreqMax.Text = "Freq Max Unidade Engenharia"

        gbAlarme1.Text = "Alarme 1"
        lblCondAlarme1.Text = "Cond Alarme:"
        lblHisterese1.Text = "Histerese:"
        lblTempoEspera1.Text = "Tempo Espera:"

        gbAlarme2.Text = "Alarme 2"
        lblCondAlarme2.Text = "Cond Alarme:"
        lblHisterese2.Text = "Histerese:"
        lblTempoEspera2.Text = "Tempo Espera:"

    End Sub

    ''' <summary>
    ''' Reads the device from the working database, copies its tables from the constant database
    ''' when needed, fills the sensor, decimal-point and alarm-condition combos, runs the one-time
    ''' parameter setup and builds the alarm grid.
    ''' </summary>
    Sub Sub_InicializaXM210ETH()
        Dim rstEquip As DAO.Recordset
        Dim rstDetail As DAO.Recordset
        Dim strSql As String = String.Empty

        Dim ErrId As Short
        Dim ErrName As String

        'Initializa as variáveis
        ErrId = 0
        ErrName = String.Empty
        ' Cleared first so that rows from an earlier load are not duplicated when the grid is
        ' filled again at the end.
        dgViewSaida.Rows.Clear()
        Dim strNomeSn As String
        ' The string returned for 392 plus the language offset is used as a column-name suffix, so
        ' list text comes from the language-specific NomeSensor and CondAlarme columns.
        strNomeSn = GetStrings(392 + gintLanguage)

        strSql = "SELECT * FROM Equipamento ; "
        ' Only the first row of Equipamento is read; its EqId selects the Equip_Detail rows and
        ' its Nome prefixes every per-device table name used in this form.
        rstEquip = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Pegar o Nome do Equipamento
        If Not rstEquip.EOF Then
            ErrId = rstEquip.Fields("EqId").Value
            ErrName = rstEquip.Fields("Nome").Value
            ' Builds the equipment label as name, "/V" and version, e.g. name ABC with version 2
            ' gives "ABC/V2"; it is shown in the title and on the status bar.
            gstrEquip = rstEquip.Fields("Nome").Value & "/V" & rstEquip.Fields("Versao").Value
        End If
        rstEquip.Close()

        Dim intIndex As Integer : intIndex = 0
        Dim sNomeEquip As String = ""

        sNomeEquip = ErrName & "_Modbus"
        ' The Modbus table is copied into Trab.mdb only while monitoring is not checked and the
        ' status is offline, so an active session keeps its working copy; the AlarmeReport table
        ' below is copied every time.
        If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
            ModSub_CopiaTabela(sNomeEquip, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", sNomeEquip)
        End If

        Dim strCanal As String = ""
        sNomeEquip = ErrName & "_AlarmeReport"
        ' Always refreshes <name>_AlarmeReport in the working database from the constant database.
        ModSub_CopiaTabela(sNomeEquip, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", sNomeEquip)

        Me.Text = "SellaTra  [" & gstrEquip & "]"
        frmMain.stBarLblEquip.Text = gstrEquip

        'Carrega Combo Tipo de Sensor
        cmbTipoSensor.Items.Clear()
        ' One row per sensor type of this device; the order of rows becomes the combo order, and
        ' SelectedIndex is later written and queried as the TipoSensor code.
        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & ErrId & "  "
        rstDetail = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDetail.EOF Then
            While Not rstDetail.EOF
                ' The loop alone already handles an empty recordset; the outer EOF test only skips
                ' it.
                cmbTipoSensor.Items.Add(rstDetail.Fields("NomeSensor" & strNomeSn).Value)
                rstDetail.MoveNext()
            End While
        End If
        rstDetail.Close()

        'Carrega Combo Ponto Decimal
        cmbPontoDecimal.Items.Clear()
        Dim rstPontoDecimal As DAO.Recordset
        ' Decimal-point formats in table order; the combo position (0 to 3) is what the rest of
        ' the form uses as the number of decimal places.
        strSql = "SELECT * FROM Ponto_Decimal ; "
        rstPontoDecimal = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstPontoDecimal.EOF Then
            While Not rstPontoDecimal.EOF
                cmbPontoDecimal.Items.Add(rstPontoDecimal.Fields("Formato").Value)
                rstPontoDecimal.MoveNext()
            End While
        End If
        rstPontoDecimal.Close()

        strSql = "SELECT * FROM CAlarme ; "
        Dim rstModeSwModo1 As DAO.Recordset

        'Carrega Combo Alarme 1 e Alarme 2
        fcmbCondAlarme(1).Items.Clear()
        ' Both alarm-condition combos get the same list from one pass over CAlarme, so their
        ' indexes mean the same condition code.
        rstModeSwModo1 = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstModeSwModo1.EOF Then
            While Not rstModeSwModo1.EOF
                fcmbCondAlarme(1).Items.Add(rstModeSwModo1.Fields("CondAlarme" & strNomeSn).Value)
                fcmbCondAlarme(2).Items.Add(rstModeSwModo1.Fields("CondAlarme" & strNomeSn).Value)
                rstModeSwModo1.MoveNext()
            End While
        End If
        rstModeSwModo1.Close()

        ' gintFlagControl is shared state: parameter setup runs only on the first form opened
        ' while it is 0, and later instances skip it.
        If gintFlagControl = 0 Then
            sObjBussinesXM210ETH.Sub_InicializaPrms()
            gintFlagControl = 1
        End If

        ' The grid is filled after the device name is known, because it reads <name>_Config.
        Sub_AtualizaGridAlarmeXM210ETH()

        ' Adjusts the main window's configuration menu, toolbar button and alarm-monitoring menu
        ' while this form is open.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, _
            frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Reads every channel control, applies defaults for empty selections, encodes negative values
    ''' as 16-bit unsigned, and writes the two alarm rows and the config row of pintCanal in Trab.
    ''' Only existing rows are edited; no row is inserted when one is missing. Returns True once all
    ''' writes are done.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean
        Dim blnDoneIt As Boolean : blnDoneIt = False

        Dim rstConfig As DAO.Recordset

        Dim XM210ETH_IniSensor As Integer
        Dim XM210ETH_PDecimal As Integer
        Dim XM210ETH_Offset As Single
        Dim XM210ETH_IndMin As Single
        Dim XM210ETH_IndMax As Single
        Dim XM210ETH_FreqMaxUnEng As Single

        Dim ErrId As Integer = 0
        Dim sNomeEquip As String = ""

        ' Gets the device id and name; the name prefixes the _Alarm and _Config tables written
        ' below.
        Call Sub_GetIDandNomeEqui(ErrId, sNomeEquip) 'BuscaIDeNome_do_Equipamento
        Dim strSql As String
        strSql = String.Empty

        '*********************************** Buscar Parametros de Configuração **************************************************
        XM210ETH_IniSensor = 0
        ' With no sensor chosen, code 16 is saved and also selected in the combo, which raises its
        ' SelectedIndexChanged handler and reconfigures the dependent controls before the values
        ' below are read.
        If cmbTipoSensor.SelectedIndex = -1 Then
            XM210ETH_IniSensor = 16
            ' The combo must hold at least 17 items for this selection to be valid.
            cmbTipoSensor.SelectedIndex = 16
        Else
            XM210ETH_IniSensor = cmbTipoSensor.SelectedIndex
        End If

        XM210ETH_Offset = 0
        If nUpDowOffSet.Value < 0 Then
            ' Negative values are stored as 65536 plus the value, e.g. an offset of -5 is saved as
            ' 65531; FunBlnGetBDDadosCanal turns values above 32768 back into negatives.
            XM210ETH_Offset = 65536 - (nUpDowOffSet.Value * -1)
        Else
            XM210ETH_Offset = nUpDowOffSet.Value
        End If

        XM210ETH_PDecimal = 0
        ' An empty decimal-point selection is saved as 0 and the combo is set to match, which also
        ' runs the rescaling handler.
        If cmbPontoDecimal.SelectedIndex = -1 Then
            XM210ETH_PDecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            XM210ETH_PDecimal = cmbPontoDecimal.SelectedIndex
        End If

        XM210ETH_IndMin = 0
        If nUpDowIndMin.Value < 0 Then
            XM210ETH_IndMin = 65536 - (nUpDowIndMin.Value * -1)
        Else
            XM210ETH_IndMin = nUpDowIndMin.Value
        End If

        XM210ETH_IndMax = 0
        If nUpDowIndMax.Value < 0 Then
            XM210ETH_IndMax = 65536 - (nUpDowIndMax.Value * -1)
        Else
            XM210ETH_IndMax = nUpDowIndMax.Value
        End If

        XM210ETH_FreqMaxUnEng = 0.0
        ' The frequency maximum is kept only for sensor code 16 with a positive value; any other
        ' case saves 0, so switching a channel away from code 16 clears it.
        If cmbTipoSensor.SelectedIndex = 16 Then
            'Freq Max Eng
            If nUDEntradaFreq.Value > 0 AndAlso IsNumeric(nUDEntradaFreq.Value) Then
                XM210ETH_FreqMaxUnEng = nUDEntradaFreq.Value
            End If
        End If

        '*********************************** Configuração do Cond_Alarme , Histerese e SetPoint ***************************
        For ntimeloop As Short = 1 To 2

            Dim rstAlarme As DAO.Recordset
            Dim XM210ETH_Histerese As Single, XM210ETH_TimeEspera As Single, XM210ETH_SetPoint As Single, XM210ETH_Cond_Alarme As Integer

            XM210ETH_Cond_Alarme = 0
            ' An alarm with no condition chosen is saved with condition 3, and that index is
            ' selected in its combo as well.
            If fcmbCondAlarme(ntimeloop).SelectedIndex = -1 Then
                XM210ETH_Cond_Alarme = 3
                fcmbCondAlarme(ntimeloop).SelectedIndex = 3
            Else
                XM210ETH_Cond_Alarme = fcmbCondAlarme(ntimeloop).SelectedIndex
            End If


            XM210ETH_TimeEspera = 0
            ' Wait time, hysteresis and setpoint use the same encoding, e.g. a setpoint of -10 is
            ' stored as 65526.
            If fUpDowTEspera(ntimeloop).Value < 0 Then
                XM210ETH_TimeEspera = 65536 - (fUpDowTEspera(ntimeloop).Value * -1)
            Else
                XM210ETH_TimeEspera = fUpDowTEspera(ntimeloop).Value
            End If

            XM210ETH_Histerese = 0
            If fUpDowHisterese(ntimeloop).Value < 0 Then
                XM210ETH_Histerese = 65536 - (fUpDowHisterese(ntimeloop).Value * -1)
            Else
                XM210ETH_Histerese = fUpDowHisterese(ntimeloop).Value
            End If

            XM210ETH_SetPoint = 0
            If fUpDowSetPoint(ntimeloop).Value < 0 Then
                XM210ETH_SetPoint = 65536 - (fUpDowSetPoint(ntimeloop).Value * -1)
            Else
                XM210ETH_SetPoint = fUpDowSetPoint(ntimeloop).Value
            End If

            ' Each channel has one _Alarm row per alarm, found by IndexCanal and Alarme 1 or 2.
            strSql = "SELECT * FROM " & sNomeEquip & "_Alarm WHERE IndexCanal = " & (pintCanal) & " and Alarme = " & ntimeloop & ";"
            rstAlarme = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' A missing row is silently skipped, so that alarm's values are not kept.
            If Not rstAlarme.EOF Then
                rstAlarme.Edit()
                rstAlarme.Fields("Histerese").Value = XM210ETH_Histerese
                rstAlarme.Fields("Cond_Alarme").Value = XM210ETH_Cond_Alarme
                rstAlarme.Fields("Espera").Value = XM210ETH_TimeEspera
                rstAlarme.Fields("SetPoint").Value = XM210ETH_SetPoint
                ' Update with type 1 (the regular DAO update) commits the edited row.
                rstAlarme.Update(1, False)
            End If
            rstAlarme.Close()
        Next

        '*********************************** Configuração do Tipo_Sensor Offset  , PDecimal , IndMin ,IndMax e Freq *******
        strSql = "SELECT * FROM " & sNomeEquip & "_Config WHERE IndexCanal = " & pintCanal & " ;"
        ' The config row of the channel receives sensor type, offset, decimal point, limits and
        ' frequency maximum in one edit.
        rstConfig = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstConfig.EOF Then
            rstConfig.Edit()
            rstConfig.Fields("TipoSensor").Value = XM210ETH_IniSensor
            rstConfig.Fields("Offset").Value = XM210ETH_Offset
            rstConfig.Fields("PDecimal").Value = XM210ETH_PDecimal
            rstConfig.Fields("Ind_Min").Value = XM210ETH_IndMin
            rstConfig.Fields("Ind_Max").Value = XM210ETH_IndMax
            rstConfig.Fields("FreqMaxUnEng").Value = XM210ETH_FreqMaxUnEng
            rstConfig.Update(1, False)
        End If
        rstConfig.Close()

        ' Reached only if every recordset call returned; a database error propagates instead of
        ' producing False.
        blnDoneIt = True

        Return blnDoneIt

    End Function

    ''' <summary>
    ''' Writes only the Alarme_1 and Alarme_2 mode codes of one channel's config row, leaving the
    ''' other fields untouched; nothing is written if IndexCanal pintIndex has no row. Used by the
    ''' grid when a mode cell changes.
    ''' </summary>
    Public Function FunBlnSaveOnlyAlarmsDB(ByVal pintIndex As Short, ByVal pintTipoAlarme1 As Short, ByVal pintTipoAlarme2 As Short) As Boolean
        Dim bLnDoneIt As Boolean
        Dim rstConfig As DAO.Recordset
        Dim ErrId As Integer = 0
        Dim strTemp As String
        Dim sNomeEquip As String = ""

        'Busca ID e Nome do Equipamento
        Sub_GetIDandNomeEqui(ErrId, sNomeEquip)

        Dim strSql As String
        strSql = "SELECT * FROM " & sNomeEquip & "_Config WHERE IndexCanal = " & (pintIndex) & " ;"
        rstConfig = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Codes are 0, 1 or 2, as produced from the grid text in dgViewSaida_CellValueChanged.
        If Not rstConfig.EOF Then
            rstConfig.Edit()
            rstConfig.Fields("Alarme_1").Value = pintTipoAlarme1
            rstConfig.Fields("Alarme_2").Value = pintTipoAlarme2
            rstConfig.Update(1, False)
        End If
        rstConfig.Close()

        Return bLnDoneIt

    End Function

    ''' <summary>
    ''' Reads the stored alarm mode codes of one channel into the ByRef arguments. They are left
    ''' unchanged when the row is missing or a field is null, so callers must preset them; the grid
    ''' handler presets both to 0.
    ''' </summary>
    Public Function FunBlnGetOnlyAlarmsDB(ByVal pintIndex As Short, ByRef pintTipoAlarme1 As Short, _
        ByRef pintTipoAlarme2 As Short) As Boolean
        Dim bLnDoneIt As Boolean
        Dim rstConfig As DAO.Recordset
        Dim ErrId As Integer = 0
        Dim strTemp As String
        Dim sNomeEquip As String = ""

        'Busca ID e Nome do Equipamento
        Sub_GetIDandNomeEqui(ErrId, sNomeEquip)

        Dim strSql As String
        strSql = "SELECT * FROM " & sNomeEquip & "_Config WHERE IndexCanal = " & (pintIndex) & " ;"
        rstConfig = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Fields are tested one by one so a null in one does not block the other.
        If Not rstConfig.EOF Then
            If Not IsDBNull(rstConfig.Fields("Alarme_1").Value) Then
                pintTipoAlarme1 = rstConfig.Fields("Alarme_1").Value
            End If
            If Not IsDBNull(rstConfig.Fields("Alarme_2").Value) Then
                pintTipoAlarme2 = rstConfig.Fields("Alarme_2").Value
            End If
        End If
        rstConfig.Close()

        Return bLnDoneIt

    End Function

    ''' <summary>
    ''' Loads one channel into the form: reads its config and alarm rows, refills the sensor list
    ''' for that channel, then selects sensor and decimal point (which rescales the spin boxes
    ''' through their handlers) before writing the stored values, decoding 16-bit negatives and
    ''' falling back when a value does not fit a control's range.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean
        Dim blnDoneIt As Boolean : blnDoneIt = False
        ' Recorded first, so that the handlers raised below and the save on close all refer to
        ' this channel.
        fintCanal = pintCanal

        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset

        'Buscar ID e Nome do Equipamento
        Dim ErrName As String = ""
        Dim ErrId As Integer = 0

        Call Sub_GetIDandNomeEqui(ErrId, ErrName) 'Busca ID e Nome do Equipamento
        Dim strSql As String

        'Leitura da Configuração das variáveis primeiras
        Dim XM210ETH_IniSensor As Integer = 0
        Dim XM210ETH_Offset As Single = 0
        Dim XM210ETH_PDecimal As Integer = 0
        Dim XM210ETH_IndMin As Single = 0
        Dim XM210ETH_IndMax As Single = 0
        Dim XM210ETH_Alarme_1 As Integer = 0
        Dim XM210ETH_Alarme_2 As Integer = 0
        Dim XM210ETH_FreqMaxUnEng As Single = 0.0

        Dim XM210ETH_Cond_Alarme(2) As Integer, XM210ETH_Histerese(2) As Single, XM210ETH_TimeEspera(2) As Single, XM210ETH_SetPoint(2) As Single

        '*********************************** Buscar Parametros de Configuração **************************************************
        strSql = "SELECT * FROM " & ErrName & "_Config WHERE IndexCanal = " & (pintCanal) & " ;"
        ' Defaults when the row is missing or a field is null: sensor 0, other values 0; a null
        ' TipoSensor alone becomes 15.
        rstConfig = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstConfig.EOF Then
            If rstConfig.Fields("TipoSensor").Value IsNot DBNull.Value Then _
                XM210ETH_IniSensor = rstConfig.Fields("TipoSensor").Value Else XM210ETH_IniSensor = 15
            If rstConfig.Fields("Offset").Value IsNot DBNull.Value Then _
                XM210ETH_Offset = rstConfig.Fields("Offset").Value
            If rstConfig.Fields("PDecimal").Value IsNot DBNull.Value Then _
                XM210ETH_PDecimal = rstConfig.Fields("PDecimal").Value
            If rstConfig.Fields("Ind_Min").Value IsNot DBNull.Value Then _
                XM210ETH_IndMin = rstConfig.Fields("Ind_Min").Value
            If rstConfig.Fields("Ind_Max").Value IsNot DBNull.Value Then _
                XM210ETH_IndMax = rstConfig.Fields("Ind_Max").Value
            If rstConfig.Fields("Alarme_1").Value IsNot DBNull.Value Then _
                XM210ETH_Alarme_1 = rstConfig.Fields("Alarme_1").Value
            If rstConfig.Fields("Alarme_2").Value IsNot DBNull.Value Then _
                XM210ETH_Alarme_2 = rstConfig.Fields("Alarme_2").Value
            If rstConfig.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then _
                XM210ETH_FreqMaxUnEng = rstConfig.Fields("FreqMaxUnEng").Value
        End If
        rstConfig.Close()

        Dim sNomeSn As String
        sNomeSn = GetStrings(392 + gintLanguage)

        '*********************************** Carrega Combo Tipo_Sensor *********************************************************
        Dim rstDetail As DAO.Recordset
        Dim strSqlDetail As String : strSqlDetail = String.Empty

        ' Channels 1 to 4 list every sensor row of the device; other channels leave out the rows
        ' flagged IsFrequence.
        If pintCanal >= 1 And pintCanal <= 4 Then
            strSqlDetail = "SELECT * FROM [Equip_Detail] WHERE Index = " & ErrId & " ; "
        Else
            strSqlDetail = "SELECT * FROM [Equip_Detail] WHERE Index = " & ErrId & " AND IsFrequence = FALSE "
        End If

        cmbTipoSensor.Items.Clear()
        rstDetail = gdbConst.OpenRecordset(strSqlDetail, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDetail.EOF Then
            While Not rstDetail.EOF
                cmbTipoSensor.Items.Add(rstDetail.Fields("NomeSensor" & sNomeSn).Value)
                rstDetail.MoveNext()
            End While
        End If
        rstDetail.Close()

        '*********************************** Configuração do Cond_Alarme , Histerese , Tempo_Espera e SetPoint ****************
        For ntimeloop As Byte = 1 To 2
            strSql = "SELECT * FROM " & ErrName & "_Alarm WHERE IndexCanal = " & (pintCanal) & " and Alarme = " & ntimeloop & ";"
            rstAlarm = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rstAlarm.EOF Then
                If rstAlarm.Fields("Histerese").Value IsNot DBNull.Value Then _
                    XM210ETH_Histerese(ntimeloop) = rstAlarm.Fields("Histerese").Value
                If rstAlarm.Fields("Cond_Alarme").Value IsNot DBNull.Value Then _
                    XM210ETH_Cond_Alarme(ntimeloop) = rstAlarm.Fields("Cond_Alarme").Value
                If rstAlarm.Fields("Espera").Value IsNot DBNull.Value Then _
                    XM210ETH_TimeEspera(ntimeloop) = rstAlarm.Fields("Espera").Value
                If rstAlarm.Fields("SetPoint").Value IsNot DBNull.Value Then _
                    XM210ETH_SetPoint(ntimeloop) = rstAlarm.Fields("SetPoint").Value
            End If
            rstAlarm.Close()

        Next

        Me.Text = gstrEquip & ": Canal " & pintCanal

        ' Raises cmbTipoSensor_SelectedIndexChanged, which sets the decimal point and the
        ' IndMin/IndMax ranges from Equip_Detail; the stored values written afterwards then
        ' overwrite the defaults it put in.
        cmbTipoSensor.SelectedIndex = XM210ETH_IniSensor

        ' Raises the decimal-point handler when the index changes, rescaling ranges, increments
        ' and decimal places before the limits are assigned.
        cmbPontoDecimal.SelectedIndex = XM210ETH_PDecimal

        ' For sensor code 8 on a device id above 1, offset and minimum indication may go down to
        ' -200.
        If XM210ETH_IniSensor = 8 And ErrId > 1 Then
            nUpDowOffSet.Minimum = -200
        End If
        ' Values above 32768 are decoded as negatives, e.g. 65531 becomes -(65536 - 65531) = -5.
        If XM210ETH_Offset > 32768 Then
            nUpDowOffSet.Value = -1 * (65536 - XM210ETH_Offset)
        Else
            ' NumericUpDown throws when Value is outside Minimum..Maximum, so an out-of-range
            ' stored offset falls back to 0.
            Try
                nUpDowOffSet.Value = XM210ETH_Offset
            Catch ex As Exception
                nUpDowOffSet.Value = 0
            End Try
        End If

        If XM210ETH_IniSensor = 8 And ErrId > 1 Then
            nUpDowIndMin.Minimum = -200
        End If

        If XM210ETH_IndMin > 32768 Then
            nUpDowIndMin.Value = -1 * (65536 - XM210ETH_IndMin)
        Else
            Try
                nUpDowIndMin.Value = XM210ETH_IndMin
            Catch ex As Exception
                nUpDowIndMin.Value = 0
            End Try
        End If

        If XM210ETH_IndMax > 32768 Then
            nUpDowIndMax.Value = -1 * (65536 - XM210ETH_IndMax)
        Else
            Try
                nUpDowIndMax.Value = XM210ETH_IndMax
            Catch ex As Exception
                nUpDowIndMax.Value = 0
            End Try
        End If

        'Frequency Max Unidade Engenharia
        If pintCanal >= 1 And pintCanal <= 4 Then
            ' The frequency maximum is shown and editable only on channels 1 to 4 with sensor code
            ' 16; otherwise its group is disabled and keeps its previous value.
            If XM210ETH_IniSensor = 16 Then
                Try
                    nUDEntradaFreq.Value = XM210ETH_FreqMaxUnEng
                Catch ex As Exception
                    nUDEntradaFreq.Value = 0
                End Try
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If
        Else
            gbFreqMax.Enabled = False
        End If

        'Cond_Alarme , Tempo_Espera , Histerese e SetPoint
        For ntimeloop As Integer = 1 To 2
            ' Stored condition codes are used directly as combo indexes of the CAlarme list.
            fcmbCondAlarme(ntimeloop).SelectedIndex = XM210ETH_Cond_Alarme(ntimeloop)

            ' Wait time is decoded with a bit test, so 32768 itself already becomes -32768,
            ' whereas hysteresis and setpoint below treat only values above 32768 as negative. A
            ' value that does not fit falls back to the control's Minimum.
            If (CLng(XM210ETH_TimeEspera(ntimeloop)) And 32768) <> 0 Then
                Try
                    fUpDowTEspera(ntimeloop).Value = CStr(-1 * (65536 - XM210ETH_TimeEspera(ntimeloop)))
                Catch ex As Exception
                    fUpDowTEspera(ntimeloop).Value = fUpDowTEspera(ntimeloop).Minimum
                End Try
            Else
                Try
                    fUpDowTEspera(ntimeloop).Value = CStr(XM210ETH_TimeEspera(ntimeloop))
                Catch ex As Exception
                    fUpDowTEspera(ntimeloop).Value = fUpDowTEspera(ntimeloop).Minimum
                End Try
            End If

            ' E.g. a stored hysteresis of 65526 becomes -(65536 - 65526) = -10; the string from
            ' CStr is converted back to Decimal on assignment.
            If XM210ETH_Histerese(ntimeloop) > 32768 Then
                Try
                    fUpDowHisterese(ntimeloop).Value = CStr(-1 * (65536 - XM210ETH_Histerese(ntimeloop)))
                Catch ex As Exception
                    fUpDowHisterese(ntimeloop).Value = fUpDowHisterese(ntimeloop).Minimum
                End Try
            Else
                Try
                    fUpDowHisterese(ntimeloop).Value = CStr(XM210ETH_Histerese(ntimeloop))
                Catch ex As Exception
                    fUpDowHisterese(ntimeloop).Value = fUpDowHisterese(ntimeloop).Minimum
                End Try
            End If

            If XM210ETH_SetPoint(ntimeloop) > 32768 Then
                Try
                    fUpDowSetPoint(ntimeloop).Value = CStr(-1 * (65536 - XM210ETH_SetPoint(ntimeloop)))
                Catch ex As Exception
                    fUpDowSetPoint(ntimeloop).Value = fUpDowSetPoint(ntimeloop).Minimum
                End Try
            Else
                Try
                    fUpDowSetPoint(ntimeloop).Value = CStr(XM210ETH_SetPoint(ntimeloop))
                Catch ex As Exception
                    fUpDowSetPoint(ntimeloop).Value = fUpDowSetPoint(ntimeloop).Minimum
                End Try
            End If
        Next ntimeloop

        blnDoneIt = True
        Return blnDoneIt

    End Function

    ''' <summary>
    ''' Fills the alarm grid with one row per row of &lt;name&gt;_Config: a channel label and the
    ''' text for each alarm mode code (0, 1, other, with null shown as the text for 0). Rows are
    ''' numbered by read order, and dgViewSaida_CellValueChanged maps a row back to IndexCanal as
    ''' row index plus 1, so the two rely on the table returning channels 1, 2, 3 and so on in
    ''' order.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeXM210ETH()
        Dim DBConst As System.Data.OleDb.OleDbConnection
        Dim objCmd As System.Data.OleDb.OleDbCommand
        Dim DBRead As System.Data.OleDb.OleDbDataReader

        Dim intReadIndex As Integer : intReadIndex = 0
        Dim ErrId As Integer : ErrId = 0
        Dim XM210ETH_Alarme_1 As String : XM210ETH_Alarme_1 = ""
        Dim XM210ETH_Alarme_2 As String : XM210ETH_Alarme_2 = ""
        Dim strCanal As String = ""
        Dim intIdEquip As Integer

        ErrId = 16

        On Error GoTo FailingForAlarmReport
        DBConst = New System.Data.OleDb.OleDbConnection
        objCmd = New System.Data.OleDb.OleDbCommand

        ' Uses a separate OLE DB connection to the same Trab.mdb file that gdbTrab refers to.
        DBConst.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

        Dim blnWasClosed As System.Data.ConnectionState
        blnWasClosed = DBConst.State
        ' The state is read before Open; for this new connection it is Closed, which is what the
        ' error handler tests.
        If DBConst.State = System.Data.ConnectionState.Closed Then DBConst.Open()

        objCmd.Connection = DBConst

        intIdEquip = 0

        ' The device name selects the _Config table to list.
        Dim ErrName As String = "" : Call Sub_GetIDandNomeEqui(intIdEquip, ErrName) 'Busca ID e Nome do Equipamento

        Dim SQL As String = "SELECT * FROM " & ErrName & "_Config ;"

        objCmd.CommandText = SQL
        DBRead = objCmd.ExecuteReader()

        ' DoEvents lets the window keep processing messages while rows are added.
        While DBRead.Read()
            Application.DoEvents()
            'Alarme_1
            If Not IsDBNull(DBRead("Alarme_1")) Then
                ' Code 0 maps to the text of entry 89, 1 to entry 90, and every other value to
                ' entry 91, each offset by the current language.
                If DBRead("Alarme_1") = 0 Then
                    XM210ETH_Alarme_1 = GetStrings(89 + gintLanguage)
                ElseIf DBRead("Alarme_1") = 1 Then
                    XM210ETH_Alarme_1 = GetStrings(90 + gintLanguage)
                Else
                    XM210ETH_Alarme_1 = GetStrings(91 + gintLanguage)
                End If
            Else
                XM210ETH_Alarme_1 = GetStrings(89 + gintLanguage)
            End If

            'Alarme_2
            If Not IsDBNull(DBRead("Alarme_2")) Then
                If DBRead("Alarme_2") = 0 Then
                    XM210ETH_Alarme_2 = GetStrings(89 + gintLanguage)
                ElseIf DBRead("Alarme_2") = 1 Then
                    XM210ETH_Alarme_2 = GetStrings(90 + gintLanguage)
                Else
                    XM210ETH_Alarme_2 = GetStrings(91 + gintLanguage)
                End If
            Else
                XM210ETH_Alarme_2 = GetStrings(89 + gintLanguage)
            End If

            ' The label is the text of entry 92 followed by the running count, e.g. the third row
            ' read gets that text plus "3".
            intReadIndex = intReadIndex + 1
            strCanal = GetStrings(92 + gintLanguage) & CStr(intReadIndex)

            ' Column order is channel label, alarm 1 mode, alarm 2 mode; the change handler reads
            ' cells 1 and 2.
            Dim row() As String = New String() {strCanal, XM210ETH_Alarme_1, XM210ETH_Alarme_2}
            dgViewSaida.Rows.Add(row)
        End While


        DBRead.Close()
        DBConst.Close()

        DBConst.Dispose()
        objCmd.Dispose()
        ' Reapplied after filling so the channel-label column stays read-only.
        dgViewSaida.Columns(0).ReadOnly = True

        Exit Sub
' Any error in the block above lands here, shows a generic message and closes the connection.
FailingForAlarmReport:
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        If blnWasClosed = ConnectionState.Closed Then DBConst.Close()
    End Sub

    'Se existir alteraçao de modo do rele grava no access
    Private Sub dgViewSaida_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    ''' <summary>
    ''' When a mode cell is edited, converts the cell text of both alarms back to codes 1, 2 or 0 by
    ''' case-insensitive comparison with the language texts, flags a change on the main form if
    ''' either differs from the stored code, and then writes both codes for the channel at row index
    ''' plus 1.
    ''' </summary>
    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
        Dim retorno As Boolean : retorno = False
        Dim Alarme_1 As Integer = 0
        Dim Alarme_2 As Integer = 0

        ' Created is false while the form is still being built in the constructor, so changes
        ' raised while the grid is filled there are ignored.
        If dgViewSaida.Created AndAlso dgViewSaida.Rows.Count > 0 Then
            ' Stored codes default to 0 when the row or field is missing, because the arguments
            ' are preset above.
            retorno = FunBlnGetOnlyAlarmsDB(e.RowIndex + 1, Alarme_1, Alarme_2)

            Dim strTempAlarme_1 As String = dgViewSaida.Rows(e.RowIndex).Cells(1).Value
            Dim intAlarme_1 As Integer = 0
            ' Text matching entry 90 gives 1, entry 91 gives 2, and anything else, including an
            ' empty cell, gives 0, mirroring the mapping in Sub_AtualizaGridAlarmeXM210ETH.
            If StrComp(strTempAlarme_1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                intAlarme_1 = 1
            ElseIf StrComp(strTempAlarme_1, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                intAlarme_1 = 2
            Else
                intAlarme_1 = 0
            End If

            ' The change mark is set only when a file is open or has been saved.
            If Alarme_1 <> intAlarme_1 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

            Dim strTempAlarme_2 As String = dgViewSaida.Rows(e.RowIndex).Cells(2).Value
            Dim intAlarme_2 As Integer = 0
            If StrComp(strTempAlarme_2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                intAlarme_2 = 1
            ElseIf StrComp(strTempAlarme_2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                intAlarme_2 = 2
            Else
                intAlarme_2 = 0
            End If

            If Alarme_2 <> intAlarme_2 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

            ' Both codes are written on every change, even when only one cell was edited or
            ' nothing differs.
            retorno = FunBlnSaveOnlyAlarmsDB(e.RowIndex + 1, intAlarme_1, intAlarme_2)

        End If
    End Sub

    ''' <summary>
    ''' Saves the channel only when the configuration panel is showing; Close then raises
    ''' FormClosed, which saves fintCanal again.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While the alarm panel is visible nothing extra is saved here, since grid edits are
        ' written as they happen.
        If panelAlarm.Visible = True Then
        Else
            FunBlnSalvarBDDadosCanal(fintCanal)
        End If
        Me.Close()
    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Reconfigures the decimal point and limit ranges for the newly selected sensor, enables the
    ''' frequency group only for code 16, and flags a change when the selection differs from the
    ''' stored TipoSensor of fintCanal.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        ' Runs first, so the decimal point and limits already match the new sensor before the
        ' comparison below.
        Sub_HabilitaIndMinEIndMax()
        Dim intTipoSensor As Integer = cmbTipoSensor.SelectedIndex

        ' A local instance separate from the form's field is used here for the stored sensor
        ' lookup.
        Dim sObjBussinesXM210ETH As New cls_Bussines_XM210ETH

        If intTipoSensor = 16 Then
            'Entrada de frequencia
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If

        ' GetTipoSensor returns -1 for a null field and -2 on error, so both also count as a
        ' difference.
        If intTipoSensor <> sObjBussinesXM210ETH.GetTipoSensor(fintCanal) Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the Equip_Detail defaults of the selected sensor to the channel: decimal point,
    ''' limits from ValorMinimo and ValorMaximo (or the channel's values in gStrParamCanal when
    ''' null) and which controls may be edited. It writes decimal point and, for code 14, the limits
    ''' into gStrParamCanal for fintCanal.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()

        Dim pintCanal As Integer : pintCanal = fintCanal
        Dim ErrId As Integer : ErrId = 0
        Dim strResult As String : strResult = ""
        Dim strNomeEquip As String : strNomeEquip = ""
        Dim rstDetail As DAO.Recordset

        'BuscaIDeNome_do_Equipamento
        Call Sub_GetIDandNomeEqui(ErrId, strNomeEquip)

        ' The combo position is used as the TipoSensor code of the device's detail row.
        strResult = "SELECT * FROM [Equip_Detail] WHERE Index = " & ErrId & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rstDetail = gdbConst.OpenRecordset(strResult, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDetail.EOF Then

            'Funções de Entrada _____
            If rstDetail.Fields("TipoSensor").Value = 8 Then
                ' Code 8 uses one decimal place and, on a device id above 1, allows IndMin and
                ' offset down to -200; codes 0 to 7, 14 and all others use none, and 14 also
                ' zeroes both stored limits.
                gStrParamCanal(pintCanal).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1
                If ErrId > 1 Then
                    nUpDowIndMin.Minimum = -200
                    nUpDowOffSet.Minimum = -200
                End If
            ElseIf rstDetail.Fields("TipoSensor").Value >= 0 And rstDetail.Fields("TipoSensor").Value <= 7 Then
                gStrParamCanal(pintCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rstDetail.Fields("TipoSensor").Value = 14 Then
                gStrParamCanal(pintCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                gStrParamCanal(pintCanal).IndicMax = 0
                gStrParamCanal(pintCanal).IndicMin = 0
            Else
                gStrParamCanal(pintCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            End If

            'Pegar Valor Minimo
            If Not IsDBNull(rstDetail.Fields("ValorMinimo").Value) Then
                ' A non-null table minimum is assigned as is; otherwise the stored limit is
                ' decoded from 16-bit form, e.g. 65336 gives -200.
                nUpDowIndMin.Value = rstDetail.Fields("ValorMinimo").Value
            Else
                ' Bit 32768 set means negative, so 32768 itself decodes to -32768.
                If (CLng(gStrParamCanal(pintCanal).IndicMin) And 32768) = 32768 Then
                    nUpDowIndMin.Value = (-1) * (65536 - gStrParamCanal(pintCanal).IndicMin)
                Else
                    nUpDowIndMin.Value = gStrParamCanal(pintCanal).IndicMin
                End If
            End If

            'Pegar Valor Maximo
            If Not IsDBNull(rstDetail.Fields("ValorMaximo").Value) Then
                ' The table maximum is clamped to the control's Maximum to avoid the range
                ' exception; the minimum above has no such clamp.
                If rstDetail.Fields("ValorMaximo").Value > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = rstDetail.Fields("ValorMaximo").Value
                End If
            Else
                If (CLng(gStrParamCanal(pintCanal).IndicMax) And 32768) = 32768 Then
                    nUpDowIndMax.Value = (-1) * (65536 - gStrParamCanal(pintCanal).IndicMax)
                Else
                    nUpDowIndMax.Value = gStrParamCanal(pintCanal).IndicMax
                End If
            End If

            ' desabilitar ou habilitar ponto decimal
            If rstDetail.Fields("Alterar").Value = True Then
                ' When the detail row's Alterar is true, limits, decimal point and offset are all
                ' editable; otherwise the first three are locked and offset stays editable except
                ' for code 14.
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If rstDetail.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            ' No detail row for this device and sensor: an error message from entry 224 is shown
            ' and no control changes.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If


        rstDetail.Close()

    End Sub

    ''' <summary>
    ''' Returns the TipoSensor stored in &lt;name&gt;_Config for the channel, -1 when the field is
    ''' null and -2 if anything throws; when no row exists the function's own default of 0 is
    ''' returned.
    ''' </summary>
    Public Function GetTipoSensor(ByVal pintCanal As Integer) As Integer

        Try

            Dim rstConfig As DAO.Recordset
            Dim ErrId As Integer = 0
            Dim sNomeEquip As String = ""

            'Busca ID e Nome do Equipamento
            Sub_GetIDandNomeEqui(ErrId, sNomeEquip)

            Dim strSql As String
            strSql = "SELECT * FROM " & sNomeEquip & "_Config WHERE IndexCanal = " & (pintCanal) & " ;"
            rstConfig = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rstConfig.EOF Then
                If Not IsDBNull(rstConfig.Fields("TipoSensor").Value) Then
                    GetTipoSensor = rstConfig.Fields("TipoSensor").Value
                Else
                    ' -1 is distinct from every combo index, so callers comparing with
                    ' SelectedIndex see it as a difference.
                    GetTipoSensor = -1
                End If
            End If
            rstConfig.Close()

            Return GetTipoSensor
        Catch ex As Exception
            ' Any database error, such as a missing table, is reported as -2 rather than raised.
            Return -2
        End Try

    End Function

    ''' <summary>
    ''' Run on each sensor change: forces the decimal point for known sensor codes, sets the
    ''' ±30000/±3000/±300/±30 limit ranges for 0 to 3 decimals, loads IndMax and IndMin from the
    ''' detail row scaled by the decimal factor (or the stored values when null), sets the frequency
    ''' maximum for code 16, locks controls per Alterar and disables both alarms for code 15.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim pintCanal As Integer : pintCanal = fintCanal
        Dim ErrId As Integer : ErrId = 0
        Dim strResult As String = "" : Dim strNomeEquip As String = "" : Dim rstDetail As DAO.Recordset
        Dim intFatorByPontoD As Integer : Dim intPontoD As Integer : Dim sglFatorPDecimal As Single

        'BuscaIDeNome_do_Equipamento
        Call Sub_GetIDandNomeEqui(ErrId, strNomeEquip)

        ' The same device and sensor lookup as Sub_StartTipoSensor; the combo index is used as
        ' TipoSensor.
        strResult = "SELECT * FROM [Equip_Detail] WHERE Index = " & ErrId & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rstDetail = gdbConst.OpenRecordset(strResult, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDetail.EOF Then
            'Funções de Entrada _____
            If rstDetail.Fields("TipoSensor").Value = 8 Then
                ' Setting the decimal point raises its handler, which sets ranges from
                ' IndMax/IndMin; the Select Case below then replaces those ranges with the fixed
                ' ones. Codes other than 0 to 8, 14 and 16 keep the current decimal point.
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf rstDetail.Fields("TipoSensor").Value >= 0 And rstDetail.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rstDetail.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rstDetail.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0 'TRATAMENTO ESPECIAL PARA A ENTRADA DE FREQUENCIA
            End If

            intFatorByPontoD = 0 : intPontoD = 0
            ' The factor is 10 to the number of decimals, e.g. index 2 gives ranges of ±300, 2
            ' decimal places and a divisor of 100; an index outside 0 to 3 keeps the current
            ' ranges with factor 1.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    nUpDowIndMax.Maximum = 30000 : nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000 : nUpDowIndMin.Minimum = -30000
                    intPontoD = 0 : intFatorByPontoD = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000 : nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000 : nUpDowIndMin.Minimum = -3000
                    intPontoD = 1 : intFatorByPontoD = 10
                Case 2
                    nUpDowIndMax.Maximum = 300 : nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300 : nUpDowIndMin.Minimum = -300
                    intPontoD = 2 : intFatorByPontoD = 100
                Case 3
                    nUpDowIndMax.Maximum = 30 : nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30 : nUpDowIndMin.Minimum = -30
                    intPontoD = 3 : intFatorByPontoD = 1000
                Case Else
                    intFatorByPontoD = 1
            End Select


            sglFatorPDecimal = 0.0
            ' Code 8 always uses factor 1, so its table values are taken unscaled even though it
            ' shows one decimal place.
            If rstDetail.Fields("TipoSensor").Value = 8 Then
                intFatorByPontoD = 1
            End If

            ' E.g. ValorMaximo 10000 with one decimal gives 1000, within the ±3000 range; 50000
            ' would give 5000 and be clamped to 3000.
            If Not IsDBNull(rstDetail.Fields("ValorMaximo").Value) Then
                sglFatorPDecimal = rstDetail.Fields("ValorMaximo").Value / intFatorByPontoD
                If sglFatorPDecimal > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = sglFatorPDecimal
                End If
            Else
                ' Without a table maximum, the channel's stored IndMax is decoded from 16-bit
                ' form, bit 32768 meaning negative.
                If (CLng(sObjBussinesXM210ETH.GetIndMax(fintCanal)) And 32768) = 32768 Then
                    nUpDowIndMax.Value = (-1 * (65536 - sObjBussinesXM210ETH.GetIndMax(fintCanal)))
                Else
                    nUpDowIndMax.Value = sObjBussinesXM210ETH.GetIndMax(fintCanal)
                End If
            End If
            ' Decimal places are set after the value, so the value is shown with the new number of
            ' digits.
            nUpDowIndMax.DecimalPlaces = intPontoD

            If Not IsDBNull(rstDetail.Fields("ValorMinimo").Value) Then
                sglFatorPDecimal = rstDetail.Fields("ValorMinimo").Value / intFatorByPontoD
                If sglFatorPDecimal < nUpDowIndMin.Minimum Then
                    nUpDowIndMin.Value = nUpDowIndMin.Minimum
                Else
                    nUpDowIndMin.Value = sglFatorPDecimal
                End If
            Else
                If (CLng(sObjBussinesXM210ETH.GetIndMin(fintCanal)) And 32768) = 32768 Then
                    nUpDowIndMin.Value = (-1 * (65536 - sObjBussinesXM210ETH.GetIndMin(fintCanal)))
                Else
                    nUpDowIndMin.Value = sObjBussinesXM210ETH.GetIndMin(fintCanal)
                End If
            End If
            nUpDowIndMin.DecimalPlaces = intPontoD

            ' Only code 16 takes the frequency maximum from the detail row, scaled by the same
            ' factor and clamped to the control's Maximum; a null leaves the current value.
            If rstDetail.Fields("TipoSensor").Value = 16 Then
                If Not IsDBNull(rstDetail.Fields("FreqMaxUnEng").Value) Then
                    sglFatorPDecimal = rstDetail.Fields("FreqMaxUnEng").Value / intFatorByPontoD
                    If sglFatorPDecimal > nUDEntradaFreq.Maximum Then
                        nUDEntradaFreq.Value = nUDEntradaFreq.Maximum
                    Else
                        nUDEntradaFreq.Value = sglFatorPDecimal
                    End If
                End If
            End If

            ' desabilitar ou habilitar ponto decimal
            If rstDetail.Fields("Alterar").Value = True Then
                ' Alterar true leaves limits, decimal point and offset editable; otherwise only
                ' offset stays editable, except for codes 14 and 15.
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                ' Codes 14 and 15 also lock the offset when the row is not alterable.
                If rstDetail.Fields("TipoSensor").Value = 14 Or rstDetail.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If

            ' Code 15 disables both alarm groups; every other code enables them again, so
            ' switching away restores them.
            If rstDetail.Fields("TipoSensor").Value = 15 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If


        rstDetail.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Rescales the form to the chosen decimal point: reads IndMax and IndMin of the current sensor
    ''' from Equip_Detail, divides them by 1, 10, 100 or 1000, and sets range, increment, decimal
    ''' places and scaled value on offset, limits, frequency (code 16), hysteresis and setpoints,
    ''' resetting values that fall outside the new range. A change from the stored PDecimal is
    ''' flagged on the main form.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim interator As Integer = 0
        Dim pintCanal As Integer
        Dim pintIndMax As Integer : Dim pintIndMin As Integer : pintIndMax = 0 : pintIndMin = 0
        Dim pintNumPDecimal As Integer
        Dim pintResult As Integer = 0
        Dim objRstDetail As DAO.Recordset : Dim pintTipoSensor As Integer
        Dim psnglIncrement As Single : psnglIncrement = 0.0 : Dim strNomeEquipamento As String
        Dim pIndexCanal As Integer : Dim strCommand As String = ""
        pintCanal = 0
        pintNumPDecimal = 0
        pIndexCanal = 0

        'Busca o ID do Equipamento
        strNomeEquipamento = ""
        ' pIndexCanal receives the device id here, not a channel number.
        Sub_GetIDandNomeEqui(pIndexCanal, strNomeEquipamento)

        pintTipoSensor = cmbTipoSensor.SelectedIndex
        strCommand = "SELECT * FROM Equip_Detail WHERE Index = " & pIndexCanal & " AND TipoSensor = " & pintTipoSensor & ";"

        objRstDetail = gdbConst.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not objRstDetail.EOF Then
            ' If either IndMax or IndMin is null for this sensor, the handler returns without
            ' touching any control and without flagging a change.
            If IsDBNull(objRstDetail.Fields("IndMax").Value) Then
                objRstDetail.Close()
                Exit Sub
            End If
            pintIndMax = objRstDetail.Fields("IndMax").Value
            If IsDBNull(objRstDetail.Fields("IndMin").Value) Then
                objRstDetail.Close()
                Exit Sub
            End If
            pintIndMin = objRstDetail.Fields("IndMin").Value
        End If
        objRstDetail.Close()


        ' pintCanal holds the number of decimal places here, used below as DecimalPlaces.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0
                pintNumPDecimal = 1
                ' Division gives a Double that is rounded into the Integer, e.g. IndMax 30000 with
                ' index 1 becomes 3000 with an increment of 0.1.
                pintIndMax = pintIndMax / pintNumPDecimal
                pintIndMin = pintIndMin / pintNumPDecimal
                psnglIncrement = CSng(1 / pintNumPDecimal)
                pintCanal = 0
            Case 1
                pintNumPDecimal = 10
                pintIndMax = pintIndMax / pintNumPDecimal
                pintIndMin = pintIndMin / pintNumPDecimal
                psnglIncrement = CSng(1 / pintNumPDecimal)
                pintCanal = 1
            Case 2
                pintNumPDecimal = 100
                pintIndMax = pintIndMax / pintNumPDecimal
                pintIndMin = pintIndMin / pintNumPDecimal
                psnglIncrement = CSng(1 / pintNumPDecimal)
                pintCanal = 2
            Case 3
                pintNumPDecimal = 1000
                pintIndMax = pintIndMax / pintNumPDecimal
                pintIndMin = pintIndMin / pintNumPDecimal
                psnglIncrement = CSng(1 / pintNumPDecimal)
                pintCanal = 3
        End Select

        'Atualizar o nUpDowOffSet
        If (nUpDowOffSet.Value / pintNumPDecimal) > pintIndMax Or (nUpDowOffSet.Value / pintNumPDecimal) < pintIndMin Then
            ' An offset that after division lies outside the new limits is reset to 0; otherwise
            ' the divided value is kept.
            nUpDowOffSet.Value = 0
        Else : nUpDowOffSet.Value = nUpDowOffSet.Value / pintNumPDecimal
        End If
        ' Maximum and Minimum are set after the value so an in-range value is kept as computed.
        nUpDowOffSet.Maximum = pintIndMax
        nUpDowOffSet.Minimum = pintIndMin
        nUpDowOffSet.Increment = psnglIncrement
        nUpDowOffSet.DecimalPlaces = pintCanal

        ' Setpoints are saved before the limits change, because changing IndMax and IndMin raises
        ' their handlers, which move the setpoint ranges and clamp the current setpoint values.
        Dim decSetPoint(2) As Decimal
        For interator = 1 To 2
            decSetPoint(interator) = fUpDowSetPoint(interator).Value / pintNumPDecimal
        Next interator

        'Extrair o Valor do nUpDowIndMax
        nUpDowIndMax.Value = nUpDowIndMax.Value / pintNumPDecimal
        ' The limits are divided by the factor every time the decimal point changes, then reset to
        ' 0 if outside the sensor's scaled limits.
        If nUpDowIndMax.Value > pintIndMax Or nUpDowIndMax.Value < pintIndMin Then
            nUpDowIndMax.Value = 0
        End If
        nUpDowIndMax.Maximum = pintIndMax
        nUpDowIndMax.Minimum = pintIndMin
        nUpDowIndMax.Increment = psnglIncrement
        nUpDowIndMax.DecimalPlaces = pintCanal

        'Extrair o Valor do nUpDowIndMin
        nUpDowIndMin.Value = nUpDowIndMin.Value / pintNumPDecimal
        If nUpDowIndMin.Value > pintIndMax Or nUpDowIndMin.Value < pintIndMin Then
            nUpDowIndMin.Value = 0
        End If
        nUpDowIndMin.Maximum = pintIndMax
        nUpDowIndMin.Minimum = pintIndMin
        nUpDowIndMin.Increment = psnglIncrement
        nUpDowIndMin.DecimalPlaces = pintCanal

        ' The frequency maximum is rescaled the same way, only for sensor code 16.
        If pintTipoSensor = 16 Then
            'configuração do display FREQ MAX
            nUDEntradaFreq.Value = nUDEntradaFreq.Value / pintNumPDecimal
            If nUDEntradaFreq.Value > pintIndMax Or nUDEntradaFreq.Value < pintIndMin Then nUDEntradaFreq.Value = 0
            nUDEntradaFreq.Maximum = pintIndMax
            nUDEntradaFreq.Minimum = pintIndMin
            nUDEntradaFreq.Increment = psnglIncrement
            nUDEntradaFreq.DecimalPlaces = pintCanal
        End If

        'Setar os valores de Histerese Setpoint 1 e 2
        For interator = 1 To 2
            ' Hysteresis uses the sensor's scaled limits as its range, with 0 when the divided
            ' value falls outside them.
            fUpDowHisterese(interator).Value = fUpDowHisterese(interator).Value / pintNumPDecimal
            If fUpDowHisterese(interator).Value > pintIndMax Or fUpDowHisterese(interator).Value < pintIndMin Then
                fUpDowHisterese(interator).Value = 0
            End If
            fUpDowHisterese(interator).Maximum = pintIndMax
            fUpDowHisterese(interator).Minimum = pintIndMin
            fUpDowHisterese(interator).Increment = psnglIncrement
            fUpDowHisterese(interator).DecimalPlaces = pintCanal

            'Extrair o Valor do SetPoint
            fUpDowSetPoint(interator).Maximum = nUpDowIndMax.Value
            ' Setpoint ranges follow the current indication limits rather than the sensor limits.
            fUpDowSetPoint(interator).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(interator).Increment = psnglIncrement
            fUpDowSetPoint(interator).DecimalPlaces = pintCanal
            ' A saved setpoint outside the new limits is set to the minimum indication; otherwise
            ' it gets its divided value, e.g. 500 with a factor of 10 becomes 50.
            If decSetPoint(interator) > nUpDowIndMax.Value Or decSetPoint(interator) < nUpDowIndMin.Value Then
                fUpDowSetPoint(interator).Value = nUpDowIndMin.Value
            Else
                fUpDowSetPoint(interator).Value = decSetPoint(interator)
            End If
        Next interator

        ' The change mark depends on the selected index differing from the stored PDecimal of
        ' fintCanal and on a file being open or saved.
        If cmbPontoDecimal.SelectedIndex <> sObjBussinesXM210ETH.GetPDecimal(fintCanal) Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub

    Private Sub nUpDowHisterese2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese2.ValueChanged

    End Sub

    Private Sub frmXM210ETHAlarmeConfig_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick

    End Sub

    Private Sub frmXM210ETHAlarmeConfig_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move

    End Sub

    'alarmes config
    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Keeps both setpoint ranges between the two indication limits whichever is larger, e.g.
    ''' IndMin 100 and IndMax 50 give a range of 50 to 100; changing Minimum or Maximum pulls a
    ''' setpoint outside that range back in.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the IndMax handler: the smaller limit becomes the setpoint Minimum and the larger
    ''' the Maximum, so setpoints stay inside the indication range.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If nUpDowIndMin.Value > nUpDowIndMax.Value Then
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
        Else
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
        End If
    End Sub

    Private Sub nUpDowHisterese1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese1.ValueChanged

    End Sub

    Private Sub nUpDowTEspera1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowTEspera1.ValueChanged

    End Sub

    Private Sub nUpDowSetPoint1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint1.ValueChanged

    End Sub

    Private Sub nUpDowTEspera2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowTEspera2.ValueChanged

    End Sub

    Private Sub nUpDowSetPoint2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint2.ValueChanged

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEntradaFreq.ValueChanged

    End Sub

    Private Sub dgViewSaida_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError

    End Sub
End Class
