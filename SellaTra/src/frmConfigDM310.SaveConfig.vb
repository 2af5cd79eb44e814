Option Strict Off
Option Explicit On
Partial Friend Class frmConfigDM310
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Refreshes the arrays and then writes the whole _Config and _Alarm tables. Unlike the OK
    ''' button, it does not mark a change or close the form.
    ''' </summary>
    Public Sub Sub_AtualizaArrayEDataBaseDM310()
        Dim uintCanalAtual, uintAlarmeAtual As Short
        Dim dbTempW, dbTempF As DAO.Recordset
        Dim intRegistro As Integer
        Dim strEquipamento As String
        'Verificar em que posição está o TabSTrip
        uintCanalAtual = 0
        uintAlarmeAtual = 0
        'Para identificar o canal atual
        uintCanalAtual = tabConfig.SelectedItem.Index
        'Para identificar o alarme atual
        uintAlarmeAtual = tabAlarm.SelectedItem.Index

        intRegistro = 0
        strEquipamento = ""
        ' The equipment name returned here prefixes both table names, so a name N opens N_Config
        ' and N_Alarm.
        Call Sub_GetIDandNomeEqui(intRegistro, strEquipamento)

        'Atualiza os arrays do DM310
        Call Sub_AtualizaArrayDM()

        'Atualizando TABELA DE CANAIS do DATABASE --------------------------------------------------------------
        dbTempW = gdbTrab.OpenRecordset((strEquipamento + "_Config"), DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verificar se há registro
        If Not dbTempW.EOF Then
            'Inicio da varredura
            Do While Not dbTempW.EOF
                'Inicio da edição
                dbTempW.Edit()
                'Grava as configurações de cada canal do DM310 na tabela de canais
                dbTempW.Fields("TipoSensor").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).TipoSensor
                dbTempW.Fields("Offset").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Offset
                dbTempW.Fields("PDecimal").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).PDecimal
                dbTempW.Fields("Ind_Min").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).IndicMin
                dbTempW.Fields("Ind_Max").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).IndicMax


                dbTempW.Fields("Alarme_1").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Alarme_1
                dbTempW.Fields("Alarme_2").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Alarme_2

                dbTempW.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_PV
                dbTempW.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                dbTempW.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_LLow

                dbTempW.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                dbTempW.Fields("Config_Modo_Reles").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Modo_Rele
                dbTempW.Fields("Tempo_Varredura").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tempo_Varredura
                dbTempW.Fields("Canal_Inicial").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Canal_Inicial

                'Gravar dados na tabela
                dbTempW.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                ' Every row is rewritten from the array entry named by its own IndexCanal field,
                ' not only the selected channel. An empty table writes nothing.
                dbTempW.MoveNext()
            Loop
        End If
        dbTempW.Close()
        'Final da atualização da tabela de canais -------------------------------------------------------------

        'Atualizando TABELA DE ALARMES do DATABASE ------------------------------------------------------------
        dbTempF = gdbTrab.OpenRecordset((strEquipamento + "_Alarm"), DAO.RecordsetTypeEnum.dbOpenDynaset)
        'Verificar se há registro
        If Not dbTempF.EOF Then
            'Inicio da varredura
            Do While Not dbTempF.EOF
                'Inicio da edição
                dbTempF.Edit()
                'Grava as configurações de cada alarme do DM310 na tabela de alarmes
                dbTempF.Fields("Histerese").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).Histerese
                dbTempF.Fields("Cond_Alarme").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).CondAlarme
                dbTempF.Fields("Espera").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).Espera
                dbTempF.Fields("SetPoint").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).SetPoint

                'Gravar dados na tabela
                dbTempF.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                ' Alarm rows are keyed by both IndexCanal and Alarme, matching the two-dimensional
                ' gStrParamAlarm.
                dbTempF.MoveNext()
            Loop
        End If
        dbTempF.Close()
        'Final da atualização da tabela de alarmes ------------------------------------------------------------

    End Sub

	''' <summary>
	''' Same saving steps as Sub_AtualizaArrayEDataBaseDM310, then it marks the change and closes
	''' the form.
	''' </summary>
	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim uintCanalAtual, uintAlarmeAtual As Short
		Dim dbTempW, dbTempF As DAO.Recordset
		Dim intRegistro As Integer
		Dim strEquipamento As String
		
		'Verificar em que posição está o TabSTrip
		'Para identificar o canal atual
		uintCanalAtual = tabConfig.SelectedItem.Index
		'Para identificar o alarme atual
		uintAlarmeAtual = tabAlarm.SelectedItem.Index
		
		'Atualiza os arrays do DM310
		Call Sub_AtualizaArrayDM()
		
		' The arrays were refreshed just above, and the table loops below copy only from them.
		' Reversing the order would save the old values for the visible tabs.
		intRegistro = 0
		strEquipamento = ""
		Call Sub_GetIDandNomeEqui(intRegistro, strEquipamento)
		
		'Atualizando TABELA DE CANAIS do DATABASE --------------------------------------------------------------
		dbTempW = gdbTrab.OpenRecordset((strEquipamento & "_Config"), DAO.RecordsetTypeEnum.dbOpenDynaset)
		'Verificar se há registro
		If Not dbTempW.EOF Then
			'Inicio da varredura
			Do While Not dbTempW.EOF
				'Inicio da edição
				dbTempW.Edit()
				'Grava as configurações de cada canal do DM310 na tabela de canais
				dbTempW.Fields("TipoSensor").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).TipoSensor
				dbTempW.Fields("Offset").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Offset
				dbTempW.Fields("PDecimal").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).PDecimal
				dbTempW.Fields("Ind_Min").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).IndicMin
				dbTempW.Fields("Ind_Max").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).IndicMax
				
				dbTempW.Fields("Alarme_1").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Alarme_1
				dbTempW.Fields("Alarme_2").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Alarme_2
				
				dbTempW.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_PV
				dbTempW.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
				dbTempW.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tipo_Retrans_LLow
				
				dbTempW.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Retrans_AutoOuLocal
				dbTempW.Fields("Config_Modo_Reles").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Modo_Rele
				dbTempW.Fields("Tempo_Varredura").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Tempo_Varredura
				dbTempW.Fields("Canal_Inicial").Value = gStrParamCanal(dbTempW.Fields("IndexCanal").Value).Canal_Inicial
				
				'Gravar dados na tabela
				dbTempW.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
				dbTempW.MoveNext()
			Loop 
		End If 
		dbTempW.Close()
		'Final da atualização da tabela de canais -------------------------------------------------------------
		
		'Atualizando TABELA DE ALARMES do DATABASE ------------------------------------------------------------
		dbTempF = gdbTrab.OpenRecordset((strEquipamento & "_Alarm"), DAO.RecordsetTypeEnum.dbOpenDynaset)
		'Verificar se há registro
		If Not dbTempF.EOF Then
			'Inicio da varredura
			Do While Not dbTempF.EOF
				'Inicio da edição
				dbTempF.Edit()
				'Grava as configurações de cada alarme do DM310 na tabela de alarmes
				dbTempF.Fields("Histerese").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).Histerese
				dbTempF.Fields("Cond_Alarme").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).CondAlarme
				dbTempF.Fields("Espera").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).Espera
				dbTempF.Fields("SetPoint").Value = gStrParamAlarm(dbTempF.Fields("IndexCanal").Value, dbTempF.Fields("Alarme").Value).SetPoint
				
				'Gravar dados na tabela
				dbTempF.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
				dbTempF.MoveNext()
			Loop 
		End If 
		dbTempF.Close()
		'Final da atualização da tabela de alarmes do data base -------------------------------------------------
		
		' Identificar que o equipamento sofreu alterações
		If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
			' The change mark is set only while a file is open or has been saved.
			frmMain.Sub_IndicarMudanca(True)
		End If
		' Set before Me.Close, so it is already True while the form's closing events run.
		fblnVemDoOk = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Queues one configuration read for later sending. The reply is not awaited or handled here.
	''' </summary>
	Sub cmdUpload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpload.Click

        Dim lngCurrentSendIndex As Long
        Dim strCmmd_Config As String

        strCmmd_Config = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			'Verificar se está ocupado com outras linhas de transmissão e discartar uma segunda solicitação de upload
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		
		' Only bit 0 of gintOnLineStatus is tested. When it is clear, nothing is queued and no
		' message is shown.
		If gintOnLineStatus And gcstOnlineState Then
            'Cadastrar a linha de comando para ler a sequência do equipamento
            Dim strEquipamento As String
            Dim intID As Integer
			
			intID = 0
			strEquipamento = ""
			Call Sub_GetIDandNomeEqui(intID, strEquipamento)
			
			' UBound + 1 appends after the last queued command, and ReDim Preserve keeps the ones
			' already waiting.
			lngCurrentSendIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(lngCurrentSendIndex)
			strCmmd_Config = Chr(gbytID) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) & Chr(&H1)
			gAsyncCmmdSend(lngCurrentSendIndex).Buffer = strCmmd_Config
			gAsyncCmmdSend(lngCurrentSendIndex).TimeOut = 1000
			gAsyncCmmdSend(lngCurrentSendIndex).CommandIndex = gcstAsyncOLSendUploadDM310
			gblnStopCyclicRead = False
			gblnIsCyclic = False
		End If
	End Sub
	
    ''' <summary>
    ''' Copies the controls into gStrParamCanal and gStrParamAlarm, but only for the selected
    ''' channel and alarm. The exceptions are the fields kept in entry 1 and the alarm output grid.
    ''' It must run before any table write, because the table loops read only the arrays.
    ''' </summary>
    Public Sub Sub_AtualizaArrayDM()
        Dim uintCanalAtual As Integer
        Dim uintAlarmeAtual As Integer
        Dim lngLoopCount As Integer
        Dim strAcao1 As String
        Dim strAcao2 As String

        'Verificar em que posição está o TabSTrip
        'Grava na label para identificar o canal atual.
        uintCanalAtual = tabConfig.SelectedItem.Index
        uintAlarmeAtual = tabAlarm.SelectedItem.Index
        ' TabStrip tab indexes start at 1, so the selected tab numbers index gStrParamCanal and
        ' gStrParamAlarm directly, in line with the grid's row + 1.
        fintCanalCopiado = uintCanalAtual
        fintAlarmeCopiado = uintAlarmeAtual

        'Tipo de sensor conectado - Tab_Config --------------------------
        If cmbTipoSensor.SelectedIndex = -1 Then
            ' An empty choice stores a default and also selects it in the combo, so the screen
            ' shows what will be saved. The defaults are sensor 15, decimal point 0, auto/local 1
            ' and alarm condition 3.
            gStrParamCanal(uintCanalAtual).TipoSensor = 15
            cmbTipoSensor.SelectedIndex = 15
        Else
            gStrParamCanal(uintCanalAtual).TipoSensor = cmbTipoSensor.SelectedIndex
        End If

        'Offset da leitura do canal - Tab_Config ------------------------
        If nUpDowOffSet.Value < 0 Then
            ' Negative values are stored as their 16-bit two's-complement pattern. 65536 - (v *
            ' -1) equals 65536 + v, so -5 becomes 65531 and -32768 becomes 32768. Zero and
            ' positive values pass through unchanged. Every signed field below uses the same
            ' encoding.
            gStrParamCanal(uintCanalAtual).Offset = 65536 - (nUpDowOffSet.Value * -1)
        Else
            gStrParamCanal(uintCanalAtual).Offset = nUpDowOffSet.Value
        End If

        'Posição do ponto decimal na leitura do canal - Tab_Config ------
        If cmbPontoDecimal.SelectedIndex = -1 Then
            gStrParamCanal(uintCanalAtual).PDecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            gStrParamCanal(uintCanalAtual).PDecimal = cmbPontoDecimal.SelectedIndex
        End If

        'Indicação de leitura mínima no display - Tab_Config ------------
        If nUpDowIndMin.Value < 0 Then
            gStrParamCanal(uintCanalAtual).IndicMin = 65536 - (nUpDowIndMin.Value * -1)
        Else
            gStrParamCanal(uintCanalAtual).IndicMin = nUpDowIndMin.Value
        End If

        'Indicação de leitura máxima no display - Tab_Config ------------
        If nUpDowIndMax.Value < 0 Then
            gStrParamCanal(uintCanalAtual).IndicMax = 65536 - (nUpDowIndMax.Value * -1)
        Else
            gStrParamCanal(uintCanalAtual).IndicMax = nUpDowIndMax.Value
        End If

        'Tipo de retransmissão do PV - Tab_Config -----------------------
        If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
            ' The code is Faixa index * 2 + Referencia index, so Faixa 1 with Referencia 0 gives
            ' 2. If either combo is empty or holds another index, no branch matches and the
            ' channel keeps its previous Tipo_Retrans_PV.
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_PV = 0
        ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_PV = 1
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_PV = 2
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_PV = 3
        End If

        'Valor limite alto da retransmissão - Tab_Config ----------------
        If nUpDwnLHigh.Value < 0 Then
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_LHigh = 65536 - (nUpDwnLHigh.Value * -1)
        Else
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_LHigh = nUpDwnLHigh.Value
        End If

        'Valor limite baixo da retransmissão - Tab_Config ---------------
        If nUpDwnLLow.Value < 0 Then
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_LLow = 65536 - (nUpDwnLLow.Value * -1)
        Else
            gStrParamCanal(uintCanalAtual).Tipo_Retrans_LLow = nUpDwnLLow.Value
        End If

        'Configuração do menu operador - Tab_Config ---------------------
        If cmbRALAutoLocal.SelectedIndex = -1 Then
            ' Auto/local, relay mode, start channel and scan time always go to entry 1 of
            ' gStrParamCanal, whichever channel tab is selected.
            gStrParamCanal(1).Retrans_AutoOuLocal = 1
            cmbRALAutoLocal.SelectedIndex = 1
        Else
            gStrParamCanal(1).Retrans_AutoOuLocal = cmbRALAutoLocal.SelectedIndex
        End If

        'Configuração do modo operacional dos relés - Tab_Config -------------------------------------------------------
        'Configuração para o relé 1
        If cmdModoRele1.SelectedIndex = -1 Then
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele1.SelectedIndex = 0
        Else
            ' Both relays are packed into one value: relay 2 index * 2 + relay 1 index. For
            ' example, relay 2 = 1 and relay 1 = 0 gives 2.
            If cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If
        'Configuração para o relé 2 
        If cmdModoRele2.SelectedIndex = -1 Then
            ' This block runs after the relay 1 block and writes Modo_Rele again, so the value
            ' left is decided here. An empty relay 2 choice stores 0 whatever relay 1 holds.
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele2.SelectedIndex = 0
        Else
            If cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 0
            ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 1
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
                gStrParamCanal(1).Modo_Rele = 2
            ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
                gStrParamCanal(1).Modo_Rele = 3
            End If
        End If
        
        'Canal inicial de varredura - Tab_Config ------------------------
        If cmbCanalInicial.SelectedIndex = -1 Then
            gStrParamCanal(1).Canal_Inicial = 1
            cmbCanalInicial.SelectedIndex = 0
        Else
            ' Combo index 0 means 1, so the stored value is 1-based. The empty default of 1
            ' matches the combo being set to index 0, and scan time below follows the same rule.
            gStrParamCanal(1).Canal_Inicial = cmbCanalInicial.SelectedIndex + 1
        End If

        'Tempo de varredura entre canais - Tab_Config -------------------
        If cmbVarredura.SelectedIndex = -1 Then
            gStrParamCanal(1).Tempo_Varredura = 1
            cmbVarredura.SelectedIndex = 0
        Else
            gStrParamCanal(1).Tempo_Varredura = cmbVarredura.SelectedIndex + 1
        End If

        '---- TAB_ALARM ----------------------------------------------------------------------------------------------

        'Tipo de acionamento do alarme - Tab_Alarm ----------------------
        If cmbAlarme.SelectedIndex = -1 Then
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3
        Else
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).CondAlarme = cmbAlarme.SelectedIndex
        End If

        'Tempo de espera para acionamento do alarme - Tab_Alarm ---------
        If nUpDowTEspera.Value < 0 Then
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).Espera = 65536 - (nUpDowTEspera.Value * -1)
        Else
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).Espera = nUpDowTEspera.Value
        End If

        'Valor de histerese para desligamento do alarme - Tab_Alarm -----
        If nUpDowHisterese.Value < 0 Then
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).Histerese = 65536 - (nUpDowHisterese.Value * -1)
        Else
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).Histerese = nUpDowHisterese.Value
        End If

        'Valor do ponto de ajuste para desligamento do alarme - Tab_Alarm
        If nUpDowSetPoint.Value < 0 Then
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).SetPoint = 65536 - (nUpDowSetPoint.Value * -1)
        Else
            gStrParamAlarm(uintCanalAtual, uintAlarmeAtual).SetPoint = nUpDowSetPoint.Value
        End If

        'Configuração do modo operacional dos relés - Tab_Alarm -------------------------------------------------------
        'Configuração para o relé 3
        strAcao1 = ""
        strAcao2 = ""
        lngLoopCount = 0
        ' Unlike the rest of the alarm tab, the grid covers every channel at once. Row n sets
        ' gStrParamCanal(n + 1), so row order must follow channel numbering starting at 1.
        For lngLoopCount = 0 To dgViewSaida.Rows.Count - 1
            strAcao1 = dgViewSaida.Rows(lngLoopCount).Cells(1).Value
            ' The cell text is compared case-insensitively with the strings for the current
            ' language. String 90 stores 1, string 91 stores 2, and anything else, including an
            ' empty cell, stores 0. An empty cell reads as Nothing, which StrComp treats as an
            ' empty string.
            If StrComp(strAcao1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                gStrParamCanal(lngLoopCount + 1).Alarme_1 = 1
            ElseIf StrComp(strAcao1, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
                gStrParamCanal(lngLoopCount + 1).Alarme_1 = 2
            Else
                gStrParamCanal(lngLoopCount + 1).Alarme_1 = 0
            End If
            'Configuração para o relé 4 
            strAcao2 = dgViewSaida.Rows(lngLoopCount).Cells(2).Value
            If StrComp(strAcao2, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                gStrParamCanal(lngLoopCount + 1).Alarme_2 = 1
            ElseIf StrComp(strAcao2, GetStrings(91 + gintLanguage), vbTextCompare) = 0 Then
                gStrParamCanal(lngLoopCount + 1).Alarme_2 = 2
            Else
                gStrParamCanal(lngLoopCount + 1).Alarme_2 = 0
            End If
        Next
    End Sub
	
End Class
