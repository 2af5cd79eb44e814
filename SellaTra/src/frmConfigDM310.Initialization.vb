Imports DAO
Partial Friend Class frmConfigDM310
	Inherits System.Windows.Forms.Form

    Sub Sub_AtualizaLinguafrmConfigDM310()
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        Dim intntab As Short

        ' Caption string = base + tab number + language offset. Tab 1 of tabConfig uses 207 +
        ' gintLanguage, and tab 1 of tabAlarm uses 12 + gintLanguage.
        For intntab = 1 To tabConfig.Tabs.Count
            'UPGRADE_WARNING: Tabs property tabConfig.Tabs.Item has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            tabConfig.Tabs.Item(intntab).Caption = Mod_General.GetStrings(206 + intntab + Mod_General.gintLanguage)
        Next intntab
        For intntab = 1 To tabAlarm.Tabs.Count
            'UPGRADE_WARNING: Tabs property tabAlarm.Tabs.Item has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            tabAlarm.Tabs.Item(intntab).Caption = Mod_General.GetStrings(11 + intntab + Mod_General.gintLanguage)
        Next intntab

        fraInput.Text = Mod_General.GetStrings(48 + Mod_General.gintLanguage)
        lblTipoSensor.Text = Mod_General.GetStrings(49 + Mod_General.gintLanguage)
        lblOffset.Text = Mod_General.GetStrings(50 + Mod_General.gintLanguage)
        lblPontoDecimal.Text = Mod_General.GetStrings(51 + Mod_General.gintLanguage)
        lblIndicMax.Text = Mod_General.GetStrings(52 + Mod_General.gintLanguage)
        lblIndicacaoMin.Text = Mod_General.GetStrings(53 + Mod_General.gintLanguage)
        'Configura Alarme
        lblCondAlarme.Text = Mod_General.GetStrings(80 + Mod_General.gintLanguage) & ":"
        lblHisterese.Text = Mod_General.GetStrings(81 + Mod_General.gintLanguage) & ":"
        lblTempoEspera.Text = Mod_General.GetStrings(82 + Mod_General.gintLanguage) & ":"
        lblSetPoint.Text = Mod_General.GetStrings(83 + Mod_General.gintLanguage) & ":"
        gbSaida.Text = Mod_General.GetStrings(84 + Mod_General.gintLanguage)
        cmdDownload.Text = Mod_General.GetStrings(85 + Mod_General.gintLanguage)
        cmdUpload.Text = Mod_General.GetStrings(86 + Mod_General.gintLanguage)
        cmdOk.Text = Mod_General.GetStrings(88 + Mod_General.gintLanguage)

        'Tipo Retransmissao
        gbTipoRetransmissao.Text = Mod_General.GetStrings(14 + Mod_General.gintLanguage)
        gbRRemotaLocal.Text = Mod_General.GetStrings(15 + Mod_General.gintLanguage)
        gbRetransAutLoc.Text = Mod_General.GetStrings(16 + Mod_General.gintLanguage)
        lblCanalInicial.Text = Mod_General.GetStrings(17 + Mod_General.gintLanguage) & ":"
        lblVarredura.Text = Mod_General.GetStrings(38 + Mod_General.gintLanguage) & ":"

        cmbTRReferencia.Items.Clear()
        cmbTRReferencia.Items.Add(Mod_General.GetStrings(18 + Mod_General.gintLanguage))
        cmbTRReferencia.Items.Add(Mod_General.GetStrings(19 + Mod_General.gintLanguage))

        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(20 + Mod_General.gintLanguage))
        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(21 + Mod_General.gintLanguage))
        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(22 + Mod_General.gintLanguage))

        cmdModoRele1.Items.Clear()
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")

        'Criando as linhas de canal para o grid
        Dim intEqId As Integer
        Dim strNome As String
        intEqId = 0
        strNome = "" 'serve apenas para setar uma string na função Sub_GetIDandNomeEqui, nao tem funcao ja q a
        'variavel ja eh global e nao eh usada neste sub.
        Mod_Comm.Sub_GetIDandNomeEqui(intEqId, strNome)
        ' Mirrors the channel entries added in Sub_InicializaForm, so a language change keeps the
        ' same list positions.
        Select Case intEqId

            Case 1, 6

                For intntab = 1 To 10
                    If intEqId = 6 Then
                        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(93 + Mod_General.gintLanguage) & " " & intntab)
                    End If
                Next intntab

            Case 2, 5

                For intntab = 1 To 16
                    cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(93 + Mod_General.gintLanguage) & " " & intntab)
                Next intntab
        End Select

        With dgViewSaida
            .Columns(0).HeaderText = Mod_General.GetStrings(93 + Mod_General.gintLanguage)
            .Columns(1).HeaderText = Mod_General.GetStrings(94 + Mod_General.gintLanguage)
            .Columns(2).HeaderText = Mod_General.GetStrings(95 + Mod_General.gintLanguage)
        End With

        ' Items are replaced in place, so positions 0, 1 and 2 keep matching alarm codes 0
        ' (manual), 1 (automatic) and any other value (Desprezado).
        With Alarme_1
            'Manual
            .Items(0) = Mod_General.GetStrings(89 + Mod_General.gintLanguage)
            'Automatico
            .Items(1) = Mod_General.GetStrings(90 + Mod_General.gintLanguage)
            'Desprezado
            .Items(2) = Mod_General.GetStrings(91 + Mod_General.gintLanguage)
        End With

        With Alarme_2
            'Manual
            .Items(0) = Mod_General.GetStrings(89 + Mod_General.gintLanguage)
            'Automatico
            .Items(1) = Mod_General.GetStrings(90 + Mod_General.gintLanguage)
            'Desprezado
            .Items(2) = Mod_General.GetStrings(91 + Mod_General.gintLanguage)
        End With

        dgViewSaida.Update()

    End Sub
    Sub Sub_AtualizaArrayAntesTrocarLingua()
        Sub_AtualizaArrayDM()
        'UPGRADE_WARNING: Couldn't resolve default property of object tabConfig.SelectedItem.Index. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False
    End Sub
    Public Sub frmConfigDM310_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim bytMajorVer As Integer
        Dim bytMinorVer As Integer
        Dim bytRevision As Integer
        Dim blnVersaoOk As Boolean

        ' When offline the firmware is not queried, so gbModoRele keeps its designer state.
        If Mod_Comm.gintOnLineStatus = 0 Then Exit Sub

        blnVersaoOk = Mod_Comm.FunGetFirmwareVersion(bytMajorVer, bytMinorVer, bytRevision)
        ' Relay mode is enabled only for firmware 2.8.8 and later. For example, 2.8.7 stays
        ' disabled, while 2.9.0 and 3.0.0 are enabled. Minor and revision are compared only when
        ' the higher parts are equal.
        If bytMajorVer > 2 Or (bytMajorVer = 2 And bytMinorVer > 8) Or (bytMajorVer = 2 And bytMinorVer = 8 And bytRevision >= 8) Then
            gbModoRele.Enabled = True
        Else
            gbModoRele.Enabled = False
        End If
    End Sub
    Sub Sub_InicializaForm()
        Dim strSQL As String
        Dim intEqId As Short
        Dim rsEquipDeatil As Recordset
        Dim rsPontoDec As Recordset
        Dim rsCAlarme As Recordset
        Dim rsConstDB As Recordset
        Dim strNome As String
        Dim strModbusTable As String
        Dim strModbusTable_Mdb As String
        Dim intCanalAllowed As Integer

        strSQL = String.Empty
        intEqId = 0
        strNome = String.Empty

        'Ajusta Menus Enable ou Disable
        If gintOnLineStatus And gcstOnlineState Then
            cmdUpload.Enabled = True
            cmdDownload.Enabled = True
        Else
            cmdUpload.Enabled = False
            cmdDownload.Enabled = False
        End If

        'Limpa Grid Alarme
        dgViewSaida.Rows.Clear()

        ' Several lists built here (cmbTRReferencia, cmbRALAutoLocal, the relay modes) are cleared
        ' and rebuilt below. Their final contents come from the later lines.
        Sub_AtualizaLinguafrmConfigDM310()

        'seleciona o eqto que está trabalhando no momento
        Dim strDbIdioma As String
        strDbIdioma = GetStrings(392 + Mod_General.gintLanguage)

        strSQL = "SELECT * FROM Equipamento ; "
        ' Only the first row of Equipamento is read. With no rows, intEqId stays 0 and strNome
        ' stays empty.
        rsConstDB = Mod_General.gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        'Verifica preenchimento
        If Not rsConstDB.EOF Then
            'Obtem registro
            intEqId = rsConstDB.Fields("EqId").Value
            strNome = rsConstDB.Fields("Nome").Value
            ' Builds the caption text as the name, then "/V", then the version field. For example,
            ' version 3 gives "<name>/V3".
            Mod_General.gstrEquip = rsConstDB.Fields("Nome").Value & "/V" & rsConstDB.Fields("Versao").Value
        End If
        rsConstDB.Close()

        'muda a caption do Form de acordo com o equipamento
        intCanalAllowed = 0
        Select Case intEqId
            Case 1, 6
                ' Equipment 1 and 6 have 10 channels, so channel tabs 11 to 16 are removed.
                ' Removal runs from 16 down so the remaining indices do not shift mid-loop. It is
                ' skipped once the tab strip already has 10 or fewer tabs.
                If tabConfig.Tabs.Count > 10 Then
                    'UPGRADE_WARNING: Tabs property tabConfig.Tabs.Remove has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                    For intCanalAllowed = 16 To 11 Step -1
                        tabConfig.Tabs.Remove(intCanalAllowed)
                    Next
                End If
        End Select

        '--- configuracao da tabela do modbus ---

        strModbusTable = ""

        strModbusTable = strNome & "_Modbus"
        ' The Modbus table is copied into Trab.mdb only when offline and monitoring is not
        ' checked. The alarm report table below is always copied.
        If (frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0) Then
            'copiando a tabela para o .mdb de trabalho
            ModSub_CopiaTabela(strModbusTable, gdbConst, gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", strModbusTable)
        End If

        strModbusTable_Mdb = ""

        strModbusTable = strNome & "_AlarmeReport"
        'copiando a tabela para o .mdb de trabalho
        ModSub_CopiaTabela(strModbusTable, gdbConst, gdbTrab, Mod_General.gstrAppPathDB, "Trab.mdb", strModbusTable)

        Me.Text = "SellaTra  [" & gstrEquip & "]"

        '--- modifica a captao do botaãodo toolbar ---
        frmMain.stBarLblEquip.Text = gstrEquip

        cmbTipoSensor.Items.Clear()

        ' If no detail rows match, cmbTipoSensor is left empty.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intEqId & "  "
        rsEquipDeatil = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If (Not rsEquipDeatil.EOF) Then
            Dim strDbNome As String

            ' The column name is built from the language suffix in string 392 plus the language
            ' offset. Each language therefore needs its own NomeSensor column.
            strDbNome = "NomeSensor" & strDbIdioma
            While (Not rsEquipDeatil.EOF)
                cmbTipoSensor.Items.Add(rsEquipDeatil.Fields(strDbNome).Value)
                rsEquipDeatil.MoveNext()
            End While
        End If
        rsEquipDeatil.Close()

        cmbPontoDecimal.Items.Clear()
        strSQL = "SELECT * FROM Ponto_Decimal ; "
        rsPontoDec = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If (Not rsPontoDec.EOF) Then
            While (Not rsPontoDec.EOF)
                cmbPontoDecimal.Items.Add(rsPontoDec.Fields("Formato").Value)
                rsPontoDec.MoveNext()
            End While
        End If
        rsPontoDec.Close()

        '--- carrega o combo de condicao de alarmes ---
        'Carrega o combo das Condições de Alarme
        strSQL = "SELECT * FROM CAlarme ; "
        cmbAlarme.Items.Clear()
        rsCAlarme = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        If (Not rsCAlarme.EOF) Then
            While (Not rsCAlarme.EOF)
                Dim strDbNome As String

                ' Same language-suffixed column scheme as NomeSensor, applied to CondAlarme.
                strDbNome = "CondAlarme" & strDbIdioma
                cmbAlarme.Items.Add(rsCAlarme.Fields(strDbNome).Value)
                rsCAlarme.MoveNext()
            End While
        End If
        rsCAlarme.Close()

        'Preenche Combo de Tipo de Retransmissao
        cmbTRFaixa.Items.Clear()
        cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
        cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

        cmbTRReferencia.Items.Clear()
        cmbTRReferencia.Items.Add(Mod_General.GetStrings(18 + Mod_General.gintLanguage))
        cmbTRReferencia.Items.Add(Mod_General.GetStrings(19 + Mod_General.gintLanguage))

        nUpDwnLHigh.Enabled = False
        nUpDwnLLow.Enabled = False

        ' The order of this list is fixed: strings 20 and 21, then 22 (added below), then one
        ' entry per channel. Sub_AtualizaLinguafrmConfigDM310 must build it in the same order so
        ' positions keep their meaning.
        cmbRALAutoLocal.Items.Clear()
        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(20 + Mod_General.gintLanguage))
        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(21 + Mod_General.gintLanguage))

        'preenche combo modo rele 1 e 2

        cmdModoRele1.Items.Clear()
        cmdModoRele1.Items.Add("Manual")
        cmdModoRele1.Items.Add("Automatico")

        cmdModoRele2.Items.Clear()
        cmdModoRele2.Items.Add("Manual")
        cmdModoRele2.Items.Add("Automatico")

        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(22 + Mod_General.gintLanguage))

        ' Equipment 6 lists its 10 channels as retransmission choices, while equipment 1 lists
        ' none. Equipment 2 and 5 list 16.
        Select Case intEqId

            Case 1, 6

                For intCanalAllowed = 1 To 10
                    cmbCanalInicial.Items.Add(intCanalAllowed)
                    If intEqId = 6 Then
                        cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(93 + Mod_General.gintLanguage) & " " & intCanalAllowed)
                    End If
                Next

                '     Combo Canal Inicial
            Case 2, 5

                For intCanalAllowed = 1 To 16
                    cmbCanalInicial.Items.Add(intCanalAllowed)
                    cmbRALAutoLocal.Items.Add(Mod_General.GetStrings(93 + Mod_General.gintLanguage) & " " & intCanalAllowed)
                Next
        End Select
        'Preenche combo tempo de varredura
        For intCanalAllowed = 1 To 10
            cmbVarredura.Items.Add(intCanalAllowed)
        Next

        ' The channel array is reloaded from the database only when there are no unsaved changes,
        ' so edits in memory are kept.
        If gblnIsChanged = False Then
            '--- preenche o vetor de canal ---
            Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()
        End If

        ' Defaults are written only when parameters have not been set yet.
        If gintFlagControl = 0 Then  'Inicializa parametros se não foram configurados ainda
            Call Sub_InicializaPrms()
        End If

        '--- preenche o grid de alarme ---
        Call Sub_AtualizaGridAlarme()

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)


    End Sub
    Sub Sub_AtualizaGridAlarme()

        Dim strCanal As String = ""
        Dim intCntCanal As Integer
        Dim intUltCanal As Integer
        Dim intEqId As Integer
        Dim strNomeAlarme_1 As String
        Dim strNomeAlarme_2 As String

        intCntCanal = 0
        intUltCanal = 0
        strNomeAlarme_1 = ""
        strNomeAlarme_2 = ""
        intEqId = 0

        Dim strDbNome As String = ""

        'pega o número de canais do equipamento
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEqId, strDbNome)
        ' Equipment 1 and 6 give 10 rows and 5 gives 16. Any other ID leaves the count at 0, so no
        ' rows are added.
        Select Case intEqId
            Case 1, 6
                intUltCanal = 10
            Case 5
                intUltCanal = 16
        End Select

        For intCntCanal = 1 To intUltCanal
            ' Lets pending window messages run between rows while the grid fills.
            System.Windows.Forms.Application.DoEvents()

            ' Code 0 maps to string 89 and 1 to 90. Every other value falls through to 91.
            If gStrParamCanal(intCntCanal).Alarme_1 = 0 Then
                strNomeAlarme_1 = Mod_General.GetStrings(89 + Mod_General.gintLanguage)
            ElseIf gStrParamCanal(intCntCanal).Alarme_1 = 1 Then
                strNomeAlarme_1 = Mod_General.GetStrings(90 + Mod_General.gintLanguage)
            Else
                strNomeAlarme_1 = Mod_General.GetStrings(91 + Mod_General.gintLanguage) 'Desprezado
            End If

            If gStrParamCanal(intCntCanal).Alarme_2 = 0 Then
                strNomeAlarme_2 = Mod_General.GetStrings(89 + Mod_General.gintLanguage)
            ElseIf gStrParamCanal(intCntCanal).Alarme_2 = 1 Then
                strNomeAlarme_2 = Mod_General.GetStrings(90 + Mod_General.gintLanguage)
            Else
                strNomeAlarme_2 = Mod_General.GetStrings(91 + Mod_General.gintLanguage) 'desprezado
            End If

            ' The channel number is appended with no separator to string 92.
            strCanal = Mod_General.GetStrings(92 + Mod_General.gintLanguage) & intCntCanal
            Dim cells() As String = New String() {strCanal, strNomeAlarme_1, strNomeAlarme_2}
            dgViewSaida.Rows.Add(cells)

        Next intCntCanal

        ' The channel column only labels the row and is not editable.
        dgViewSaida.Columns(0).ReadOnly = True  'Disable Column Canal

    End Sub
    ''' <summary>
    ''' Runs before the alarm tab changes, so SelectedItem still points at the alarm being left. The
    ''' form values are saved under that channel and alarm before ClickEvent loads the next one.
    ''' </summary>
    Private Sub tabAlarm_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabAlarm.BeforeClick
        'ESTA ROTINA ARMAZENA OS ALARMES NA VARIAVEL PR gStrParamAlarm
        'A CADA TROCA DE TAB DE ALARME
        Dim intCntCanal As Short
        Dim intCntAlarme As Short

        intCntCanal = tabConfig.SelectedItem.Index
        intCntAlarme = tabAlarm.SelectedItem.Index

        ' With no condition selected, the alarm is stored and shown as 3 (Desprezado). cmbAlarme
        ' must therefore hold at least four rows from CAlarme.
        If cmbAlarme.SelectedIndex = -1 Then
            gStrParamAlarm(intCntCanal, intCntAlarme).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3 'Desprezado
        Else
            gStrParamAlarm(intCntCanal, intCntAlarme).CondAlarme = cmbAlarme.SelectedIndex
        End If

        'pega o tempo de espera para Canal i Alarme n
        If nUpDowTEspera.Value < 0 Then
            'é negativo muda a representação
            gStrParamAlarm(intCntCanal, intCntAlarme).Espera = (65536 - (nUpDowTEspera.Value * -1))
        Else
            gStrParamAlarm(intCntCanal, intCntAlarme).Espera = nUpDowTEspera.Value
        End If
        'Pega Histerese para Canal i Alarme n
        If nUpDowHisterese.Value < 0 Then
            'é negativo muda a representação
            gStrParamAlarm(intCntCanal, intCntAlarme).Histerese = (65536 - (nUpDowHisterese.Value * -1))
        Else
            gStrParamAlarm(intCntCanal, intCntAlarme).Histerese = nUpDowHisterese.Value
        End If
        'Pega SetPoint para Canal i Alarme n
        If nUpDowSetPoint.Value < 0 Then
            'é negativo muda a representação
            gStrParamAlarm(intCntCanal, intCntAlarme).SetPoint = (65536 - (nUpDowSetPoint.Value * -1))
        Else
            gStrParamAlarm(intCntCanal, intCntAlarme).SetPoint = nUpDowSetPoint.Value
        End If

    End Sub
    ''' <summary>
    ''' Runs after the alarm tab changes, so SelectedItem is the alarm being opened. Its stored
    ''' values are loaded into the controls.
    ''' </summary>
    Private Sub tabAlarm_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabAlarm.ClickEvent
        'ESTA ROTINA ARMAZENA OS ALARMES NA VARIAVEL PR gStrParamAlarm
        'A CADA TROCA DE TAB DE ALARME
        Dim intCntCanal As Short
        Dim intCntAlarme As Short

        intCntCanal = tabConfig.SelectedItem.Index
        intCntAlarme = tabAlarm.SelectedItem.Index

        'UPGRADE_ISSUE: Load property cmbAlarme.Text does not exist. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="AF3505F0-58BB-4748-9AF3-68DCA91392CA"'
        cmbAlarme.SelectedIndex = gStrParamAlarm(intCntCanal, intCntAlarme).CondAlarme

        'pega o tempo de espera para Canal i Alarme n
        If gStrParamAlarm(intCntCanal, intCntAlarme).Espera And 2 ^ 15 Then
            'é negativo muda a representação
            nUpDowTEspera.Value = CStr((65536 - gStrParamAlarm(intCntCanal, intCntAlarme).Espera) * -1)
        Else
            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCntCanal, intCntAlarme).Espera)
        End If
        'Pega Histerese para Canal i Alarme n
        If gStrParamAlarm(intCntCanal, intCntAlarme).Histerese And 2 ^ 15 Then
            'é negativo muda a representação
            nUpDowHisterese.Value = CStr((65536 - gStrParamAlarm(intCntCanal, intCntAlarme).Histerese) * -1)
        Else
            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCntCanal, intCntAlarme).Histerese)
        End If
        'Pega SetPoint para Canal i Alarme n
        If gStrParamAlarm(intCntCanal, intCntAlarme).SetPoint And 2 ^ 15 Then
            'é negativo muda a representação
            nUpDowSetPoint.Value = CStr((65536 - gStrParamAlarm(intCntCanal, intCntAlarme).SetPoint) * -1)
        Else
            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCntCanal, intCntAlarme).SetPoint)
        End If

    End Sub
    Private Sub tabConfig_BeforeClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_BeforeClickEvent) Handles tabConfig.BeforeClick
        Dim intCntAlarme As Short
        Dim intCntCanal As Short

        intCntCanal = 0 'Nao tira este valor de dentro O FOR *NAO* !!!!!!!!!!

        'Esta Rotina serve para atualizar os parametros de canais configurado no array
        'antes de mudar a tab, e atualizar o tab selecionado, Alarmes-> tab 1

        intAlarmeSel = 1

        intCntCanal = 0
        intCntAlarme = 0

        ' When the flag is set, the current channel is neither saved nor recorded as the previous
        ' channel.
        If fblnVemDoActivate = False Then
            'se NÃO for chamado pela Rotina Sub_InicializaPrms, que ocorre durante a inicialização de um equipamento novo
            AtualizaArrayDMSemAlarme()
            ' Records the channel being left, read before the tab switch completes.
            fintCanalAnterior = tabConfig.SelectedItem.Index
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object tabConfig.SelectedItem.Index. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = False
    End Sub

    Private Sub Sub_InicializaPrms()
        Dim intCntCanal As Short
        Dim intCntAlarme As Short
        Dim intMaxChnl As Integer
        Dim intEquip As Integer
        Dim strTemp As String

        intCntCanal = 0
        intCntAlarme = 0

        'Esta rotina inicializa todos os parametros na tela qdo é escolhido
        'um novo menu de equipamento. Os parametros das telas de configuracao
        'ainda não foram inicializados

        intEquip = 0
        strTemp = ""
        'Carrega Array dos parametros dos canais do Equipamento e alarmes
        'e prepara a tela.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intEquip, strTemp)
        ' Any other ID leaves intMaxChnl at 0, so no channel or alarm defaults are written.
        Select Case intEquip
            Case 1, 6
                intMaxChnl = 10
            Case 5
                intMaxChnl = 16
        End Select

        'Canais
        For intCntCanal = 1 To intMaxChnl
            ' Every channel starts with sensor type 13 and decimal format 2.
            gStrParamCanal(intCntCanal).TipoSensor = 13 '0-20 mA/0-10 V
            gStrParamCanal(intCntCanal).PDecimal = 2

            'se for o primeiro canal situa modo rele e varredura em local/automatico
            If intCntCanal = 1 Then
                gStrParamCanal(intCntCanal).Retrans_AutoOuLocal = 1
                gStrParamCanal(intCntCanal).Modo_Rele = 0
                gStrParamCanal(intCntCanal).Tempo_Varredura = 1
                gStrParamCanal(intCntCanal).Canal_Inicial = 1
            Else
                gStrParamCanal(intCntCanal).Retrans_AutoOuLocal = -1
                gStrParamCanal(intCntCanal).Modo_Rele = -1
                gStrParamCanal(intCntCanal).Tempo_Varredura = -1
                gStrParamCanal(intCntCanal).Canal_Inicial = -1
            End If
        Next intCntCanal
        'Alarmes
        For intCntAlarme = 1 To 2
            For intCntCanal = 1 To intMaxChnl
                gStrParamAlarm(intCntCanal, intCntAlarme).CondAlarme = 3 'Desprezado
            Next intCntCanal
        Next intCntAlarme
    End Sub
End Class
