' Reads the configured parameter registers from a DM310 device over a serial port or Ethernet and
' writes each value into the equipment's _Modbus table, matched by Offset. The upload function
' works out how many rows the table holds, asks for them in blocks of at most 100 registers,
' retries when a reply is too short, and aborts with a message and log entries on send failure,
' exception reply or checksum mismatch. The Activated handler copies the in-memory channel and
' alarm arrays into the _Config and _Alarm tables only while gintFlagControl is 0, and then sets
' it to 1. The upload sets that flag to 1 before it calls the handler itself, so that call only
' resets the tabs and the relay-mode check. Closing the form saves the configuration and restores
' the main menu and toolbar.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility
Partial Friend Class frmConfigDM310
    Inherits System.Windows.Forms.Form


    'Faz a comunicacao com o DRC e seta as flags de retorno
    'de acordo com o sucesso ou nao da comunicacao
    Public Function FunBlnUploadConfigDM310() As Boolean

        Dim vMsg As Object
        Dim vBuffer As String
        Dim vintRetry, vBufferLen, vRegister As Integer
        Dim vQtdeLeiturasCompletas, vQtdeRegLeLastTime As Integer
        Dim vx1 As Integer ' local x loop counter
        Dim vx2 As Integer ' local x loop counter
        Dim vQtdeDadosEnviar As Integer
        Dim vQtdeBytes As Integer
        Dim vAuxReadCount As Integer
        Dim vRSParam As DAO.Recordset
        Dim vStrSQL As String
        Dim vCountRes As Integer
        Dim vOffsetFinal As Integer
        Dim vQtdeRegLe As Integer
        Dim vIndexContaVar As Integer
        Dim vEquipName As String
        Dim vEquipId As Integer
        Dim vBufferIN As String
        Dim vRegisterAux As Integer
        Dim vValor As Integer

        ' Only the completed path sets this to True; every earlier Exit Function leaves the
        ' function's default result, False.
        Dim vBlnUpload As Boolean

        vIndexContaVar = 0
        vCountRes = 0
        vOffsetFinal = 0
        vQtdeBytes = 0
        vValor = 0
        vAuxReadCount = 0

        vBufferIN = ""
        vBuffer = ""
        vStrSQL = ""

        vBlnUpload = False

        Call Sub_AtualizaArrayDM()

        gblnUpload = True



        ' StrComp with CompareMethod.Text ignores case; any value other than EVEN or ODD gives no
        ' parity; the string is parity letter, 8 data bits, 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then 'Paridade Par

            gstrConfigPorta = "E,8,1"

        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then 'Paridade Impar

            gstrConfigPorta = "O,8,1"

        Else 'Paridade nenhuma

            gstrConfigPorta = "N,8,1"

        End If
        Dim vMsgErr As String
        Dim vErr As Boolean
        vErr = False
        vMsgErr = vbNullString
        ' If the port check fails, the message is shown and the function returns False before any
        ' port or progress window is touched.
        Call MCO_SubChecaPortaCom(vErr, vMsgErr)
        If vErr = True Then
            MsgBox(vMsgErr, MsgBoxStyle.Critical, vMsg)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If


        'verifica se a porta está livre ou nao
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If

        Application.UseWaitCursor = True  'poe cursor de espera na tela

        frmPrgBar.Show()
        Me.Hide()
        sub_EnableImg(True)
        frmPrgBar.Show()

        Dim vAuxCountBar As Short

        frmPrgBar.imgRXOff.BringToFront()

        'mount UpLoad all Range, Read 100 bytes per trans, 1 time!
        frmMain.sbStatusBar_Panel3.Visible = True

        vEquipId = 0

        vEquipName = "" 'vVeio do 02/01/09
        ' Both arguments are filled by reference; the equipment name selects which tables are read
        ' and written.
        Call Sub_GetIDandNomeEqui(vEquipId, vEquipName)

        vStrSQL = "SELECT * FROM [" & vEquipName & "_Modbus] ; "

        vRSParam = gdbTrab.OpenRecordset(vStrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'recordset not EOF update field
        If vRSParam.EOF = False Then 'vVeio do 02/01/09
            ' A DAO dynaset's RecordCount counts only rows already visited, so moving to the last
            ' row makes it the full table size.
            vRSParam.MoveFirst()
            vRSParam.MoveLast(0)

            ' When the table is empty this stays at its default 0, and the single request below
            ' then asks for zero registers.
            vQtdeRegLe = vRSParam.RecordCount
        End If
        vRSParam.Close()
        vBuffer = vbNullString
        'OBTENDO A QUANTIDADE DE LEITURAS
        'COMPLETAS A PARTIR DO TOTAL
        'DE PARAMETROS INSERIDOS NO BANCO
        vQtdeLeiturasCompletas = (vQtdeRegLe \ 100) + 1

        vQtdeRegLeLastTime = vQtdeRegLe Mod 100

        Call sub_SettingPartProg(2, vQtdeLeiturasCompletas)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = vQtdeLeiturasCompletas

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)

        ' An exact multiple of 100 would leave an empty last read: 200 rows give 3 reads with
        ' remainder 0, corrected here to 2 reads with 100 in the last.
        If ((vQtdeRegLeLastTime = 0) And (vQtdeLeiturasCompletas <> 1)) Then
            vQtdeLeiturasCompletas = vQtdeLeiturasCompletas - 1
            vQtdeRegLeLastTime = 100
        End If

        For vx1 = 1 To vQtdeLeiturasCompletas

            ' Every block but the last asks for a full 100 registers.
            If vx1 <= (vQtdeLeiturasCompletas - 1) Then '2 ao penultimo, prima 2 posicao (2-1)*100=100 real prima 3

                ' The start register is (block - 1) * 100 split into high and low bytes; block 4
                ' starts at 300, giving high 1 and low 44.
                vRegisterAux = ((vx1 - 1) * 100) \ 256
                vRegister = ((vx1 - 1) * 100) Mod 256

                ' The request is slave id, function 3 (read holding registers), start address high
                ' and low, then register count high (0 here) and low.
                vBufferLen = 0
                vQtdeDadosEnviar = 100

                'vDefinição do vBuffer
                vBuffer = Chr(gbytID) & ChrW(3) & Chr(vRegisterAux) & Chr(vRegister) & Chr(vBufferLen) & Chr(vQtdeDadosEnviar)


            Else 'segundo bloco

                If ((vQtdeLeiturasCompletas = 1) And (vQtdeRegLeLastTime <> 0)) Then



                    vRegisterAux = ((vx1 - 1) * 100) \ 256
                    vRegister = ((vx1 - 1) * 100) Mod 256

                Else
                    vRegisterAux = ((vx1 - 1) * 100) \ 256
                    vRegister = ((vx1 - 1) * 100) Mod 256
                End If

                vBufferLen = 0

                ' The last block asks only for the remainder worked out above.
                vQtdeDadosEnviar = vQtdeRegLeLastTime

                'vDefinição do vBuffer
                vBuffer = Chr(gbytID) & ChrW(3) & Chr(vRegisterAux) & Chr(vRegister) & Chr(vBufferLen) & Chr(vQtdeDadosEnviar)
            End If

            ' Expected reply length: id, function and byte count, two bytes per register, two CRC
            ' bytes; 100 registers give 100 * 2 + 5 = 205.
            vAuxCountBar = (((vBufferLen * 256) + vQtdeDadosEnviar) * 2) + 5

            vCountRes = vCountRes + 1

            ' The progress counter advances once per block, before the block is sent.
            Call sub_UpdatePrgBar(vCountRes, False)

            'Pegando position do counter da progress bar
            frmMain.sbStatusBar_Panel3.Value = vCountRes

            'Faz o envio e recepcao dos dados
            For vintRetry = 1 To (gbytNumRetrans + 1)

                vBufferIN = vbNullString

                Call sub_RxTxImg(False)

                'Faz o envio e a recepcao dos dados
                If Not MCO_FunboolEnvRecDado(vintRetry, vBuffer, vBufferIN, vAuxCountBar, False, 100) Then

                    'Mensagem de falha no recebimento dos dados do LANNETOR
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    Me.Visible = False
                    Me.Show()
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    Exit Function
                Else


                    MCO_Sub_GeraCRC_TCP_Com(vBufferIN)


                    ' A reply of two bytes or less does nothing here and goes on to the retry
                    ' check below; it is the only outcome that leads to another attempt.
                    If Len(vBufferIN) <= 2 Then


                    ElseIf MCO_funbool_ComparaCRC(vBufferIN) Then

                        ' 131 is function 3 with the Modbus exception bit set.
                        If Asc(Mid(vBufferIN, 2, 1)) <> 131 Then

                            vx2 = (vx1 - 1) * 100

                            ' The third byte is the count of data bytes that follow; only those
                            ' bytes are kept.
                            vQtdeBytes = Asc(Mid(vBufferIN, 3, 1))

                            vBufferIN = Mid(vBufferIN, 4, vQtdeBytes)

                            ' The block covers Offset rows from its start register onward; a
                            ' 200-byte reply for block 1 updates offsets 0 through 99.
                            vOffsetFinal = vx2 + ((vQtdeBytes / 2) - 1)

                            vStrSQL = "SELECT * FROM [" & vEquipName & "_Modbus] WHERE Offset >= " & vx2 & " AND Offset <= " & vOffsetFinal & " ORDER BY Offset ASC ;"

                            vRSParam = gdbTrab.OpenRecordset(vStrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If vRSParam.EOF = False Then 'vVeio do 02/01/09
                                vAuxReadCount = 1
                                Do While vRSParam.EOF = False
                                    vRSParam.Edit()
                                    ' Each register is two bytes, high byte first; rows are taken
                                    ' in Offset order, so the nth row receives the nth register.
                                    vValor = (Asc(Mid(vBufferIN, vAuxReadCount, 1)) * 256) + Asc(Mid(vBufferIN, vAuxReadCount + 1, 1))
                                    vRSParam.Fields("Valor").Value = vValor
                                    vAuxReadCount = vAuxReadCount + 2
                                    vRSParam.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                                    vRSParam.MoveNext()
                                Loop
                            End If
                            vRSParam.Close()

                            ' Ends the retry loop after a good reply so the next block is
                            ' requested.
                            Exit For
                        ElseIf Asc(Mid(vBufferIN, 2, 1)) = 131 Then

                            ' The third byte of an exception reply is the exception code, shown to
                            ' the user; both buffers are then logged.
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(vBufferIN, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)

                            frmPrgBar.Close()

                            Application.UseWaitCursor = False


                            Me.Show()
                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gblnIsCommPolling.IsCommPoll = False
                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(vBuffer)) 'registra no arquivo de LOG de erros / advertencias
                            'debug para arquivo de Log
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(vBufferIN)) 'debug arquivo de Log

                            Exit Function
                        End If
                    Else
                        ' A checksum mismatch aborts the upload without retrying.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)

                        frmPrgBar.Close()

                        Application.UseWaitCursor = False

                        Me.Show()
                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(vBuffer)) 'registra no arquivo de LOG de erros / advertencias
                        'debug para arquivo de Log
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(vBufferIN)) 'debug arquivo de Log

                        Exit Function

                    End If

                    'mostra mensagem de erro se o retry foi feito em vão
                    If vintRetry > gbytNumRetrans Then

                        MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)

                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        Me.Show()
                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(vBuffer)) 'registra no arquivo de LOG de erros / advertencias
                        'debug para arquivo de Log
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(vBufferIN)) 'debug arquivo de Log

                        Exit Function

                    End If
                End If
            Next vintRetry
        Next vx1

        ' A failure here is reported, but the function still finishes and returns True.
        If Not Mod_Funbool_UpdateUpload() Then
            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If

        'modificação para salvar também o array de sensores
        gintFlagControl = 1

        ' Atualiza a config para todos os equips de acordo com outro
        Mod_DataBase.Mod_Sub_AtualizarArrayConfigAlarm()

        ' gintFlagControl was set to 1 above, so the Activated call below does not write the
        ' in-memory channel and alarm arrays over the tables.
        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()

        Application.UseWaitCursor = False

        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Me.Show()
        ' Mono raises no Activated when it shows again the MDI child that stayed frmMain's active one, so the refresh is called.
        frmConfigDM310_Activated(Me, EventArgs.Empty)

        vBlnUpload = True
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Returning True tells the caller that every block was read and stored.
        FunBlnUploadConfigDM310 = vBlnUpload

    End Function


    ''' <summary>
    ''' Runs on each activation and is also called directly after an upload; it selects the first
    ''' tab of both tab strips, copies the arrays to the tables only on the first pass while
    ''' gintFlagControl is 0, then enables relay mode by firmware version when the device is online.
    ''' </summary>
    Private Sub frmConfigDM310_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        Dim varMajor As Integer
        Dim varMinor As Integer
        Dim varMinor2 As Integer
        Dim blnRetorno As Boolean
        Dim vEquipName As String
        Dim vEquipId As Integer
        Dim RsEquipName As DAO.Recordset

        Dim RsAlarm As DAO.Recordset

        ' The flag is raised only while the first tabs are being selected and is cleared right
        ' after.
        fblnVemDoActivate = True

        tabConfig.Tabs.Item(1).Selected = True
        tabAlarm.Tabs.Item(1).Selected = True
        fblnVemDoActivate = False

        'load first tab


        vEquipId = 0
        vEquipName = ""
        Call Sub_GetIDandNomeEqui(vEquipId, vEquipName)

        'set flag for uploading from loggers
        'to prevent error when showing this form
        'for storing alarm table
        If gintFlagControl = 0 Then


            'Leitura banco de dados
            RsEquipName = gdbTrab.OpenRecordset(vEquipName & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If RsEquipName.EOF = False Then
                Do While RsEquipName.EOF = False
                    RsEquipName.Edit()
                    RsEquipName.Fields("TipoSensor").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).TipoSensor
                    RsEquipName.Fields("Offset").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Offset
                    RsEquipName.Fields("PDecimal").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).PDecimal
                    RsEquipName.Fields("Ind_Min").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).IndicMin
                    RsEquipName.Fields("Ind_Max").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).IndicMax
                    RsEquipName.Fields("Alarme_1").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Alarme_1
                    RsEquipName.Fields("Alarme_2").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Alarme_2
                    RsEquipName.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Tipo_Retrans_PV
                    RsEquipName.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Tipo_Retrans_LHigh
                    RsEquipName.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Tipo_Retrans_LLow
                    RsEquipName.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Retrans_AutoOuLocal
                    RsEquipName.Fields("Config_Modo_Reles").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Modo_Rele
                    RsEquipName.Fields("Tempo_Varredura").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Tempo_Varredura
                    RsEquipName.Fields("Canal_Inicial").Value = gStrParamCanal(CInt(RsEquipName.Fields("IndexCanal").Value)).Canal_Inicial

                    RsEquipName.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    RsEquipName.MoveNext()
                Loop
            End If
            RsEquipName.Close()

            RsAlarm = gdbTrab.OpenRecordset(vEquipName & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)


            If RsAlarm.EOF = False Then
                Do While RsAlarm.EOF = False
                    RsAlarm.Edit()
                    ' Alarm rows are looked up by channel and alarm number together, IndexCanal
                    ' and Alarme.
                    RsAlarm.Fields("Histerese").Value = gStrParamAlarm(CInt(RsAlarm.Fields("IndexCanal").Value), CInt(RsAlarm.Fields("Alarme").Value)).Histerese
                    RsAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(CInt(RsAlarm.Fields("IndexCanal").Value), CInt(RsAlarm.Fields("Alarme").Value)).CondAlarme
                    RsAlarm.Fields("Espera").Value = gStrParamAlarm(CInt(RsAlarm.Fields("IndexCanal").Value), CInt(RsAlarm.Fields("Alarme").Value)).Espera
                    RsAlarm.Fields("SetPoint").Value = gStrParamAlarm(CInt(RsAlarm.Fields("IndexCanal").Value), CInt(RsAlarm.Fields("Alarme").Value)).SetPoint
                    RsAlarm.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    RsAlarm.MoveNext()
                Loop
            End If
            RsAlarm.Close()

        End If

        ' Once set, later activations skip the table writes until other code sets the flag back to
        ' 0.
        gintFlagControl = 1

        varMajor = 0
        varMinor = 0
        varMinor2 = 0

        'Fun??o que retorna a vr?o do firmware
        If gintOnLineStatus <> 0 Then
            ' The returned success flag is not checked; if the version stays 0.0.0 the relay-mode
            ' group is disabled.
            blnRetorno = FunGetFirmwareVersion(varMajor, varMinor, varMinor2)

            ' Relay mode needs firmware 2.8.8 or later: 2.8.7 disables it, 2.8.8, 2.9.0 and 3.0.0
            ' enable it.
            If (((varMajor > 2) Or ((varMajor = 2) And (varMinor > 8))) Or ((((varMajor = 2) And (varMinor = 8)) And (varMinor2 >= 8)))) Then
                gbModoRele.Enabled = True
            Else
                gbModoRele.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Saves the configuration to the database when the form closes, then re-enables the
    ''' configuration menu and toolbar on the main form.
    ''' </summary>
    Private Sub frmConfigDM310_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call Mod_Sub_AtualizaDataBaseConfig()

        'volta para a tela anterior
        'satus bar do form de rotinas fica invisivel
        'caso tenham carregado este form do form principal.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)


    End Sub
End Class
