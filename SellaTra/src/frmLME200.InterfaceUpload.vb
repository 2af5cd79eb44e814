' Uploads a device's configuration into the working database and main window, and shows the
' selected device's details when a tab changes. For the XM210ETH path, the upload routine fills
' the shared command descriptor and Ethernet connection globals from the selected node in
' typDataCurrent. It then rebuilds the working tables through Sub_IniciaNovaConfiguracaoXM210ETH
' and runs MCO_FunBoolUpload. On success it marks the file open and online; on cancellation it
' restores the _Config table from its _Config_Atual copy and resets the main window to offline.
' The DL200 path seeds working tables from the constants database, stamps rule times, opens the
' DL200 forms and starts the rule upload there. Both upload paths read gintIndexNode, which the
' tab handler sets from the selected tree node.
Partial Friend Class frmLME200
    Inherits System.Windows.Forms.Form

    'Local control arrays

    Private Sub Sub_UploadXM210ETHFromLMEInterface()
        ' Receives the result of MCO_FunBoolUpload, where False means the upload finished and
        ' selects the success branch.
        Dim blnCancelado As Boolean
        Dim strEquip As String

        strEquip = "XM210ETH"

        'Mudar o gtypCmdLook
        gtypCmdLook.intID = 1
        ' The upload reads the shared gtypCmdLook descriptor, so every field is taken from row 0
        ' of typDataCurrent at gintIndexNode; that index must already point at the selected node.
        gtypCmdLook.strTipoEquipamento = strEquip
        gtypCmdLook.strLANNETOR = "LANNETOR"
        ' Built as Major.Minor.Revision, so versions 1, 2 and 3 give "1.2.3", with no "V" prefix,
        ' unlike the label in the tab handler.
        gtypCmdLook.strFirmwareVersion = typDataCurrent(0, gintIndexNode).FirmV.Major & "." & typDataCurrent(0, gintIndexNode).FirmV.Minor & "." & typDataCurrent(0, gintIndexNode).FirmV.Revision
        gtypCmdLook.intSerialNumber = typDataCurrent(0, gintIndexNode).serial
        gtypCmdLook.intTipoEquipamento = typDataCurrent(0, gintIndexNode).ID

        'Carrega alguns parametros para o processo de UpLoad
        With frmMain
            .sbarLbl_Rx.Visible = True
            .sbarLbl_Tx.Visible = True
        End With
        ' The connection goes to the node's IP on port 502, the standard Modbus TCP port, over
        ' Ethernet; the DL200 path uses port 6342 instead.
        gstrENIP = typDataCurrent(0, gintIndexNode).IP
        gintENPort = 502
        gbytTipoConexao = tipoCONEXAO_ETHERNET

        ' Runs before the upload so the working tables are reset and seeded before the upload
        ' fills them.
        Sub_IniciaNovaConfiguracaoXM210ETH()

        Dim Index As Integer = 0
        Dim NomeEquip As String = ""
        ' Sub_GetIDandNomeEqui fills NomeEquip by reference. The name is used for the window title
        ' and, on cancellation, for the table names to restore.
        Sub_GetIDandNomeEqui(Index, NomeEquip)
        gstrEquip = NomeEquip

        frmMain.Text = "SellaTra [" & gstrEquip & "]"

        'Inicia o processo de Upload
        gblnUploading = True
        ' Hides this form and pumps messages so the main window repaints before the upload call
        ' blocks.
        Me.Visible = False
        Application.DoEvents()
        frmMain.Visible = True
        Application.DoEvents()
        'NEW PROCESS OF UPLOAD, BETTER THAN EVER....YESSSSSSSS
        blnCancelado = MCO_FunBoolUpload()

        If blnCancelado = False Then

            gblnUpload = True
            Application.DoEvents()

            ' After a successful upload the document counts as open, not yet saved and not
            ' modified.
            gobjFileStatus.FileOpened = True
            gobjFileStatus.FileSaved = False
            gobjFileStatus.Modified = False

            Call frmMain.Sub_IndicarMudanca(True)
            frmMain.Sub_GoOnline()
            ' OR sets the online bit and leaves any other status bits as they are.
            gintOnLineStatus = gintOnLineStatus Or gcstOnlineState
            frmXM210ETHExplorer.Show()
            'Habilita a opção de menu Save as...
            With frmMain
                .sub_AjustaMenuToolBar(.mnuFileSaveAs, , True, , , , , )
            End With
            ' gblnUpload is True only while the post-upload UI setup above runs.
            gblnUpload = False
        Else
            gblnUploading = False

            'Descarta os dados do upload e restaura a configuração atual
            Try
                ' Rollback: delete the upload-filled _Config table, copy _Config_Atual back under
                ' the _Config name, then delete the copy. Any exception is swallowed, so the
                ' offline reset below runs in every case.
                MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração inicial como referência.", MsgBoxStyle.Information)
                ModSub_DeletaTabela(gdbTrab, NomeEquip & "_Config")
                ModSub_CopiaTabela(NomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", NomeEquip & "_Config")
                ModSub_DeletaTabela(gdbTrab, NomeEquip & "_Config_Atual")
            Catch ex As Exception
            End Try

            Me.Visible = True
            Application.DoEvents()

            ' Assigning 0 clears every online bit, unlike the OR used on success.
            gintOnLineStatus = 0
            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False
            frmMain.stBarLblOnOff.Text = "Offline"
            frmMain.stBarLblStatusIDEquip.Text = ""
            frmMain.Sub_EnableMenusStart(False)
            Call frmMain.Sub_IndicarMudanca(False)
            frmMain.Text = "SellaTra"
            frmMain.stBarTitle.Text = vbNullString
            frmMain.stBarLblEquip.Text = vbNullString
            frmMain.stBarLblOnOff.Text = vbNullString

            gobjFileStatus.FileOpened = False

            'Desabilita a opção de menu Save as...
            With frmMain
                .sub_AjustaMenuToolBar(.mnuFileSaveAs, , False, , , , , )
            End With

            ' MdiChildren belongs to this form, so only its child windows are closed.
            Dim objMDI As Form()
            objMDI = MdiChildren
            Dim v As Integer = 0
            Dim frmCurrent As Form

            gobjFileStatus.FilePath = ""

            gstrucPropTela = Nothing

            If frmMain.mnuHistoryFilePath1.Visible = True Then v = 0

            ' Closes each child window in the captured array.
            For v = 0 To objMDI.Length - 1
                objMDI(v).Close()
            Next

            Dim blnCancelado_ As Boolean

            For Each frmCurrent In My.Application.OpenForms
                '---Checks if the specific form is currently open---
                Select Case frmCurrent.Name
                    Case "frmReportViewer"
                        blnCancelado_ = True
                End Select
            Next

        End If

        ' The wait cursor is cleared on both branches.
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Rebuilds the working database for equipment ID 26, version 1. It writes one Equipamento row,
    ''' one config row per analog channel and one alarm row per channel and alarm. It also copies
    ''' the Modbus and screen definition tables from the constants database, then enables the main
    ''' menus.
    ''' </summary>
    Public Sub Sub_IniciaNovaConfiguracaoXM210ETH()
        'Rotina para inicializar nova configuração
        'de uma nova aplicação
        'Habilita todos os recursos disponiveis no equipamento

        Dim rsConfig As DAO.Recordset
        Dim rsXM, rs As DAO.Recordset

        Dim cntIndex As Integer
        Dim cntAlarme As Object
        Dim cntCanal As Short
        Dim cntRegras As Short
        Dim strSQL, strStatusConexao As String
        Dim strNomeEquipComm, strDescricao As String
        Dim strNomeEquip, strNomeGrupo As String
        Dim strNomeTabelaConfig As String
        Dim strNomeTabelaAlarme, strNomeTabelaModbus As String
        Dim intIDEquip, intIDGrupo As Short
        Dim intQtdeCanaisAna As Short
        Dim intQtdeAlarmesCanal As Short


        'Inicializa as variáveis
        strSQL = String.Empty
        strNomeEquipComm = String.Empty
        strDescricao = String.Empty

        intIDGrupo = 0
        strNomeGrupo = ""
        strStatusConexao = String.Empty

        cntIndex = 0

        'Obtem o nome do equip. na Constantes.mdb
        strSQL = "SELECT * FROM Equipamento WHERE ID = 26 AND Versao = 1 ; "
        ' Fields are read without an EOF check, so this query must return a row.
        rsXM = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        strNomeEquipComm = rsXM.Fields("Nome").Value
        strDescricao = rsXM.Fields("Descricao").Value

        rs = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Only the record at the cursor is deleted before the new equipment row is added.
        If Not rs.EOF Then
            rs.Delete()
        End If

        rs.AddNew()
        ' EqIndex is always written as 1.
        rs.Fields("EqIndex").Value = 1              ' Identificação do Equipamento é um para DL
        rs.Fields("EqId").Value = rsXM.Fields("Id").Value
        rs.Fields("Nome").Value = rsXM.Fields("Nome").Value
        rs.Fields("Descricao").Value = rsXM.Fields("Descricao").Value
        rs.Fields("Versao").Value = rsXM.Fields("Versao").Value
        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        rs.Close()

        rsXM.Close()
        strNomeEquipComm = vbNullString

        ' Reopens the table to read back the ID and name that were just written; these feed the
        ' table names below.
        rs = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            intIDEquip = rs.Fields("EqId").Value
            strNomeEquip = rs.Fields("Nome").Value.ToString()
        End If
        rs.Close()

        frmMain.Text = "Equipamento - [" & strNomeEquip & "]"

        ' If no row matches, both counts stay 0 and the channel and alarm loops add nothing.
        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intIDEquip & ";"
        rsXM = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rsXM.EOF Then
            intQtdeCanaisAna = rsXM.Fields("QtdeAnaEntradas").Value ' qtde de canais XM210
            intQtdeAlarmesCanal = rsXM.Fields("QtdeAlarmesCanal").Value
        End If
        rsXM.Close()

        'Obtem o nomes das tabelas de trabalho
        strNomeTabelaConfig = strNomeEquip & "_Config"
        ' An equipment name N gives the working tables N_Config, N_Alarm and N_Modbus.
        strNomeTabelaAlarme = strNomeEquip & "_Alarm"
        strNomeTabelaModbus = strNomeEquip & "_Modbus"

        'Zera o conteudo da tabela de configuração de trabalho
        strSQL = "DELETE * FROM [" & strNomeTabelaConfig & "] ;"
        ' The config table is emptied before rows are added, so repeated runs do not pile up
        ' channel rows.
        gdbTrab.Execute(strSQL)
        Try
            rsConfig = gdbTrab.OpenRecordset(strNomeTabelaConfig, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Catch excpt As Exception
            Dim strNomeTabela As String = ""
        End Try
        'Inclui todos os canais na tabela de configuração
        For cntCanal = 1 To intQtdeCanaisAna
            ' Each row gets only IndexCanal from 1 to the channel count; every other column keeps
            ' its table default.
            rsConfig.AddNew()
            rsConfig.Fields("IndexCanal").Value = cntCanal
            rsConfig.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        Next
        rsConfig.Close()

        'Zera o conteudo da tabela de alarmes de trabalho
        strSQL = "DELETE * FROM [" & strNomeTabelaAlarme & "] ;"
        ' The alarm table gets channels × alarms rows. With 4 channels and 2 alarms that is 8
        ' rows: (1,1), (1,2), (2,1) … (4,2).
        gdbTrab.Execute(strSQL)

        'Abre a tabela de Trabalho
        rs = gdbTrab.OpenRecordset(strNomeTabelaAlarme, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Incluir para todos as grupos (Equipamento) todos os alarmes disponíveis
        For cntCanal = 1 To intQtdeCanaisAna
            'Cria loop de alarme
            For cntAlarme = 1 To intQtdeAlarmesCanal
                'Acrescenta um registro
                rs.AddNew()
                rs.Fields("IndexCanal").Value = cntCanal
                rs.Fields("Alarme").Value = cntAlarme
                'Atualiza e grava o registro
                rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
            Next
        Next

        rs.Close()
        'Mudou a Tabelas Modbus 20/03/2012
        Call ModSub_CopiaTabela(strNomeTabelaModbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabelaModbus)

        Dim nome As String

        ' Copies the two screen definition tables, TelaControleDef on pass 1 and TelasDef on pass
        ' 2, from the constants database into Trab.mdb.
        For cntRegras = 1 To 2
            nome = ""
            If cntRegras = 1 Then nome = "TelaControleDef" Else nome = "TelasDef"
            Call ModSub_CopiaTabela(nome, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", nome)
        Next

        ' The status bar shows the equipment name, the title shows the untitled document name, and
        ' the start menus are enabled.
        frmMain.stBarLblEquip.Text = (strNomeEquip)
        frmMain.stBarTitle.Text = gcstDNUntitled
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
        'Libera o fechamento do formulario sem diálogo
        gintFlagControl = 0
        ' Turns off the configuration menu item after the new configuration is set up.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False, , , , , )
        frmMain.Show()

    End Sub

    'TRECHO INSERIDO PARA BALANÇO_________________________________________________INICIO

    Private Sub Sub_UploadDL200FromLME200()
        ' Sets up equipment ID 21, version 1, in the working database the same way as the XM210ETH
        ' routine. It then opens the DL200 explorer and communication forms and starts the rule
        ' upload from the communication form.
        Dim rs As DAO.Recordset
        Dim rsXM As DAO.Recordset

        Dim blnUploadConfig As Boolean
        Dim cntIndex As Integer
        Dim strSQL As String
        Dim strNomeEquipComm, strDescricao As String
        Dim strNomeEquip, strNomeGrupo, strNomeTabelaComm As String
        Dim strNomeTabela, strNomeTabelaConfig As String
        Dim intIDEquip, intIDGrupo As Short
        Dim tspCalendarTime As TimeSpan

        Dim cntRegras As Short

        strSQL = String.Empty
        strNomeEquipComm = String.Empty
        strDescricao = String.Empty

        intIDGrupo = 0

        strNomeGrupo = ""
        strNomeTabela = String.Empty
        cntIndex = 0

        'Obtem o codigo do DL200
        strSQL = "SELECT * FROM Equipamento WHERE ID = 21 AND Versao = 1 ; "
        ' As in the XM210ETH routine, this query is expected to return a row, because its fields
        ' are read without an EOF check.
        rsXM = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        strNomeEquipComm = rsXM.Fields("Nome").Value
        strDescricao = rsXM.Fields("Descricao").Value

        'Insere o DL200 na tabela Trab.mdb (tabela Equipamento)
        rs = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Caso já exista apaga para nova inserção
        If Not rs.EOF Then
            rs.Delete()
        End If

        rs.AddNew()
        rs.Fields("EqIndex").Value = 1              ' Identificação do Equipamento é um para DL
        rs.Fields("EqId").Value = rsXM.Fields("Id").Value
        rs.Fields("Nome").Value = rsXM.Fields("Nome").Value
        rs.Fields("Descricao").Value = rsXM.Fields("Descricao").Value
        rs.Fields("Versao").Value = rsXM.Fields("Versao").Value
        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        rs.Close()

        rsXM.Close()
        strNomeEquipComm = vbNullString

        'Obtem o Id do Equipamento da Tabela Trab.mdb (Tabela Equipamento)
        rs = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            intIDEquip = rs.Fields("EqId").Value
            strNomeEquip = rs.Fields("Nome").Value.ToString()
        End If
        rs.Close()

        frmMain.Text = "Equipamento - [" & strNomeEquip & "]"

        ' Only ID 21 copies the _Comm and _Config tables and stamps the rules; any other ID goes
        ' straight to copying the screen tables.
        Select Case intIDEquip
            Case 21  '-------------------DL200-----------------------
                'Obtem o nomes das tabelas de trabalho
                strNomeTabelaComm = strNomeEquip & "_Comm"
                strNomeTabelaConfig = strNomeEquip & "_Config"

                'Copia tabelas do DL200 para Trab.mdb
                Call ModSub_CopiaTabela(strNomeTabelaComm, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabelaComm)
                Call ModSub_CopiaTabela(strNomeTabelaConfig, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabelaConfig)

                ' Rules 1 to 4 each get a start of today and now, and an end hour of now plus 5
                ' hours. A rule stamped at 10:00 ends at 15:00.
                tspCalendarTime = New Global.System.TimeSpan(5, 0, 0) ' AS REGRAS COMEÇAM COM 5 HORAS DE DURAÇÃO
                For cntRegras = 1 To 4

                    strSQL = "SELECT * FROM " & strNomeEquip & "_Config WHERE Regra = " & cntRegras & " ;"
                    'Abre tabela de regras do DL200
                    rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' A rule number missing from the config table is skipped, and its recordset is
                    ' still closed.
                    If Not rs.EOF Then
                        rs.Edit()

                        rs.Fields("Data_Inicial").Value = Date.Today
                        rs.Fields("Hora_Inicial").Value = Now
                        rs.Fields("Data_Final").Value = Date.Today
                        rs.Fields("Hora_Final").Value = Now + tspCalendarTime
                        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
                    End If
                    rs.Close()
                Next

        End Select

        For cntRegras = 1 To 2
            Dim nome As String = ""
            If cntRegras = 1 Then nome = "TelaControleDef" Else nome = "TelasDef"
            Call ModSub_CopiaTabela(nome, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", nome)
        Next


        'Indica o Equipamento que está sendo configurado/monitorado
        'Atualiza o status bar
        frmMain.stBarLblEquip.Text = strNomeEquip
        frmMain.stBarTitle.Text = gcstDNUntitled

        'Indica que um arquivo foi criado/aberto
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True
        'Libera o fechamento do formulario sem diálogo

        gintFlagControl = 0

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False, , , , , )

        frmMain.Show()

        ' Overwrites the label set earlier with gstrEquip instead of the name read from the
        ' working table.
        frmMain.stBarLblEquip.Text = gstrEquip
        'Indica que um arquivo foi criado/aberto
        frmMain.Sub_EnableMenusStart(True)
        gobjFileStatus.FileOpened = True

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False, , , , , )

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuFileSaveAs, , True, , , , , )
        ' The DL200 connection uses Ethernet on port 6342.
        gintENPort = 6342
        gbytTipoConexao = tipoCONEXAO_ETHERNET
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, , False, , , , , )

        'DL200
        frmDL200_Explorer.Show()
        ' Shows the configuration toolbar button while the DL200 explorer is open.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False, True, frmMain._tbToolBar_Configuracao, , False, True)

        ' Stores the current IP address and mask in the database before the communication form
        ' opens.
        Call Sub_SaveIPtoDB(gstrIPAddress, gstrMask)

        frmDL200_Comm.Show()
        ' Opens the communication form on its download/upload tab before the rule upload starts.
        frmDL200_Comm.tabComm.SelectedTab = frmDL200_Comm.tabDownUpl

        Application.UseWaitCursor = True

        ' The rule upload runs with the wait cursor on, and the cursor is cleared when the call
        ' returns.
        blnUploadConfig = frmDL200_Comm.FunBlnUplConfigRegras()

        Application.UseWaitCursor = False

    End Sub
    'TRECHO INSERIDO PARA BALANÇO_________________________________________________FIM


    Private Sub tabModbus_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim index As Short

        ' Node names are "C" followed by a number. "C3" gives index 3, which is stored in
        ' gintIndexNode for the upload routines to use.
        noSelected = trwGate.SelectedNode
        Dim strNodeName As String = noSelected.Name
        Dim c As String

        c = Mid(strNodeName, 1, 1)

        If c = "C" Then
            index = Mid(strNodeName, 2)
            gintIndexNode = index

            ' The tab page Tag selects the row of typDataCurrent and the element of each control
            ' array. Row 0 holds device-wide data: IP, MAC, mask, serial and firmware.
            Dim aux As Short = DirectCast(tabModbus.SelectedTabPage, DevExpress.XtraTab.XtraTabPage).Tag

            txtIPAddress.Text = typDataCurrent(0, index).IP
            txtMacAddress.Text = typDataCurrent(0, index).Mac
            txtMask.Text = typDataCurrent(0, index).Mask
            txtSerialShow.Text = typDataCurrent(0, index).serial
            lblFirmVersionShow.Text = "V" & typDataCurrent(0, index).FirmV.Major & "." & typDataCurrent(0, index).FirmV.Minor & "." & typDataCurrent(0, index).FirmV.Revision

            ' The per-tab combo boxes, text box and numeric controls are indexed by the same Tag
            ' value as the data row.
            fcmbBR(aux).SelectedIndex = typDataCurrent(aux, index).BR
            ftxtTimeOut(aux).Text = typDataCurrent(aux, index).TimeOut
            fcmbParidade(aux).SelectedIndex = typDataCurrent(aux, index).Parity
            fnUDEndInit(aux).Value = typDataCurrent(aux, index).EndInit
            fnUDEndFinal(aux).Value = typDataCurrent(aux, index).EndFinal
            fcmbFlagByPass(aux).SelectedIndex = typDataCurrent(aux, index).FlagByPass

            picLogo.Visible = False
            gbDevice.Visible = True
            ' Device ID 20 shows tabs 1 to 3 and the address range controls; other IDs hide them.
            ' The count checks change the tabs only when they are not already in the wanted state.
            If (typDataCurrent(0, index).ID = 20) Then

                If GetNumberOfTabVisible() = 1 Then
                    tabModbus.TabPages(1).PageVisible = True
                    tabModbus.TabPages(2).PageVisible = True
                    tabModbus.TabPages(3).PageVisible = True
                End If

                lblfaixaEnd.Visible = True
                nUDEndInit_C1.Visible = True
                Label16.Visible = True
                nUDEndFinal_C1.Visible = True
            Else

                If GetNumberOfTabVisible() = 4 Then
                    tabModbus.TabPages(1).PageVisible = False
                    tabModbus.TabPages(2).PageVisible = False
                    tabModbus.TabPages(3).PageVisible = False
                End If
                lblfaixaEnd.Visible = False
                nUDEndInit_C1.Visible = False
                Label16.Visible = False
                nUDEndFinal_C1.Visible = False
            End If
        Else
            ' Any node whose name does not start with "C" shows the logo instead of the device
            ' panel.
            picLogo.Visible = True
            gbDevice.Visible = False
        End If

        ' The upload configuration button appears only for device ID 21, which is the DL200
        ' handled by the DL200 upload routine.
        If typDataCurrent(0, index).ID = 21 Then
            cmdUploadConfig.Visible = True
        Else
            cmdUploadConfig.Visible = False
        End If
    End Sub

    Private Sub cmdInterfaces_Click(sender As Object, e As EventArgs) Handles cmdInterfaces.Click
        ' Opens the interfaces form modally, so this form waits until that dialog closes.
        frmLME200_Interfaces.ShowDialog()
    End Sub

    Private Sub txtIPAddress_TextChanged_1(sender As Object, e As EventArgs) Handles txtIPAddress.TextChanged

    End Sub

    Private Sub txtMask_TextChanged_1(sender As Object, e As EventArgs) Handles txtMask.TextChanged

    End Sub

    Private Sub txtGateway_TextChanged(sender As Object, e As EventArgs) Handles txtGateway.TextChanged

    End Sub

    Private Sub PanelControl3_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl3.Paint

    End Sub

    Private Sub tabModbus_Click(sender As Object, e As EventArgs) Handles tabModbus.Click

    End Sub
End Class
