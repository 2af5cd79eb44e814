''' <summary>
''' Edits one XM-210 channel's sensor, scale and two-alarm settings, plus a grid that assigns a
''' relay to each alarm of every channel, all stored in the equipment's _Config and _Alarm tables of
''' gdbTrab. The constructor binds the alarm controls into arrays indexed 1 and 2, fills the lookup
''' lists and builds the grid. FunBlnGetBDDadosCanal then loads a channel into the controls and
''' records it in fintCanal, and closing the form writes that channel back through
''' FunBlnSalvarBDDadosCanal. Signed values are stored as unsigned 16-bit numbers (a negative v is
''' kept as 65536 + v) and decoded on load. Changing the sensor type or the decimal point sets off
''' event handlers that reset limits, rescale values and flag the open file as modified.
''' </summary>
Public Class frmXm210AlarmeConfig

    ''' <summary>
    ''' The alarm control arrays are used only at index 1 and 2, so loops can treat Alarm 1 and
    ''' Alarm 2 alike; element 0 is never filled.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    Private fUpDowHisterese(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(2) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Stays 0 until FunBlnGetBDDadosCanal stores the loaded channel; the close handler saves to
    ''' whatever channel this holds.
    ''' </summary>
    Public fintCanal As Integer = Nothing ' Atual canal
    ''' <summary>
    ''' Business object shared by the handlers for stored channel parameters (indicator limits,
    ''' decimal point) and for the one-time parameter setup; released when the form closes.
    ''' </summary>
    Private sObjBussinesXM210 As New cls_Bussines_XM210()

    Private Sub frmXm210AlarmeConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing by any route saves the controls back to the current channel, so the controls
        ' must hold values that fit the channel loaded last.
        FunBlnSalvarBDDadosCanal(fintCanal)
        sObjBussinesXM210 = Nothing
    End Sub

    Private Sub frmXm210AlarmeConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts on the channel configuration panel; cmdOk_Click decides whether to save from
        ' which panel is visible.
        panelConfigCanal.Visible = True
        panelAlarm.Visible = False
        ' The first grid column holds the channel label and must stay fixed, since each row's
        ' position is mapped to a channel number when its alarms are saved.
        dgViewSaida.Columns(0).ReadOnly = True
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form becomes an MDI child of the main window, and the main window is shown so the
        ' child has a visible container.
        MdiParent = frmMain
        frmMain.Show()

        ' Bound after InitializeComponent has created the controls, so the load and save loops can
        ' reach the Alarm 1 and Alarm 2 controls by index.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2
        ' Initialization runs before the captions are applied, so the caption set in
        ' Sub_InicializaXM210 is replaced with "XM-210" until a channel is loaded.
        Sub_InicializaXM210()
        sub_UpdateLanguage_frmXm210AlarmeConfig()
    End Sub

    ''' <summary>
    ''' Captions are fixed strings here, while the lookup lists pick their text column from the
    ''' active language.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmXm210AlarmeConfig()
        Me.Text = "XM-210"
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
    ''' Reads the current equipment, copies its tables into the working database, fills the sensor,
    ''' decimal-point and alarm-condition lists and builds the relay grid.
    ''' </summary>
    Public Sub Sub_InicializaXM210()
        Dim i As Integer, intIndexEquip As Short
        Dim rs As DAO.Recordset
        Dim sql As String
        Dim strTemp As String
        Dim rsModbus As DAO.Recordset
        Dim strTempModbus As String
        Dim strTempAlarmReport As String
        Dim strLang As String
        Dim rsUnit As DAO.Recordset

        sql = String.Empty
        intIndexEquip = 0
        strTemp = String.Empty

        dgViewSaida.Rows.Clear()
        ' The language suffix is appended to column names (NomeSensor, CondAlarme) so each list
        ' shows the text of the active language.
        strLang = GetStrings(392 + gintLanguage)

        ' Retira informações do Banco de Equipamento
        sql = "SELECT * FROM Equipamento ; "
        ' Only the first Equipamento row is read; its name prefixes every per-equipment table name
        ' used by the form.
        rs = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            intIndexEquip = CShort(rs("EqId").Value)
            strTemp = CStr(rs("Nome").Value)
            ' gstrEquip joins name and version, so a name N with version 2 gives "N/V2"; it feeds
            ' the captions and the status bar.
            gstrEquip = CStr(rs("Nome").Value & "/V" & rs("Versao").Value)
        End If
        rs.Close()


        i = 0
        strTempModbus = ""
        strTempModbus = strTemp & "_Modbus"
        ' The Modbus table is copied from gdbConst into Trab.mdb only when monitoring is unchecked
        ' and gintOnLineStatus is 0, so an online session keeps its working copy.
        If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
            ModSub_CopiaTabela(strTempModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTempModbus)
        End If

        strTempAlarmReport = ""
        strTempModbus = strTemp & "_AlarmeReport"
        ' The alarm report table is copied on every call, whatever the monitoring state.
        ModSub_CopiaTabela(strTempModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTempModbus)

        Me.Text = "SellaTra  [" & gstrEquip & "]"
        frmMain.stBarLblEquip.Text = gstrEquip

        cmbTipoSensor.Items.Clear()
        ' The save writes the selected list position as TipoSensor, and later lookups query
        ' Equip_Detail by TipoSensor = position, so these rows must come back in TipoSensor order
        ' starting at 0.
        sql = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & "  "
        rs = gdbConst.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            Do While Not rs.EOF
                cmbTipoSensor.Items.Add(rs("NomeSensor" & strLang).Value)
                rs.MoveNext()
            Loop
        End If
        rs.Close()

        cmbPontoDecimal.Items.Clear()
        ' Positions 0 to 3 of this list are used elsewhere as the number of decimal places and the
        ' power of ten that values are divided by.
        sql = "SELECT * FROM Ponto_Decimal ; "
        rsUnit = gdbConst.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsUnit.EOF Then
            Do While Not rsUnit.EOF
                cmbPontoDecimal.Items.Add(rsUnit("Formato").Value)
                rsUnit.MoveNext()
            Loop
        End If
        rsUnit.Close()

        ' Both alarm condition combos receive the same list; the stored Cond_Alarme value is a
        ' position in it.
        sql = "SELECT * FROM CAlarme ; "
        fcmbCondAlarme(1).Items.Clear()
        rs = gdbConst.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            Do While Not rs.EOF
                fcmbCondAlarme(1).Items.Add(rs("CondAlarme" & strLang).Value)
                fcmbCondAlarme(2).Items.Add(rs("CondAlarme" & strLang).Value)
                rs.MoveNext()
            Loop
        End If
        rs.Close()

        ' The global flag makes the parameter setup run once while it stays 1, not for every form
        ' opened.
        If gintFlagControl = 0 Then
            sObjBussinesXM210.Sub_InicializaPrms()
            gintFlagControl = 1
        End If

        ' The grid is rebuilt from _Config; the earlier Rows.Clear keeps rows from doubling if
        ' this method runs again.
        Sub_AtualizaGridAlarmeXM210()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the controls to the channel's two _Alarm rows and its _Config row; rows that do not
    ''' exist are not created, and True is returned only after every write.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean

        FunBlnSalvarBDDadosCanal = False
        Dim intIndexEquip As Integer = 0, i, intTempIndPD As Integer
        Dim intTempTipoSensor As Integer
        Dim rs As DAO.Recordset
        Dim sngOffSet, sngIndMin, sngIndMax, singBurnOut, singFreqMax As Single
        Dim intTempAlarmeCond As Integer, sngHisteresAlarme As Single, sngEsperaAlarme As Single, sngSetPoint As Single
        Dim strTemp As String = ""

        ' Returns the equipment id and name by reference; the name builds the table names below.
        Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

        Dim strSql As String = String.Empty

        intTempTipoSensor = 0

        ' A missing sensor choice defaults to position 16 and is written back to the combo, which
        ' raises SelectedIndexChanged and can reset the decimal point and indicator values before
        ' they are read below; the list must hold at least 17 entries.
        If cmbTipoSensor.SelectedIndex = -1 Then
            intTempTipoSensor = 16
            cmbTipoSensor.SelectedIndex = 16
        Else
            intTempTipoSensor = cmbTipoSensor.SelectedIndex
        End If

        sngOffSet = 0.0
        ' Negative values become 16-bit two's complement: an offset of -5 is stored as 65536 - 5 =
        ' 65531, and the load method turns values above 32768 back into negatives.
        If nUpDowOffSet.Value < 0 Then
            sngOffSet = (65536 - (nUpDowOffSet.Value * -1))
        Else
            sngOffSet = nUpDowOffSet.Value
        End If

        intTempIndPD = 0
        ' A missing decimal choice defaults to position 0, with no decimals.
        If cmbPontoDecimal.SelectedIndex = -1 Then
            intTempIndPD = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            intTempIndPD = cmbPontoDecimal.SelectedIndex
        End If

        sngIndMin = 0.0
        If nUpDowIndMin.Value < 0 Then
            sngIndMin = (65536 - (nUpDowIndMin.Value * -1))
        Else
            sngIndMin = nUpDowIndMin.Value
        End If

        sngIndMax = 0.0
        If nUpDowIndMax.Value < 0 Then
            sngIndMax = (65536 - (nUpDowIndMax.Value * -1))
        Else
            sngIndMax = nUpDowIndMax.Value
        End If

        singBurnOut = 0.0
        ' Burn-out uses the same 16-bit encoding; it is written only when the sensor is position
        ' 8, below.
        If nBurnOutUnico.Value < 0 Then
            singBurnOut = CSng(65536 - (nBurnOutUnico.Value * -1))
        Else
            singBurnOut = nBurnOutUnico.Value
        End If

        ' The frequency maximum is kept only for sensor position 16 with a positive value; in
        ' every other case 0 is stored, so switching away from 16 clears it.
        singFreqMax = 0
        If cmbTipoSensor.SelectedIndex = 16 Then
            If nUDEntradaFreq.Value > 0 Then
                If IsNumeric(nUDEntradaFreq.Value) Then
                    singFreqMax = CSng(nUDEntradaFreq.Value)
                End If
            End If
        End If


        ' i selects the control set bound in the constructor and also the Alarme column value of
        ' the row written.
        For i = 1 To 2

            intTempAlarmeCond = 0
            ' A missing condition defaults to position 3 and is shown in the combo as well.
            If fcmbCondAlarme(i).SelectedIndex = -1 Then
                intTempAlarmeCond = 3
                fcmbCondAlarme(i).SelectedIndex = 3
            Else
                intTempAlarmeCond = fcmbCondAlarme(i).SelectedIndex
            End If

            sngEsperaAlarme = 0.0
            If fUpDowTEspera(i).Value < 0 Then
                sngEsperaAlarme = (65536 - (fUpDowTEspera(i).Value * -1))
            Else
                sngEsperaAlarme = fUpDowTEspera(i).Value
            End If

            sngHisteresAlarme = 0.0
            If fUpDowHisterese(i).Value < 0 Then
                sngHisteresAlarme = (65536 - (fUpDowHisterese(i).Value * -1))
            Else
                sngHisteresAlarme = fUpDowHisterese(i).Value
            End If

            sngSetPoint = 0.0
            If fUpDowSetPoint(i).Value < 0 Then
                sngSetPoint = (65536 - (fUpDowSetPoint(i).Value * -1))
            Else
                sngSetPoint = fUpDowSetPoint(i).Value
            End If

            ' One _Alarm row per channel and alarm number; the table name comes from the equipment
            ' name, so that table must exist in gdbTrab.
            strSql = "SELECT * FROM " & strTemp & "_Alarm WHERE IndexCanal = " & CStr(pintCanal) & " and Alarme = " & CStr(i) & ";"

            rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An existing row is edited in place; nothing is inserted, so a channel without alarm
            ' rows keeps nothing.
            If Not rs.EOF Then
                rs.Edit()
                rs.Fields("Histerese").Value = sngHisteresAlarme
                rs.Fields("Cond_Alarme").Value = intTempAlarmeCond
                rs.Fields("Espera").Value = sngEsperaAlarme
                rs.Fields("SetPoint").Value = sngSetPoint
                rs.Update()
            End If
            rs.Close()

        Next


        ' Alarme_1 and Alarme_2 in this row are left alone here; FunBlnSaveOnlyAlarmsDB writes
        ' them from the grid.
        strSql = "SELECT * FROM " & strTemp & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"

        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            rs.Edit()
            rs.Fields("TipoSensor").Value = intTempTipoSensor
            rs.Fields("Offset").Value = sngOffSet
            rs.Fields("PDecimal").Value = intTempIndPD
            rs.Fields("Ind_Min").Value = sngIndMin
            rs.Fields("Ind_Max").Value = sngIndMax
            rs.Fields("FreqMaxUnEng").Value = singFreqMax
            rs.Update()
        End If
        rs.Close()

        ' For sensor position 8 the burn-out value is copied into every channel's _Config row, not
        ' just pintCanal, so all channels share one value.
        If cmbTipoSensor.SelectedIndex = 8 Then
            strSql = "SELECT * FROM " & strTemp & "_Config ;"

            rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                Do While Not rs.EOF
                    rs.Edit()
                    rs.Fields("BurnOut").Value = singBurnOut
                    rs.Update()
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
        End If

        ' Reached only when every step succeeded; an exception propagates to the caller,
        ' FormClosed or cmdOk_Click.
        FunBlnSalvarBDDadosCanal = True

    End Function

    ''' <summary>
    ''' Stores the relay codes of both alarms (0, 1 or 2, as mapped from the grid text) in channel
    ''' pintIndex's _Config row; a missing row is left alone.
    ''' </summary>
    Public Function FunBlnSaveOnlyAlarmsDB(ByVal pintIndex As Short, ByVal pintTipoAlarme1 As Short, ByVal pintTipoAlarme2 As Short) As Boolean
        Dim intIndexEquip As Integer = 0
        Dim rs As DAO.Recordset
        Dim strTemp As String = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

        Dim strSql As String = String.Empty


        strSql = "SELECT * FROM " & strTemp & "_Config WHERE IndexCanal = " & CStr(pintIndex) & " ;"

        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            rs.Edit()
            rs.Fields("Alarme_1").Value = pintTipoAlarme1
            rs.Fields("Alarme_2").Value = pintTipoAlarme2
            rs.Update()
        End If
        rs.Close()

    End Function

    ''' <summary>
    ''' Reads Alarme_1 and Alarme_2 into the ByRef arguments, which keep their incoming values when
    ''' the row is missing or a column is null, so callers pass zeros as defaults.
    ''' </summary>
    Public Function FunBlnGetOnlyAlarmsDB(ByVal pintIndex As Short, ByRef pintTipoAlarme1 As Short, ByRef pintTipoAlarme2 As Short) As Boolean
        Dim intIndexEquip As Integer = 0
        Dim rs As DAO.Recordset
        Dim strTemp As String = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

        Dim strSql As String = String.Empty


        strSql = "SELECT * FROM " & strTemp & "_Config WHERE IndexCanal = " & CStr(pintIndex) & " ;"

        rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("Alarme_1").Value) Then 'Alarme1
                pintTipoAlarme1 = CShort(rs.Fields("Alarme_1").Value)
            End If
            If Not IsDBNull(rs.Fields("Alarme_2").Value) Then 'Alarme2
                pintTipoAlarme2 = CShort(rs.Fields("Alarme_2").Value)
            End If
        End If
        rs.Close()

    End Function

    ''' <summary>
    ''' Loads channel pintCanal from _Config and _Alarm into the controls and remembers it for the
    ''' later save; each null column leaves its zero default.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean

        FunBlnGetBDDadosCanal = False
        ' Stored first so the handlers raised by the control updates below (sensor, decimal point)
        ' already see the new channel.
        fintCanal = pintCanal
        ' intIndexEquip IDENTIFICA O EQUIPAMENTO MODELO
        Dim intIndexEquip As Integer = 0, intTipoSensor As Integer, intPDecimal As Integer, intAlarme_1 As Integer, intAlarme_2 As Integer, i As Byte
        Dim rs1, rs2 As DAO.Recordset
        Dim sngOffSet As Single, sngIndMin As Single, sngIndMax As Single
        Dim arrIntAlarmeCond(2) As Integer, arrSngHisteresAlarme(2) As Single, arrSngEsperaAlarme(2) As Single, arrSngSetPointAlarme(2) As Single
        Dim singBurnOut As Single, singFreqMax As Single
        Dim strTemp As String = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

        intTipoSensor = 0
        sngOffSet = 0.0
        intPDecimal = 0
        sngIndMin = 0.0
        sngIndMax = 0.0
        intAlarme_1 = 0
        intAlarme_2 = 0
        singFreqMax = 0.0

        singBurnOut = 0.0

        Dim strSql As String = String.Empty


        strSql = "SELECT * FROM " & strTemp & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"

        rs2 = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs2.EOF Then

            If rs2.Fields("TipoSensor").Value IsNot System.DBNull.Value Then
                intTipoSensor = CInt(rs2.Fields("TipoSensor").Value)
            Else
                ' A null sensor type is shown as position 15.
                intTipoSensor = 15
            End If

            If rs2.Fields("Offset").Value IsNot System.DBNull.Value Then
                sngOffSet = CSng(rs2.Fields("Offset").Value)
            End If

            If rs2.Fields("PDecimal").Value IsNot System.DBNull.Value Then
                intPDecimal = CInt(rs2.Fields("PDecimal").Value)
            End If

            If rs2.Fields("Ind_Min").Value IsNot System.DBNull.Value Then
                sngIndMin = CSng(rs2.Fields("Ind_Min").Value)
            End If

            If rs2.Fields("Ind_Max").Value IsNot System.DBNull.Value Then
                sngIndMax = CSng(rs2.Fields("Ind_Max").Value)
            End If

            If rs2.Fields("Alarme_1").Value IsNot System.DBNull.Value Then 'Alarme1
                intAlarme_1 = CInt(rs2.Fields("Alarme_1").Value)
            End If

            If rs2.Fields("Alarme_2").Value IsNot System.DBNull.Value Then 'Alarme2
                intAlarme_2 = CInt(rs2.Fields("Alarme_2").Value)
            End If

            If rs2.Fields("FreqMaxUnEng").Value IsNot System.DBNull.Value Then 'Frequencia
                singFreqMax = CSng(rs2.Fields("FreqMaxUnEng").Value)
            End If

            If rs2.Fields("BurnOut").Value IsNot System.DBNull.Value Then
                singBurnOut = CSng(rs2.Fields("BurnOut").Value)
            End If

        End If
        rs2.Close()

        Dim strLang, tStrTemp As String
        Dim rsUnit As DAO.Recordset

        strLang = GetStrings(392 + gintLanguage)
        tStrTemp = String.Empty

        ' Channels 1 to 4 list every sensor; other channels leave out rows with IsFrequence set,
        ' so the frequency sensors are not offered there.
        If pintCanal >= 1 And pintCanal <= 4 Then
            tStrTemp = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " ; "
        Else
            tStrTemp = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " AND IsFrequence = FALSE "
        End If

        ' The list is refilled for each channel, and the stored TipoSensor is then applied as a
        ' position in it.
        cmbTipoSensor.Items.Clear()
        rsUnit = gdbConst.OpenRecordset(tStrTemp, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsUnit.EOF Then
            Do While Not rsUnit.EOF
                cmbTipoSensor.Items.Add(rsUnit("NomeSensor" & strLang).Value)
                rsUnit.MoveNext()
            Loop
        End If
        rsUnit.Close()


        'Leitura dos dados da Tabela alarm
        For i = 1 To 2
            ' Alarm values go into arrays indexed 1 and 2, matching the control arrays; index 0 is
            ' unused.
            strSql = "SELECT * FROM " & strTemp & "_Alarm WHERE IndexCanal = " & CStr(pintCanal) & " and Alarme = " & CStr(i) & ";"

            rs1 = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs1.EOF Then
                If rs1.Fields("Histerese").Value IsNot System.DBNull.Value Then
                    arrSngHisteresAlarme(i) = CSng(rs1.Fields("Histerese").Value)
                End If
                If rs1.Fields("Cond_Alarme").Value IsNot System.DBNull.Value Then
                    arrIntAlarmeCond(i) = CInt(rs1.Fields("Cond_Alarme").Value)
                End If
                If rs1.Fields("Espera").Value IsNot System.DBNull.Value Then
                    arrSngEsperaAlarme(i) = CSng(rs1.Fields("Espera").Value)
                End If
                If rs1.Fields("SetPoint").Value IsNot System.DBNull.Value Then
                    arrSngSetPointAlarme(i) = CSng(rs1.Fields("SetPoint").Value)
                End If

            End If
            rs1.Close()

        Next

        Me.Text = gstrEquip & ": Canal " & pintCanal
        ' Setting the sensor raises SelectedIndexChanged, which runs Sub_HabilitaIndMinEIndMax,
        ' and setting the decimal point raises the rescale handler; the stored values assigned
        ' below overwrite what those handlers set. A stored value that is not a valid position
        ' makes the assignment throw.
        cmbTipoSensor.SelectedIndex = intTipoSensor
        cmbPontoDecimal.SelectedIndex = intPDecimal
        If intTipoSensor = 8 And intIndexEquip > 1 Then 'EL 087
            ' The minimum is lowered before the value is assigned, so a stored negative offset
            ' down to -200 is accepted.
            nUpDowOffSet.Minimum = -200
        End If

        ' 65531 is above 32768 and decodes to -1 * (65536 - 65531) = -5; in the Try branch, a
        ' value outside the control's range throws and the Catch shows 0.
        If sngOffSet > 32768 Then
            nUpDowOffSet.Value = -1 * (65536 - sngOffSet)
        Else
            Try
                nUpDowOffSet.Value = CDec(sngOffSet)
            Catch ex As Exception
                nUpDowOffSet.Value = 0
            End Try
        End If

        If intTipoSensor = 8 And intIndexEquip > 1 Then 'EL 087
            nUpDowIndMin.Minimum = -200
        End If

        If sngIndMin > 32768 Then
            nUpDowIndMin.Value = -1 * (65536 - sngIndMin)
        Else
            Try
                nUpDowIndMin.Value = CDec(sngIndMin)
            Catch ex As Exception
                nUpDowIndMin.Value = 0
            End Try
        End If

        If sngIndMax > 32768 Then
            nUpDowIndMax.Value = -1 * (65536 - sngIndMax)
        Else
            Try
                nUpDowIndMax.Value = CDec(sngIndMax)
            Catch ex As Exception
                nUpDowIndMax.Value = 0
            End Try
        End If

        ' The frequency field is enabled only for channels 1 to 4 with sensor 16; elsewhere the
        ' group is disabled even when a value is stored.
        If pintCanal >= 1 And pintCanal <= 4 Then
            If intTipoSensor = 16 Then
                Try
                    nUDEntradaFreq.Value = CDec(singFreqMax)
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


        '----------------------------------------------

        For i = 1 To 2

            ' The stored condition is used directly as a list position.
            fcmbCondAlarme(i).SelectedIndex = arrIntAlarmeCond(i)

            ' Here the sign test is a bitwise And: the value is converted to an integer and
            ' checked for bit 15 (32768). For example, 65526 has that bit set and is shown as -10.
            If arrSngEsperaAlarme(i) And 32768 Then
                Try
                    ' The value passes through CStr and is converted back to Decimal on
                    ' assignment; a value outside Minimum to Maximum throws, and the Catch uses
                    ' the control's Minimum.
                    fUpDowTEspera(i).Value = CStr(-1 * (65536 - arrSngEsperaAlarme(i)))
                Catch ex As Exception
                    fUpDowTEspera(i).Value = fUpDowTEspera(i).Minimum
                End Try
            Else
                Try
                    fUpDowTEspera(i).Value = CStr(arrSngEsperaAlarme(i))
                Catch ex As Exception
                    fUpDowTEspera(i).Value = fUpDowTEspera(i).Minimum
                End Try
            End If

            ' Hysteresis and setpoint use the plain greater-than-32768 test.
            If arrSngHisteresAlarme(i) > 32768 Then
                Try
                    fUpDowHisterese(i).Value = CStr(-1 * (65536 - arrSngHisteresAlarme(i)))
                Catch ex As Exception
                    fUpDowHisterese(i).Value = fUpDowHisterese(i).Minimum
                End Try
            Else
                Try
                    fUpDowHisterese(i).Value = CStr(arrSngHisteresAlarme(i))
                Catch ex As Exception
                    fUpDowHisterese(i).Value = fUpDowHisterese(i).Minimum
                End Try
            End If

            If arrSngSetPointAlarme(i) > 32768 Then
                Try
                    fUpDowSetPoint(i).Value = CStr(-1 * (65536 - arrSngSetPointAlarme(i)))
                Catch ex As Exception
                    fUpDowSetPoint(i).Value = fUpDowSetPoint(i).Minimum
                End Try
            Else
                Try
                    fUpDowSetPoint(i).Value = CStr(arrSngSetPointAlarme(i))
                Catch ex As Exception
                    fUpDowSetPoint(i).Value = fUpDowSetPoint(i).Minimum
                End Try
            End If

        Next

        '----------------------------------------------

        If singBurnOut > 32768 Then
            nBurnOutUnico.Value = -1 * (65536 - singBurnOut)
        Else
            Try
                nBurnOutUnico.Value = CDec(singBurnOut)
            Catch ex As Exception
                nBurnOutUnico.Value = 0
            End Try
        End If

        ' Always True once reached; exceptions not caught above propagate to the caller.
        Return True

    End Function


    ''' <summary>
    ''' Adds one grid row per _Config row, read through a separate OLE DB connection to Trab.mdb,
    ''' showing a channel label and the relay text of each alarm.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeXM210()
        Dim cnDadosAlarme As System.Data.OleDb.OleDbConnection
        Dim cmDadosAlarme As System.Data.OleDb.OleDbCommand
        Dim drDadosAlarme As System.Data.OleDb.OleDbDataReader
        Dim stConnectionState As System.Data.ConnectionState
        Dim intIndexEquip, intAlarme1, intAlarme2 As Integer
        Dim strSql, strNomeEquip As String
        Dim strCanal, strAlarme1, strAlarme2 As String

        strCanal = ""
        intAlarme1 = 0
        intAlarme2 = 0
        strAlarme1 = ""
        strAlarme2 = ""

        ' Confirmar os Dados para o Grid de Saída
        intAlarme2 = 16 ' Inicializando os Canais Unidade


        ' Any error jumps to the handler at the end, which shows a message and stops filling; rows
        ' already added stay in the grid.
        On Error GoTo AtualizaGridSaida_Error
        cnDadosAlarme = New System.Data.OleDb.OleDbConnection
        cmDadosAlarme = New System.Data.OleDb.OleDbCommand

        ' Opens the same working database file through the Jet 4.0 OLE DB provider; gstrAppPathDB
        ' is joined directly to the file name, so it must end with a path separator.
        cnDadosAlarme.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

        ' The state is captured before Open, so the error handler can tell whether this method
        ' opened the connection.
        stConnectionState = cnDadosAlarme.State

        If cnDadosAlarme.State = ConnectionState.Closed Then
            cnDadosAlarme.Open()
        End If

        cmDadosAlarme.Connection = cnDadosAlarme


        ' Retira informações do Banco de Dados do Estudo na Tabela Config
        intIndexEquip = 0
        strNomeEquip = ""

        Call Sub_GetIDandNomeEqui(intIndexEquip, strNomeEquip) ' Informações do Estudo 

        ' There is no ORDER BY: rows arrive in the table's read order, and the counter below
        ' numbers them 1, 2, 3 whatever their IndexCanal.
        strSql = "SELECT * FROM " & strNomeEquip & "_Config ;"
        cmDadosAlarme.CommandText = strSql

        drDadosAlarme = cmDadosAlarme.ExecuteReader

        Do While drDadosAlarme.Read()

            ' DoEvents lets the window repaint and handle input while rows are read, so other
            ' handlers can run in the middle of this loop.
            Application.DoEvents()


            ' Relay code mapping: 0 or null gives string 89, 1 gives string 90, and any other
            ' value gives string 91; CellValueChanged maps the same strings back to 0, 1 and 2.
            If Not IsDBNull(drDadosAlarme.Item("Alarme_1")) Then
                If drDadosAlarme.Item("Alarme_1") = 0 Then 'Condição1
                    strAlarme1 = GetStrings(89 + gintLanguage) '"Nenhum"
                ElseIf drDadosAlarme.Item("Alarme_1") = 1 Then 'Condição1
                    strAlarme1 = GetStrings(90 + gintLanguage) '"Relê 1"
                Else
                    strAlarme1 = GetStrings(91 + gintLanguage) '"Relê 2"
                End If
            Else
                strAlarme1 = GetStrings(89 + gintLanguage) '"Nenhum"
            End If

            If Not IsDBNull(drDadosAlarme.Item("Alarme_2")) Then
                If drDadosAlarme.Item("Alarme_2") = 0 Then 'Condição1
                    strAlarme2 = GetStrings(89 + gintLanguage) '"Nenhum"
                ElseIf drDadosAlarme.Item("Alarme_2") = 1 Then 'Condição1
                    strAlarme2 = GetStrings(90 + gintLanguage) '"Relê 1"
                Else
                    strAlarme2 = GetStrings(91 + gintLanguage) '"Relê 2"
                End If
            Else
                strAlarme2 = GetStrings(89 + gintLanguage) '"Nenhum"
            End If


            ' The counter labels row k (counting from 0) as channel k + 1; CellValueChanged relies
            ' on this when it saves row k to IndexCanal k + 1.
            intAlarme1 = intAlarme1 + 1

            strCanal = GetStrings(92 + gintLanguage) & CStr(intAlarme1) '"Canal " + CStr(i)

            Dim Row() As String = {strCanal, strAlarme1, strAlarme2}
            dgViewSaida.Rows.Add(Row)

        Loop

        drDadosAlarme.Close()
        cnDadosAlarme.Close()

        cnDadosAlarme.Dispose()
        cmDadosAlarme.Dispose()

        dgViewSaida.Columns(0).ReadOnly = True

        Exit Sub
AtualizaGridSaida_Error:

        MsgBox("Error unexpected.", MsgBoxStyle.Critical)

        ' stConnectionState was recorded while the new connection was still closed, so this branch
        ' closes it whenever the error came after it was created.
        If stConnectionState = ConnectionState.Closed Then
            cnDadosAlarme.Close()
        End If

    End Sub

    Private Sub dgViewSaida_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub
    Private Sub dgViewSaida_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellEndEdit


    End Sub

    ''' <summary>
    ''' Converts the edited row's relay texts back to codes, marks the open file as changed when a
    ''' code differs from the stored one, and always writes both codes to _Config for channel
    ''' RowIndex + 1.
    ''' </summary>
    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
        Dim blnRetorno As Boolean = False
        Dim strAlarme1 As String
        Dim strAlarme2 As String
        Dim intTempForm, intTempBD, intAlarme1, intAlarme2 As Integer

        intTempForm = 0
        intTempBD = 0

        ' Created is False while the constructor fills the grid, so the initial load does not
        ' write back to the database.
        If dgViewSaida.Created Then
            If dgViewSaida.Rows.Count > 0 Then
                ' Stored codes come back in intTempForm for Alarm 1 and intTempBD for Alarm 2, and
                ' stay 0 when nothing is stored.
                blnRetorno = FunBlnGetOnlyAlarmsDB((e.RowIndex + 1), intTempForm, intTempBD)

                strAlarme1 = dgViewSaida.Rows(e.RowIndex).Cells(1).Value

                intAlarme1 = 0
                ' The comparison ignores case; any text other than strings 90 and 91, including
                ' string 89, yields 0.
                If StrComp(strAlarme1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    intAlarme1 = 1
                ElseIf StrComp(strAlarme1, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                    intAlarme1 = 2
                Else
                    intAlarme1 = 0
                End If

                If intTempForm <> intAlarme1 Then
                    ' The change flag is raised only when a file is open or has been saved; the
                    ' new code is written to the table either way.
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                strAlarme2 = dgViewSaida.Rows(e.RowIndex).Cells(2).Value

                intAlarme2 = 0
                If StrComp(strAlarme2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                    intAlarme2 = 1
                ElseIf StrComp(strAlarme2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                    intAlarme2 = 2
                Else
                    intAlarme2 = 0
                End If

                If intTempBD <> intAlarme2 Then
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                ' Both codes are written even when neither changed.
                blnRetorno = FunBlnSaveOnlyAlarmsDB((e.RowIndex + 1), intAlarme1, intAlarme2)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Saves the channel only when the alarm panel is hidden, then closes; closing runs FormClosed,
    ''' which saves the channel again.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If panelAlarm.Visible = True Then

        Else
            FunBlnSalvarBDDadosCanal(fintCanal)
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Replaces each typed character with the null character (the conversion of an empty string),
    ''' so key presses do not enter their own characters into the sensor combo.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = String.Empty

    End Sub

    ''' <summary>
    ''' Reapplies limits, decimal point and enabled fields for the new sensor, enables the frequency
    ''' group only for position 16 and the burn-out group only for position 8, and flags the file
    ''' when the choice differs from the channel's stored sensor.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Call Sub_HabilitaIndMinEIndMax()
        Dim intTipoSensor As Integer
        ' A fresh business object is created for this one GetTipoSensor lookup instead of using
        ' the shared field.
        Dim clsP As New cls_Bussines_XM210()

        intTipoSensor = cmbTipoSensor.SelectedIndex

        Select Case intTipoSensor
            Case 16
                gbFreqMax.Enabled = True

            Case Else
                gbFreqMax.Enabled = False
        End Select

        '-----------Burn Out PT-100----------------
        Select Case intTipoSensor
            Case 8
                gbBurnOutUnico.Enabled = True
            Case Else
                gbBurnOutUnico.Enabled = False
        End Select


        ' This also runs while a channel is being loaded; when the loaded value equals the stored
        ' one, no flag is raised.
        If intTipoSensor <> clsP.GetTipoSensor(fintCanal) Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the Equip_Detail defaults of the selected sensor to the channel's gStrParamCanal
    ''' entry and to the decimal point, indicator limits and enabled fields, or shows message 224
    ''' when the equipment has no row for that sensor.
    ''' </summary>
    Private Sub Sub_StartTipoSensor()
        Dim intCanal As Integer
        Dim intIndexEqui As Integer = 0
        Dim rs As DAO.Recordset
        Dim strTemp As String
        Dim strIdEquip As String = ""

        strTemp = ""

        ' fintCanal indexes gStrParamCanal, so a channel must have been loaded first.
        intCanal = fintCanal

        Call Sub_GetIDandNomeEqui(intIndexEqui, strIdEquip)

        strTemp = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEqui & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rs = gdbConst.OpenRecordset(strTemp, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then

            ' Sensor 8 defaults to one decimal and every other sensor to none; sensor 14 also
            ' zeroes both stored indicator limits, which the fallbacks below then use.
            If rs.Fields("TipoSensor").Value = 8 Then 'PT-100
                gStrParamCanal(intCanal).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1

                If intIndexEqui > 1 Then
                    nUpDowIndMin.Minimum = -200
                    nUpDowOffSet.Minimum = -200
                End If

            ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0

            ElseIf rs.Fields("TipoSensor").Value = 14 Then

                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0


                gStrParamCanal(intCanal).IndicMax = 0.0
                gStrParamCanal(intCanal).IndicMin = 0.0

            Else
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0

            End If

            ' A table default wins; otherwise the channel's stored limit is decoded, so an
            ' IndicMin of 65436 has bit 15 set and shows -(65536 - 65436) = -100.
            If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then
                nUpDowIndMin.Value = CDec(rs.Fields("ValorMinimo").Value)
            Else

                If (CLng(gStrParamCanal(intCanal).IndicMin) And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(intCanal).IndicMin)
                Else
                    nUpDowIndMin.Value = gStrParamCanal(intCanal).IndicMin
                End If

            End If

            If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then
                ' A table maximum above the control's Maximum is clamped to that Maximum instead
                ' of being assigned.
                If rs.Fields("ValorMaximo").Value > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = CDec(rs.Fields("ValorMaximo").Value)
                End If
            Else


                If (CLng(gStrParamCanal(intCanal).IndicMax) And 32768) = 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(intCanal).IndicMax)
                Else
                    nUpDowIndMax.Value = gStrParamCanal(intCanal).IndicMax
                End If

            End If


            ' When Alterar is True the user may edit limits, decimals and offset; otherwise they
            ' are locked, though the offset stays editable except for sensor 14.
            If rs.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If rs.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If

            End If

        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        rs.Close()

    End Sub

    ''' <summary>
    ''' Returns the channel's stored TipoSensor: -1 when the column is null, -2 on any exception,
    ''' and the function's default 0 when the channel has no row.
    ''' </summary>
    Public Function GetTipoSensor(ByVal pintCanal As Integer) As Integer

        Try
            Dim intIndexEquip As Integer = 0
            Dim rs As DAO.Recordset
            Dim strSql As String = ""
            Dim strTemp As String = ""

            Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

            strSql = "SELECT * FROM " & strTemp & "_Config WHERE IndexCanal = " & CStr(pintCanal) & " ;"

            rs = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("TipoSensor").Value) Then
                    GetTipoSensor = CInt(rs.Fields("TipoSensor").Value)
                Else
                    GetTipoSensor = -1
                End If
            End If
            rs.Close()

            Return GetTipoSensor

        Catch ex As Exception
            GetTipoSensor = -2
        End Try


    End Function

    ''' <summary>
    ''' Runs on every sensor change: reads the sensor's Equip_Detail row, forces the decimal point
    ''' for known sensor groups, sets indicator ranges by decimal count, loads default limits and
    ''' frequency, and sets which fields and alarm groups are enabled.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim intCanal As Integer
        Dim intIndexEquip As Integer = 0
        Dim rs As DAO.Recordset
        Dim strSql As String = ""
        Dim strTemp As String = ""
        Dim intTempMaxMin, intChangeMaxMin As Integer
        Dim sngTempIndMax As Single


        intCanal = fintCanal

        Call Sub_GetIDandNomeEqui(intIndexEquip, strTemp)

        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIndexEquip & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rs = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            ' Setting cmbPontoDecimal here raises its SelectedIndexChanged when the position
            ' changes, which rescales the fields before this method goes on; sensors not listed
            ' keep the current decimal choice.
            If rs.Fields("TipoSensor").Value = 8 Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            End If

            intChangeMaxMin = 0
            intTempMaxMin = 0

            ' Each decimal place narrows the range tenfold and sets the divisor used for the table
            ' values: 0 gives ±30000 with divisor 1, 1 gives ±3000 with 10, 2 gives ±300 with 100,
            ' and 3 gives ±30 with 1000.
            Select Case cmbPontoDecimal.SelectedIndex

                Case 0

                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000

                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000

                    intTempMaxMin = 0
                    intChangeMaxMin = 1


                Case 1

                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000

                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000

                    intTempMaxMin = 1
                    intChangeMaxMin = 10


                Case 2

                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300

                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300

                    intTempMaxMin = 2
                    intChangeMaxMin = 100


                Case 3

                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30

                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30

                    intTempMaxMin = 3
                    intChangeMaxMin = 1000

                ' With no choice or an unknown one, the ranges stay as they are and the divisor is
                ' 1.
                Case Else
                    intChangeMaxMin = 1


            End Select

            sngTempIndMax = 0

            ' Sensor 8 table values are used unscaled even though that sensor shows one decimal.
            If rs.Fields("TipoSensor").Value = 8 Then
                intChangeMaxMin = 1
            End If


            If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then

                ' For example, a ValorMaximo of 25000 with two decimals gives 250.00; a result
                ' above Maximum is clamped.
                sngTempIndMax = CSng(rs.Fields("ValorMaximo").Value / intChangeMaxMin)

                If sngTempIndMax > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = sngTempIndMax
                End If

            Else
                ' With no table default, the channel's stored limit from the business object is
                ' decoded with the bit-15 test, so 65436 becomes -100.
                If (CLng(sObjBussinesXM210.GetIndMax(fintCanal)) And 32768) = 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sObjBussinesXM210.GetIndMax(fintCanal))
                Else
                    nUpDowIndMax.Value = sObjBussinesXM210.GetIndMax(fintCanal)
                End If
            End If

            ' DecimalPlaces is set after the value and changes only how it is shown.
            nUpDowIndMax.DecimalPlaces = intTempMaxMin


            If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then

                sngTempIndMax = CSng(rs.Fields("ValorMinimo").Value / intChangeMaxMin)

                ' The minimum is clamped only at the lower edge, as the maximum is only at the
                ' upper.
                If sngTempIndMax < nUpDowIndMin.Minimum Then
                    nUpDowIndMin.Value = nUpDowIndMin.Minimum
                Else
                    nUpDowIndMin.Value = sngTempIndMax
                End If

            Else
                If (CLng(sObjBussinesXM210.GetIndMin(fintCanal)) And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sObjBussinesXM210.GetIndMin(fintCanal))
                Else
                    nUpDowIndMin.Value = sObjBussinesXM210.GetIndMin(fintCanal)
                End If
            End If


            nUpDowIndMin.DecimalPlaces = intTempMaxMin

            ' The frequency default applies only to sensor 16, scaled by the same divisor and
            ' clamped to nUDEntradaFreq.Maximum; a null column leaves the field unchanged.
            If rs.Fields("TipoSensor").Value = 16 Then

                If Not IsDBNull(rs.Fields("FreqMaxUnEng").Value) Then

                    sngTempIndMax = CSng(rs.Fields("FreqMaxUnEng").Value / intChangeMaxMin)

                    If sngTempIndMax > nUDEntradaFreq.Maximum Then
                        nUDEntradaFreq.Value = nUDEntradaFreq.Maximum
                    Else
                        nUDEntradaFreq.Value = sngTempIndMax
                    End If

                End If

            End If


            If rs.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                ' For locked sensors 14 and 15 the offset is locked as well.
                If rs.Fields("TipoSensor").Value = 14 Or rs.Fields("TipoSensor").Value = 15 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If

            End If

            If rs.Fields("TipoSensor").Value = 15 Then 'FreqUnBV
                ' Sensor 15 disables both alarm groups; every other sensor enables them again.
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        rs.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty

    End Sub

    ''' <summary>
    ''' Rescales every value field to the chosen decimals: reads the sensor's raw IndMax and IndMin,
    ''' divides them and the current values by 10 to the power of the decimals, resets out-of-range
    ''' values, sets limits, step and decimal places, and flags the file when the choice differs
    ''' from the stored one.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim intChangeMaxMin, intIndMin, intIndMax, intTempIndDecimal, intTempTipoSensor, intTempIndexEquip As Integer
        Dim intTempIndFreq As Integer = 0
        Dim rs As DAO.Recordset
        Dim strSql As String = ""
        Dim strCodeEquip As String
        Dim i As Integer = Nothing
        Dim singValorInc As Single


        intIndMax = 0
        intIndMin = 0
        singValorInc = 0.0
        intTempIndDecimal = 0
        intChangeMaxMin = 0
        intTempIndexEquip = 0
        strCodeEquip = ""

        Call Sub_GetIDandNomeEqui(intTempIndexEquip, strCodeEquip)

        intTempTipoSensor = cmbTipoSensor.SelectedIndex

        strSql = "SELECT * FROM Equip_Detail WHERE Index = " & intTempIndexEquip & " AND TipoSensor = " & intTempTipoSensor & ";"

        rs = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            ' If either raw limit is null, the handler stops with nothing rescaled; if the
            ' equipment has no row for this sensor, both limits stay 0.
            If IsDBNull(rs.Fields("IndMax").Value) Then
                rs.Close()
                Exit Sub
            Else
                intIndMax = CInt(rs.Fields("IndMax").Value)
            End If
            If IsDBNull(rs.Fields("IndMin").Value) Then
                rs.Close()
                Exit Sub
            Else
                intIndMin = CInt(rs.Fields("IndMin").Value)
            End If
        End If
        rs.Close()

        Select Case cmbPontoDecimal.SelectedIndex

            Case 0
                intChangeMaxMin = 1
                intIndMax = CInt(intIndMax / intChangeMaxMin)
                intIndMin = CInt(intIndMin / intChangeMaxMin)
                singValorInc = CSng(1 / intChangeMaxMin)
                intTempIndDecimal = 0

            ' For example, IndMax 30000 and IndMin -1999 with one decimal give limits 3000 and
            ' -200 (CInt rounds -199.9) and a step of 0.1.
            Case 1
                intChangeMaxMin = 10
                intIndMax = CInt(intIndMax / intChangeMaxMin)
                intIndMin = CInt(intIndMin / intChangeMaxMin)
                singValorInc = CSng(1 / intChangeMaxMin)
                intTempIndDecimal = 1

            Case 2
                intChangeMaxMin = 100
                intIndMax = CInt(intIndMax / intChangeMaxMin)
                intIndMin = CInt(intIndMin / intChangeMaxMin)
                singValorInc = CSng(1 / intChangeMaxMin)
                intTempIndDecimal = 2

            Case 3
                intChangeMaxMin = 1000
                intIndMax = CInt(intIndMax / intChangeMaxMin)
                intIndMin = CInt(intIndMin / intChangeMaxMin)
                singValorInc = CSng(1 / intChangeMaxMin)
                intTempIndDecimal = 3

        End Select

        ' Each value is range-checked and reset to 0 before the new Maximum and Minimum are set.
        ' NumericUpDown clamps Value when a limit moves past it, so resetting first gives 0
        ' instead of the nearest limit. Each value is checked after scaling.
        If nUpDowOffSet.Value / intChangeMaxMin > CDec(intIndMax) Or nUpDowOffSet.Value / intChangeMaxMin < CDec(intIndMin) Then
            nUpDowOffSet.Value = 0
        Else
            ' The divisor is counted from zero decimals, not from the previous choice, so an
            ' offset of 50 becomes 5.0 when position 1 is chosen.
            nUpDowOffSet.Value = CDec(nUpDowOffSet.Value / intChangeMaxMin)
        End If

        nUpDowOffSet.Maximum = CDec(intIndMax)

        nUpDowOffSet.Minimum = CDec(intIndMin)

        nUpDowOffSet.Increment = CDec(singValorInc)
        nUpDowOffSet.DecimalPlaces = intTempIndDecimal


        'Burn Out
        If nBurnOutUnico.Value / intChangeMaxMin > CDec(intIndMax) Or nBurnOutUnico.Value / intChangeMaxMin < CDec(intIndMin) Then
            nBurnOutUnico.Value = 0
        Else
            nBurnOutUnico.Value = CDec(nBurnOutUnico.Value / intChangeMaxMin)
        End If

        nBurnOutUnico.Maximum = CDec(intIndMax)

        nBurnOutUnico.Minimum = CDec(intIndMin)

        nBurnOutUnico.Increment = CDec(singValorInc)
        nBurnOutUnico.DecimalPlaces = intTempIndDecimal

        ' Setpoints are captured and scaled before the indicator fields change, because each
        ' change to nUpDowIndMax or nUpDowIndMin raises its ValueChanged handler, which resets the
        ' setpoint limits and could clamp the setpoint values.
        Dim decSetPoint(2) As Decimal
        For i = 1 To 2
            decSetPoint(i) = fUpDowSetPoint(i).Value / intChangeMaxMin
        Next

        '-----------------------
        nUpDowIndMax.Value = CDec(nUpDowIndMax.Value / intChangeMaxMin)

        ' Scaled first, then checked against the new limits and reset to 0 if outside them.
        If CDec(nUpDowIndMax.Value) > CDec(intIndMax) Or CDec(nUpDowIndMax.Value) < CDec(intIndMin) Then
            nUpDowIndMax.Value = 0
        End If

        nUpDowIndMax.Maximum = CDec(intIndMax)
        nUpDowIndMax.Minimum = CDec(intIndMin)

        nUpDowIndMax.Increment = CDec(singValorInc)
        nUpDowIndMax.DecimalPlaces = intTempIndDecimal

        '----------------------------------------
        nUpDowIndMin.Value = CDec(nUpDowIndMin.Value / intChangeMaxMin)

        If CDec(nUpDowIndMin.Value) > CDec(intIndMax) Or CDec(nUpDowIndMin.Value) < CDec(intIndMin) Then
            nUpDowIndMin.Value = 0
        End If

        nUpDowIndMin.Maximum = CDec(intIndMax)
        nUpDowIndMin.Minimum = CDec(intIndMin)

        nUpDowIndMin.Increment = CDec(singValorInc)
        nUpDowIndMin.DecimalPlaces = intTempIndDecimal
        '----------------------------------------

        If intTempTipoSensor = 16 Then

            ' The frequency field is rescaled only while sensor position 16 is selected.
            nUDEntradaFreq.Value = CDec(nUDEntradaFreq.Value / intChangeMaxMin)

            If CDec(nUDEntradaFreq.Value) > CDec(intIndMax) Or CDec(nUDEntradaFreq.Value) < CDec(intIndMin) Then
                nUDEntradaFreq.Value = 0
            End If

            nUDEntradaFreq.Maximum = CDec(intIndMax)
            nUDEntradaFreq.Minimum = CDec(intIndMin)

            nUDEntradaFreq.Increment = CDec(singValorInc)
            nUDEntradaFreq.DecimalPlaces = intTempIndDecimal
        End If
        '----------------------------------------

        For i = 1 To 2

            ' Hysteresis limits follow the raw sensor limits, while setpoint limits follow the
            ' current indicator values.
            fUpDowHisterese(i).Value = CDec(fUpDowHisterese(i).Value / intChangeMaxMin)

            If CDec(fUpDowHisterese(i).Value) > CDec(intIndMax) Or CDec(fUpDowHisterese(i).Value) < CDec(intIndMin) Then
                fUpDowHisterese(i).Value = 0
            End If

            fUpDowHisterese(i).Maximum = CDec(intIndMax)
            fUpDowHisterese(i).Minimum = CDec(intIndMin)
            fUpDowHisterese(i).Increment = CDec(singValorInc)
            fUpDowHisterese(i).DecimalPlaces = intTempIndDecimal

            fUpDowSetPoint(i).Maximum = nUpDowIndMax.Value
            fUpDowSetPoint(i).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(i).Increment = CDec(singValorInc)

            fUpDowSetPoint(i).DecimalPlaces = intTempIndDecimal


            ' A setpoint outside the indicator range is reset to the indicator minimum, not to 0.
            If decSetPoint(i) > nUpDowIndMax.Value Or decSetPoint(i) < nUpDowIndMin.Value Then
                fUpDowSetPoint(i).Value = nUpDowIndMin.Value
            Else
                fUpDowSetPoint(i).Value = decSetPoint(i)
            End If

        Next

        '----------------------------------------

        If cmbPontoDecimal.SelectedIndex <> sObjBussinesXM210.GetPDecimal(fintCanal) Then
            ' The flag is raised when the decimal choice differs from the channel's stored one and
            ' a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub

    Private Sub nUpDowHisterese2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese2.ValueChanged


    End Sub

    Private Sub frmXm210AlarmeConfig_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    Private Sub frmXm210AlarmeConfig_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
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
    ''' Keeps both setpoint ranges between the two indicator values whatever their order, so with
    ''' min 100 and max 50 the setpoints are limited to 50 through 100.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint2.Maximum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint1.Minimum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint2.Minimum = CDec(nUpDowIndMax.Value)
        Else
            nUpDowSetPoint1.Maximum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint2.Maximum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint1.Minimum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint2.Minimum = CDec(nUpDowIndMin.Value)
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the maximum handler, run when the minimum changes, so the setpoint ranges follow
    ''' either edit.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged


        If nUpDowIndMin.Value > nUpDowIndMax.Value Then

            nUpDowSetPoint1.Minimum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint2.Minimum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint1.Maximum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint2.Maximum = CDec(nUpDowIndMin.Value)
        Else
            nUpDowSetPoint1.Minimum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint2.Minimum = CDec(nUpDowIndMin.Value)
            nUpDowSetPoint1.Maximum = CDec(nUpDowIndMax.Value)
            nUpDowSetPoint2.Maximum = CDec(nUpDowIndMax.Value)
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

    ''' <summary>
    ''' Because a handler is attached, even an empty one, the grid does not show its default error
    ''' dialog when a cell value cannot be handled.
    ''' </summary>
    Private Sub dgViewSaida_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError

    End Sub


End Class
