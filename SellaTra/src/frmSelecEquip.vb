' Lets the user choose an equipment model listed in the constant database (gdbConst), records that
' choice as the single row of the working database's Equipamento table (gdbTrab), and on
' confirmation prepares the working tables and opens the explorer form for that model.
' Construction fills two pickers, comboTest and lUESelectDevice, from one query; for an existing
' file (gintFlagControl = 1) it restores the stored tag and dates, preselects the last equipment
' and locks the pickers. A change in either picker splits the "Nome/Vn" text, finds the matching
' constant row, rewrites the working row, fills DataGridView1 and enables cmdFechar.
' cmdFechar_Click reads that row back, saves the tag and dates, builds or copies the per-equipment
' tables for a new file (gintFlagControl = 0), then closes this form and shows the explorer chosen
' by equipment Id. State is shared through globals such as gstrEquip, gstrArquivoConfigAtual,
' gintFlagControl, gblnIsChanged and gintLanguage.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmSelecEquip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first because SubInitializefrmSelectEquip fills and selects
    ''' controls. Setting a picker's index there raises the selection handlers, so building this
    ''' form can already write the working Equipamento row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' frmMain is used through its default instance; it becomes the MDI parent and is shown
        ' before the pickers are filled.
        MdiParent = frmMain
        frmMain.Show()
        Call SubInitializefrmSelectEquip()
        Call sub_UpdateLanguage_frmSelecEquip()
    End Sub

    ''' <summary>
    ''' Empty handler; nothing happens when the list drops down.
    ''' </summary>
    Private Sub cmbSelecEqui_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelecEqui.DropDown

    End Sub
    ''' <summary>
    ''' KeyPress is raised only for character keys, so replacing the character with the null
    ''' character stops typed text, while arrow keys can still move the selection.
    ''' </summary>
    Private Sub cmbSelecEqui_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSelecEqui.KeyPress

        'Evita que o usuário digite para fazer a seleção de um
        'equipamento
        e.KeyChar = ChrW(0)
    End Sub
    Private Sub cmbSelecEqui_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSelecEqui.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reads back the one row that the picker handlers keep in gdbTrab's Equipamento table, so it
    ''' relies on a selection or restore having happened; cmdFechar is only enabled after one of
    ''' them.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFechar.Click

        'Essa função ajusta todos os parâmetros necessários para iniciar o
        'sistema, de acordo com o equipamento selecionado
        'Declaração de variáveis
        Dim rsEquip As DAO.Recordset
        Dim rsConfig As DAO.Recordset
        Dim rsAlarm As DAO.Recordset
        Dim rsCommTemps As DAO.Recordset
        Dim rsTela As DAO.Recordset

        ' Serves only as the inner loop counter over the alarms of each channel.
        Dim intAlarme As Object
        Dim Index As Short

        Dim intIdEquip As Short
        Dim intQtdeCanalComplex As Short
        Dim intQtdeAlarmesCanal As Short

        Dim strSQL As String
        Dim strEquip As String
        Dim strNameTableConfig As String
        Dim strNameTableAlarm As String
        Dim strNameTableModbus As String
        Dim strNameTableCOMM As String
        Dim strNameTabelaCadastro As String

        'Inicialização de variáveis
        strSQL = String.Empty
        strEquip = String.Empty
        strNameTableConfig = String.Empty
        strNameTableAlarm = String.Empty
        strNameTableModbus = String.Empty
        strNameTableCOMM = String.Empty

        intIdEquip = 0
        intQtdeCanalComplex = 0
        Index = 0
        intQtdeAlarmesCanal = 0


        ' If the working Equipamento table is empty, strEquip stays Nothing, and in VB
        ' concatenation Nothing acts as "", so the table names below would become plain "_Config",
        ' "_Alarm" and so on.
        strEquip = Nothing

        ' Only the first record is read; the picker handlers edit the first row or add one when
        ' the table is empty, so one row is expected.
        rsEquip = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsEquip.EOF = False Then

            ' CShort on a Null EqId raises an InvalidCastException, and this method has no handler
            ' around it.
            intIdEquip = CShort(rsEquip.Fields("EqId").Value)
            strEquip = rsEquip.Fields("Nome").Value.ToString
            ' Uses the same "Nome/Vn" text the pickers show, for example Nome "ABC" with Versao 2
            ' gives "ABC/V2".
            gstrEquip = rsEquip.Fields("Nome").Value & "/V" & rsEquip.Fields("Versao").Value

            'Testa se é o equipamento WWW ou o DataGraph selecionado
            'Caso seja, então não carrega os parâmetros necessários
            'para inicialização do programa
            If intIdEquip = 3 Or intIdEquip = 23 Then
                ' The exit comes before Edit, so for these two Ids the tag and dates are not
                ' saved, the form stays open and the menus are left as they were.
                MsgBox(GetStrings(355 + gintLanguage), vbInformation)
                rsEquip.Close()
                Exit Sub
            End If
            ' DAO needs Edit before fields are assigned and Update afterwards; without Update the
            ' new values are dropped when the recordset closes.
            rsEquip.Edit()
            'Cadastrar o TagName

            If txtTagEquip.Text.Length > 0 Then
                rsEquip.Fields("TagEquip").Value = txtTagEquip.Text
            Else
                rsEquip.Fields("TagEquip").Value = String.Empty
            End If
            ' Takes the raw tag text, empty or not, as the current configuration name used
            ' elsewhere.
            gstrArquivoConfigAtual = txtTagEquip.Text
            ' The date labels are written only when they hold text, so a blank label keeps
            ' whatever date the row already stores.
            If lblDataInicialI.Text.Length > 0 Then
                rsEquip.Fields("DataInicial").Value = lblDataInicialI.Text
            End If
            If lblDataFinalF.Text.Length > 0 Then
                rsEquip.Fields("DataFinal").Value = lblDataFinalF.Text
            End If
            If lblDataDwlD.Text.Length > 0 Then
                rsEquip.Fields("DataDwl").Value = lblDataDwlD.Text
            End If

            rsEquip.Update()
        End If

        rsEquip.Close()


        ' Main window caption becomes string 60 followed by the equipment, for example "... -
        ' [ABC/V2]".
        frmMain.Text = GetStrings(60 + gintLanguage) & " - [" & gstrEquip & "]"

        'Trabalha com esta parte de código, apenas se o arquivo é
        '"NOVO"
        If gintFlagControl = 0 Then
            'Ajuste de equipamentos sem e canais analógicos

            strSQL = "SELECT * FROM Equipamento WHERE Id = " & intIdEquip & ";"
            ' The constant row for the chosen Id holds the channel and alarm counts; only the
            ' first Case reads it, but it is opened for every Id and closed after the Select.
            rsCommTemps = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An Id not listed here gets no per-equipment tables, though the two template tables
            ' and the Information row below are still written.
            Select Case intIdEquip
                Case 1, 2, 5, 6, 26
                    'Versões LANNETOR e GT300, ER200 RF2, IT500, DL300-1 Canais
                    If rsCommTemps.EOF = False Then
                        ' If the constant row is missing, both counts stay 0, the loops below run
                        ' zero times and the two tables are left empty after their DELETE.
                        intQtdeCanalComplex = CShort(rsCommTemps.Fields("QtdeAnaEntradas").Value)
                        intQtdeAlarmesCanal = CShort(rsCommTemps.Fields("QtdeAlarmesCanal").Value)
                    End If

                    ' Table names are built from the equipment name, for example "ABC" gives
                    ' "ABC_Config", "ABC_Alarm" and "ABC_Modbus".
                    strNameTableConfig = strEquip & "_Config"
                    strNameTableAlarm = strEquip & "_Alarm"
                    strNameTableModbus = strEquip & "_Modbus"

                    ' Emptying the table first means that running this again on a new file does
                    ' not duplicate channel rows; the brackets allow names containing spaces.
                    strSQL = "DELETE * FROM [" + strNameTableConfig + "] ;"
                    gdbTrab.Execute(strSQL)

                    rsConfig = gdbTrab.OpenRecordset(strNameTableConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' One configuration row per analogue channel, numbered from 1; with 4 channels
                    ' IndexCanal gets 1, 2, 3 and 4.
                    For Index = 1 To intQtdeCanalComplex
                        rsConfig.AddNew()
                        rsConfig.Fields("IndexCanal").Value = Index
                        rsConfig.Update()
                    Next

                    rsConfig.Close()

                    strSQL = "DELETE * FROM [" + strNameTableAlarm + "] ;"
                    gdbTrab.Execute(strSQL)

                    rsAlarm = gdbTrab.OpenRecordset(strNameTableAlarm, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' Alarm rows cover every channel and alarm pair, so 4 channels with 2 alarms
                    ' each give 8 rows: (1,1), (1,2), (2,1) … (4,2).
                    For Index = 1 To intQtdeCanalComplex
                        For intAlarme = 1 To intQtdeAlarmesCanal
                            rsAlarm.AddNew()
                            rsAlarm.Fields("IndexCanal").Value = Index
                            rsAlarm.Fields("Alarme").Value = intAlarme
                            rsAlarm.Update()
                        Next intAlarme
                    Next Index
                    rsAlarm.Close()

                    strNameTableModbus = strEquip & "_Modbus"

                    ' The same name is passed as source and destination table, together with both
                    ' databases and the Trab.mdb file under gstrAppPathDB.
                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)

                ' From here on, every Case copies whole tables from the constant database instead
                ' of building rows.
                Case 4
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 10
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"
                    ' Id 10 copies a third table whose name ends in "_LIN".
                    strNameTableCOMM = strEquip & "_LIN"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)
                    ModSub_CopiaTabela(strNameTableCOMM, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableCOMM)


                Case 11
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)


                Case 12, 13, 14, 15
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 19, 34
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 21
                    ' For Id 21 the variable named for Modbus holds the "_Comm" table name, so
                    ' that table is copied instead of a _Modbus one.
                    strNameTableModbus = strEquip & "_Comm"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                    ' A five-hour span. For each Regra 1 to 4, the start is set to today and now
                    ' and the end to now plus five hours; at 14:00 Hora_Final becomes 19:00.
                    ' Data_Final is always today, even when now plus five hours is past midnight.
                    Dim NewTime As System.TimeSpan = New System.TimeSpan(5, 0, 0)

                    For Index = 1 To 4
                        ' A Regra with no row in the copied table is skipped without error.
                        strSQL = "SELECT * FROM " & strEquip & "_Config WHERE Regra = " & Index & " ;"
                        rsConfig = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        If rsConfig.EOF = False Then
                            rsConfig.Edit()
                            rsConfig.Fields("Data_Inicial").Value = Date.Today
                            rsConfig.Fields("Hora_Inicial").Value = Now()
                            rsConfig.Fields("Data_Final").Value = Date.Today
                            rsConfig.Fields("Hora_Final").Value = Now() + NewTime
                            rsConfig.Update()
                        End If
                        rsConfig.Close()
                    Next

                Case 22
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 23
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 24, 25
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 27
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 30
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)

                Case 31
                    strNameTableModbus = strEquip & "_Modbus"
                    strNameTableConfig = strEquip & "_Config"

                    ModSub_CopiaTabela(strNameTableModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableModbus)
                    ModSub_CopiaTabela(strNameTableConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTableConfig)
            End Select

            rsCommTemps.Close()

            'Cópia as tabelas do template
            For Index = 1 To 2
                strNameTabelaCadastro = ""
                If Index = 1 Then
                    strNameTabelaCadastro = "TelaControleDef"
                Else
                    strNameTabelaCadastro = "TelasDef"
                End If
                ' Both template tables, TelaControleDef and TelasDef, are copied into the working
                ' file with the same helper as above.
                ModSub_CopiaTabela(strNameTabelaCadastro, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameTabelaCadastro)
            Next

            'Update the Form caption
            frmMain.stBarTitle.Text = gcstDNUntitled
            ' A new file has no name yet, so the title shows the untitled text and Save As is
            ' enabled.
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
            'Adiciona informações no arquivo TRAB.mdb
            rsTela = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Each new file set up here gets a row stamped with the running application's version
            ' parts and the current time.
            rsTela.AddNew()

            rsTela.Fields("VersionMajor").Value = My.Application.Info.Version.Major
            rsTela.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
            rsTela.Fields("VersionBuild").Value = My.Application.Info.Version.Build
            rsTela.Fields("Revision").Value = My.Application.Info.Version.Revision
            rsTela.Fields("Data").Value = System.DateTime.Now

            rsTela.Update()
            rsTela.Close()
        End If

        ' This and the menu updates below run for both new and existing files.
        frmMain.stBarLblEquip.Text = gstrEquip
        'Atualiza os menus
        frmMain.Sub_EnableMenusStart(True)

        ' Marks a file as open in the shared status object.
        gobjFileStatus.FileOpened = True

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)


        ' Close returns and the method keeps running; the code below uses only the local
        ' intIdEquip and other forms, so closing first does not affect it.
        Me.Close()

        'Habilita o menu de monitoramento de alarmes para algumas
        'versões cadastradas
        Select Case intIdEquip
            ' Ids 1, 2, 5, 6 and 26 enable the alarm monitoring menu, other listed Ids disable it,
            ' and Id 3 (or any unlisted Id) leaves it unchanged and opens no explorer.
            Case 1, 5, 6 'LANNETOR ou GT300 ou DL3000-Serie
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmConfigDM310.Show()

            Case 2 'DL200 canais
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXM210Explorer.Show()

            Case 26 'DL200 canais ETHERNET
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXM210ETHExplorer.Show()

            Case 3 'DL300
                'Não utiliza mais monitoramento de alarmes

            Case 4 'PSM700
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmPSM750.Show()

            Case 10 'I200
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmI200_Explorer.Show()

            Case 11 'LANNETOR-200
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmKM710_Explorer.Show()

            Case 12, 13, 14, 15 'A200, B200, C200, DM400
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXM101_Explorer.Show()

            Case 19, 34
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmSD3000_Explorer.Show()

            Case 21 'DL200 lite
                ' For Id 21 the connection type and port globals are set to Ethernet and 6342
                ' before its explorer form is shown.
                gintENPort = 6342
                gbytTipoConexao = tipoCONEXAO_ETHERNET


                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmDL200_Explorer.Show()

            Case 22
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmIM111_Explorer.Show()

            Case 23 'Controlador de Processo C200
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmC200_Explorer.Show()

            Case 24, 25 'Usado na versão com o XM112
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXM112_Explorer.Show()

            Case 27 'I210
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmI210_Explorer.Show()

            Case 30 'W100
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXJ102_Explorer.Show()

            Case 31 'W120
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmXM152_Explorer.Show()
        End Select

        ' Last menu step: adjusts the Configuracao menu again, this time with its toolbar button.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

    End Sub
    Private Sub frmSelecEquip_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmSelecEquip_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub
    ''' <summary>
    ''' Every caption is GetStrings(base + gintLanguage), so gintLanguage picks the language by
    ''' offsetting each string number.
    ''' </summary>
    Sub sub_UpdateLanguage_frmSelecEquip()
        Me.Text = GetStrings(170 + gintLanguage)
        Me.gbEquip.Text = GetStrings(350 + gintLanguage)
        Me.lblTagEquip.Text = GetStrings(351 + gintLanguage)
        Me.lblDataInicial.Text = GetStrings(352 + gintLanguage)
        Me.lblDataFinal.Text = GetStrings(353 + gintLanguage)
        Me.lblDataDwl.Text = GetStrings(354 + gintLanguage)
        Me.cmdFechar.Text = GetStrings(88 + gintLanguage)
    End Sub
    ''' <summary>
    ''' Order matters: the pickers must be filled by Sub_LoadCombobox before any index is set,
    ''' because the index is a position in that list.
    ''' </summary>
    Public Sub SubInitializefrmSelectEquip()

        'Declaração de variáveis
        Dim rsEquip As DAO.Recordset, strSQL As String

        'inicialização de variáveis
        strSQL = String.Empty
        ' Enabled again only by the restore path below or by a picker handler after a valid
        ' selection.
        cmdFechar.Enabled = False ' será habilitado somente quando o equipamento for selecionado

        'Carrega os tipos de equipamentos disponíveis,
        'no combo box
        Sub_LoadCombobox()

        frmMain.stBarLblStatusFileModify.Text = Nothing

        'Caso o programa esteja iniciando no modo "NOVO", não
        'apresenta os nomes do equipamento.
        If gintFlagControl = 1 Then

            Dim intIndex As Integer
            Dim intID_Equip As Integer
            Dim strName_Equip As String = ""

            rsEquip = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsEquip.EOF = False Then

                ' Each stored field is checked for Null, and a Null field shows as empty text.
                If IsDBNull(rsEquip.Fields("TagEquip").Value) = False Then
                    txtTagEquip.Text = CStr(rsEquip.Fields("TagEquip").Value)
                Else
                    txtTagEquip.Text = ""
                End If

                If IsDBNull(rsEquip.Fields("DataInicial").Value) = False Then
                    lblDataInicialI.Text = CStr(rsEquip.Fields("DataInicial").Value)
                Else
                    lblDataInicialI.Text = ""
                End If

                If IsDBNull(rsEquip.Fields("DataFinal").Value) = False Then
                    lblDataFinalF.Text = CStr(rsEquip.Fields("DataFinal").Value)
                Else
                    lblDataFinalF.Text = ""
                End If

                If IsDBNull(rsEquip.Fields("DataDwl").Value) = False Then
                    lblDataDwlD.Text = CStr(rsEquip.Fields("DataDwl").Value)
                Else
                    lblDataDwlD.Text = ""
                End If

                gstrArquivoConfigAtual = txtTagEquip.Text

            End If

            rsEquip.Close()

            intID_Equip = 0

            'Carrega o combobox e os botões de ordenação com o nome do último equipamento acessado
            Sub_GetIDandNomeEqui(intID_Equip, strName_Equip)


            'Seleciona o nome do último equipamento acessado
            strSQL = "SELECT * FROM Equipamento WHERE Mostrar = -1 ORDER BY [Order] ASC ; "


            ' Same filter and order as Sub_LoadCombobox, so the position counted here matches the
            ' item's position in both pickers.
            rsEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intIndex = 0

            If rsEquip.EOF = False Then

                ' Counts rows until the Id matches; with visible Ids in order 5, 1, 12 and a last
                ' Id of 12, intIndex ends at 2. If no row matches, intIndex ends equal to the
                ' number of visible rows.
                Do Until rsEquip.EOF = True
                    'Procura pelo ID do último equipamento acessado
                    If rsEquip.Fields("Id").Value = intID_Equip Then
                        'Ao acontecer a ação, ele verifica qual o índice da matriz
                        Exit Do
                    End If
                    'caso o equipamento não seja o último acessado, então habilita os comando
                    'para mudar para o próximo registro
                    intIndex = intIndex + 1
                    rsEquip.MoveNext()
                Loop
            End If

            rsEquip.Close()

            'realiza o DropDown do último equipamento acessado
            comboTest.SelectedIndex = -1
            ' Setting -1 first makes the next assignment a change even if intIndex was already
            ' selected, so the selection handler runs and rewrites the working row and grid. The
            ' picker is then disabled so an existing file's equipment cannot be changed.
            comboTest.SelectedIndex = intIndex
            comboTest.Enabled = False


            lUESelectDevice.ItemIndex = -1
            ' Same reset for the lookup editor; its change handler can write the same Equipamento
            ' row a second time.
            lUESelectDevice.ItemIndex = intIndex
            lUESelectDevice.Enabled = False

            ' The pickers are locked, so the confirm button is enabled here instead of by a
            ' selection.
            cmdFechar.Enabled = True
        Else
            ' A new file shows the current time as its start date; no end or download date exists
            ' yet. The format gives day and month without leading zeros, a two-digit year and a
            ' 24-hour time.
            lblDataInicialI.Text = VB6.Format(Date.Now, "d/M/yy hh:mm:ss")
            ' Blank labels are skipped by cmdFechar_Click, so nothing is written for these dates.
            lblDataFinalF.Text = ""
            lblDataDwlD.Text = ""

        End If


        'Caso o usuário tenha alterado o equipamento, então será modificado,
        'o último equipamento acessado
        If gblnIsChanged = True Then

            'Carrega o nome do equipamento selecionado para o 
            'combobox.
            Dim MyID As Integer = 0
            Dim strName_Equip As String = ""
            Sub_GetIDandNomeEqui(MyID, strName_Equip)

            strSQL = "SELECT * FROM Equipamento WHERE Id = " & MyID & "  ; "

            rsEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsEquip.EOF = False Then
                ' The selection position is taken as Order minus 1, which assumes the visible
                ' rows' Order values run 1, 2, 3… with no gaps; Order 3 selects index 2. If no row
                ' matches, MyID keeps the Id and is used as the Order instead.
                MyID = rsEquip.Fields("Order").Value
            End If

            rsEquip.Close()

            comboTest.SelectedIndex = -1
            comboTest.SelectedIndex = MyID - 1

            lUESelectDevice.ItemIndex = -1
            lUESelectDevice.ItemIndex = MyID - 1
            ' Only the lookup editor is re-enabled here; comboTest keeps whatever Enabled state
            ' the code above gave it.
            lUESelectDevice.Enabled = True

        End If


    End Sub


    ''' <summary>
    ''' Calls Disable on a new cls_CloseButton with this form; the same call is repeated in the
    ''' SizeChanged handler below, so it runs again after every resize.
    ''' </summary>
    Private Sub frmSelecEquip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim clsBotoes As cls_CloseButton
        clsBotoes = New cls_CloseButton
        clsBotoes.Disable(Me)
        clsBotoes = Nothing
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' No Handles clause and an empty body, like the other grid, label and property handlers that
    ''' follow.
    ''' </summary>
    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub PropertyGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub cmbName_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub DataGridView2_ColumnContextMenuStripChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)


    End Sub

    Private Sub DataGridView2_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DataGridView2_RowContextMenuStripChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

    End Sub

    Private Sub DataGridView2_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDataFinal.Click

    End Sub

    Private Sub frmSelecEquip_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim clsBotoes As cls_CloseButton
        clsBotoes = New cls_CloseButton
        clsBotoes.Disable(Me)
        clsBotoes = Nothing
    End Sub

    ''' <summary>
    ''' Builds one DataTable of visible equipment and binds it to both pickers, so their item
    ''' positions are the same as the "Order" sort used elsewhere.
    ''' </summary>
    Private Sub Sub_LoadCombobox()

        'Declaração de variáveis
        Dim rsEquip As DAO.Recordset
        Dim strSQL As String

        Dim dtEquip As DataTable
        Dim drEquip As DataRow

        dtEquip = New DataTable("Equipamento")
        dtEquip.Columns.Add("Name", Type.GetType("System.String"))
        dtEquip.Columns.Add("Descricao", Type.GetType("System.String"))

        'Carrega os nomes do equipamento, que será apresentado
        'para o usuário, na toolbar
        strSQL = String.Empty
        ' Mostrar = -1 is the stored value for True, so only rows flagged to be shown are listed;
        ' the [Order] sort sets every item's position.
        strSQL = "SELECT * FROM Equipamento WHERE Mostrar = -1 ORDER BY [Order] ASC ; "


        rsEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsEquip.EOF = False Then

            While rsEquip.EOF = False

                drEquip = dtEquip.NewRow

                ' The Name column holds the "Nome/Vn" text the selection handlers split apart
                ' again, for example "ABC/V2".
                drEquip("Name") = rsEquip.Fields("nome").Value & "/V" & rsEquip.Fields("Versao").Value
                ' The plain Descricao column is used for the list, while the selection handlers
                ' read a column whose name has a language suffix added.
                drEquip("Descricao") = rsEquip.Fields("Descricao").Value
                dtEquip.Rows.Add(drEquip)

                rsEquip.MoveNext()
            End While

        End If

        rsEquip.Close()

        ' Clearing the selection before the items avoids a selection pointing at an item that no
        ' longer exists.
        comboTest.SelectedIndex = -1
        comboTest.Items.Clear()

        comboTest.LoadingType = MTGCComboBox.CaricamentoCombo.Completo
        comboTest.SourceDataString = {"Name", "Descricao"}
        ' SourceDataString names the DataTable columns the combo shows, Name first, which is why
        ' the handler reads Col1.
        comboTest.SourceDataTable = dtEquip

        ' Errors while binding the lookup editor are caught and ignored, so comboTest stays usable
        ' even if this part fails.
        Try

            lUESelectDevice.Properties.DataSource = dtEquip
            lUESelectDevice.Properties.DisplayMember = "Name"
            lUESelectDevice.Properties.ValueMember = "Name"

            lUESelectDevice.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup

            lUESelectDevice.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            lUESelectDevice.Properties.AutoSearchColumnIndex = 1

        Catch ex As Exception
            Dim rrr As String = ""
        End Try


        ' Disposing a DataTable does not remove its rows, so the data already bound to both
        ' controls stays available.
        dtEquip.Dispose()

    End Sub


    ''' <summary>
    ''' Runs when the combo index changes, including the programmatic changes made in
    ''' SubInitializefrmSelectEquip; index -1 does nothing.
    ''' </summary>
    Private Sub comboTest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboTest.SelectedIndexChanged

        'Declaração de variáveis
        Dim rsEquip As DAO.Recordset
        Dim rsConfig As DAO.Recordset
        Dim strSQL As String
        Dim strName As String
        Dim strDescription As String

        'inicialização de variáveis
        strSQL = String.Empty
        strName = String.Empty
        strDescription = String.Empty

        Dim columns() As String

        Dim intMyID As Integer

        Try
            If comboTest.SelectedIndex > -1 Then

                Dim language As String

                language = GetStrings(392 + gintLanguage)
                intMyID = 0

                Dim strNome As String = ""
                Dim strVersao As String = String.Empty
                Dim intVersao As Integer = 0

                ' "ABC/V2" splits into "ABC" and "V2"; the name is the first part and the version
                ' text is the last.
                Dim strPartes() As String = comboTest.SelectedItem.Col1.Split("/")
                strNome = strPartes(0)
                strVersao = strPartes(strPartes.GetUpperBound(0))
                ' Only the single character after "V" is kept, so "V2" gives 2 and "V12" gives 1;
                ' a name containing "/" keeps only the text before the first "/".
                strVersao = strVersao.Substring(1, 1)
                intVersao = CShort(strVersao)

                ' Single quotes in the name are doubled so the name stays one SQL string literal.
                strSQL = "SELECT * FROM Equipamento WHERE Nome = '" & strNome.Replace("'", "''") & "' AND Versao = " & intVersao & " ; "

                rsEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' If no constant row matches, reading this field fails on the empty recordset and
                ' control goes to the Catch below.
                strName = rsEquip.Fields("Nome").Value
                ' The description column is "Descricao" plus the suffix returned by string 392 for
                ' the current language.
                strDescription = rsEquip.Fields("Descricao" & language).Value
                gstrEquip = strName & "/V" & strVersao

                ' The working Equipamento table is kept at one row: the first row is edited, or a
                ' row is added when the table is empty.
                rsConfig = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rsConfig.EOF = False Then
                    rsConfig.Edit()
                Else
                    rsConfig.AddNew()
                End If

                ' EqIndex is always 1, whichever equipment is chosen.
                rsConfig.Fields("EqIndex").Value = 1
                intMyID = rsEquip.Fields("Id").Value
                rsConfig.Fields("EqId").Value = rsEquip.Fields("Id").Value
                rsConfig.Fields("Nome").Value = rsEquip.Fields("Nome").Value
                rsConfig.Fields("Descricao").Value = rsEquip.Fields("Descricao" & language).Value
                rsConfig.Fields("Versao").Value = rsEquip.Fields("Versao").Value

                rsConfig.Update()

                rsConfig.Close()

                rsEquip.Close()
                rsEquip = Nothing

                '' =====================================================================================================================================
                ''*==========================ENVIA INFORMAÇÕES PARA O QUADRO DE TEXTO INFERIOR =========================================================
                '' =====================================================================================================================================

                DataGridView1.ColumnCount = 2
                DataGridView1.ColumnHeadersVisible = True
                DataGridView1.Rows.Clear()
                DataGridView1.Columns(0).Name = GetStrings(171 + gintLanguage)
                DataGridView1.Columns(1).Name = GetStrings(156 + gintLanguage)

                columns = New String() {gstrEquip, strDescription}
                DataGridView1.Rows.Add(columns)

                ' "/" yields a Double that is rounded into the Integer width; a 503-pixel grid
                ' gives 100.6, rounded to 101, for the first column and 402.4 − 45, rounded to
                ' 357, for the second.
                DataGridView1.Columns(0).Width = (DataGridView1.Width / 5)
                DataGridView1.Columns(1).Width = (DataGridView1.Width / 5 * 4) - 45

                DataGridView1.Refresh()
                cmdFechar.Enabled = True

                ' Id 16 disables the tag box; every other Id enables it.
                If intMyID = 16 Then 'DL3000-SERIE-2
                    txtTagEquip.Enabled = False
                Else
                    txtTagEquip.Enabled = True
                End If

            End If
        Catch ex As Exception
            ' rsEquip is closed only if it was opened; rsConfig is not closed here.
            If rsEquip IsNot Nothing Then rsEquip.Close()
            MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Same work as the comboTest handler, but it takes the text from the lookup editor's "Name"
    ''' column.
    ''' </summary>
    Private Sub lUESelectDevice_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lUESelectDevice.EditValueChanged

        'Declaração de variáveis
        Dim rsEquip As DAO.Recordset
        Dim rsConfig As DAO.Recordset
        Dim strSQL As String
        Dim strName As String
        Dim strDescription As String

        'inicialização de variáveis
        strSQL = String.Empty
        strName = String.Empty
        strDescription = String.Empty

        Dim columns() As String

        Dim intMyID As Integer

        Try
            ' GetColumnValue returns Nothing when no row is selected, as after ItemIndex = -1, so
            ' that reset writes nothing to the database.
            If Not IsNothing(Me.lUESelectDevice.GetColumnValue("Name")) = True Then

                Dim language As String

                language = GetStrings(392 + gintLanguage)
                intMyID = 0

                Dim strNome As String = ""
                Dim strVersao As String = String.Empty
                Dim intVersao As Integer = 0

                ' Same split as in the combo handler: the first part is the name and only the
                ' character after "V" in the last part is used as the version.
                Dim strPartes() As String = Me.lUESelectDevice.GetColumnValue("Name").ToString.Split("/")
                strNome = strPartes(0)
                strVersao = strPartes(strPartes.GetUpperBound(0))
                strVersao = strVersao.Substring(1, 1)
                intVersao = CShort(strVersao)

                strSQL = "SELECT * FROM Equipamento WHERE Nome = '" & strNome.Replace("'", "''") & "' AND Versao = " & intVersao & " ; "

                rsEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                strName = rsEquip.Fields("Nome").Value
                strDescription = rsEquip.Fields("Descricao" & language).Value
                gstrEquip = strName & "/V" & strVersao

                rsConfig = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

                If rsConfig.EOF = False Then
                    rsConfig.Edit()
                Else
                    rsConfig.AddNew()
                End If

                rsConfig.Fields("EqIndex").Value = 1
                intMyID = rsEquip.Fields("Id").Value
                rsConfig.Fields("EqId").Value = rsEquip.Fields("Id").Value
                rsConfig.Fields("Nome").Value = rsEquip.Fields("Nome").Value
                rsConfig.Fields("Descricao").Value = rsEquip.Fields("Descricao" & language).Value
                rsConfig.Fields("Versao").Value = rsEquip.Fields("Versao").Value

                rsConfig.Update()

                rsConfig.Close()

                ' rsEquip is closed but not set to Nothing, and the Catch below only shows the
                ' message and closes no recordset.
                rsEquip.Close()

                '' =====================================================================================================================================
                ''*==========================ENVIA INFORMAÇÕES PARA O QUADRO DE TEXTO INFERIOR =========================================================
                '' =====================================================================================================================================

                DataGridView1.ColumnCount = 2
                DataGridView1.ColumnHeadersVisible = True
                DataGridView1.Rows.Clear()
                DataGridView1.Columns(0).Name = GetStrings(171 + gintLanguage)
                DataGridView1.Columns(1).Name = GetStrings(156 + gintLanguage)

                columns = New String() {gstrEquip, strDescription}
                DataGridView1.Rows.Add(columns)

                DataGridView1.Columns(0).Width = (DataGridView1.Width / 5)
                DataGridView1.Columns(1).Width = (DataGridView1.Width / 5 * 4) - 45

                DataGridView1.Refresh()
                cmdFechar.Enabled = True

                If intMyID = 16 Then 'DL3000-SERIE-2
                    txtTagEquip.Enabled = False
                Else
                    txtTagEquip.Enabled = True
                End If

            End If
        Catch ex As Exception
            MsgBox("Não foi possível selecionar o equipamento.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

End Class
