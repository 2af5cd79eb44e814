' Switches the interface to English and drives the periodic online polling of the connected
' equipment. The language handler writes the choice to the registry, reloads the strings and then
' refreshes each open form. The timer tick first calls Funbln_CheckIsOnLine. It then sends any
' queued user commands, or starts one background read worker chosen by equipment id, firmware and
' connection type, or runs the plain cyclic 11 read. The workers are coordinated only through
' IsBusy and CancelAsync, and the tick re-enables its own timer only while still online.
' Afterwards one pending form-open flag is turned into a tmrFormShow interval.
Imports System.Threading
Imports System.Runtime.InteropServices


Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Refuses to switch while polling is active. Otherwise the order is: save the DM310 channel
   ''' edits, persist the language, reload the strings, refresh the open forms, then fix the menus.
   ''' Message ids are a base plus gintLanguage, so each text has one entry per language.
   ''' </summary>
   Private Sub mnuLangEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLangEnglish.Click

      Dim mblnrforms As Boolean

      If gblnIsCommPolling.IsCommPoll Then
         MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
         Exit Sub
      End If

      'Grava a linguagem atual
      Dim f As Form
      ' The DM310 form first copies its per-channel settings into its array. This lets them
      ' survive the Sub_InicializaForm reinitialization that the refresh loop below performs on
      ' that form.
      For Each f In My.Application.OpenForms
         Select Case f.Name
            Case "frmConfigDM310"
               'Atualiza configuração individual dos canais
               'antes de trocar o idioma.
               frmConfigDM310.Sub_AtualizaArrayAntesTrocarLingua()
         End Select
      Next
      ' CreateSubKey opens the key, or creates it if absent. Writing under LocalMachine throws
      ' when the process lacks write access there, which ends the switch before any form is
      ' refreshed.
      Using chaveLingua As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\LANNETOR\SellaTra")
         chaveLingua.SetValue("linguagem", "2")
      End Using

      Dim LinguagemAtual As String
      Using chaveLingua As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\LANNETOR\SellaTra")
         LinguagemAtual = chaveLingua.GetValue("linguagem")
      End Using

      ' Runs only after the registry write. gblnIsChanged stays True for the whole refresh loop
      ' and is cleared once the menus are updated.
      Sub_GetLanguage()
      gblnIsChanged = True

      mblnrforms = False
      ' The about box is refreshed in place here but is also remembered. It can then be closed and
      ' recreated after the loop.
      Dim aboutBox As frmAboutBox = Nothing
      For Each f In My.Application.OpenForms
         Select Case f.Name
            Case "frmAboutBox"
               aboutBox = CType(f, frmAboutBox)
               aboutBox.sub_InicializaFrmAboutBox()
               aboutBox.sub_UpdateLanguage_frmAbout()
               aboutBox.Update()
               mblnrforms = True

            Case "frmComunicacao"
               frmComunicacao.sub_UpdateLanguage_frmcomunicacao()

            Case "frmConfigDM310"
               frmConfigDM310.Sub_InicializaForm()
               frmConfigDM310.dgViewSaida.Rows.Clear()
               frmConfigDM310.Sub_AtualizaGridAlarme()
               frmConfigDM310.AtualizaControlesCanaisDM()

            Case "frmMonit_Alarmes"
               frmMonit_Alarmes.Sub_AtualizaLinguafrmDM310_Alarmes()

            Case "frmGeneralCalibration"
               frmGeneralCalibration.Sub_AtualizaLinguafrmGeneralCalibration()

            Case "frmXM210Calibration"
               frmXM210Calibration.Sub_AtualizaLinguafrmGeneralCalibration()

            Case "frmEscalaUsuarioTrend"
               frmEscalaUsuarioTrend.Sub_AtualizaLinguafrmEsUsuaTrend()

            Case "frmExportToExcel"
               frmExportToExcel.Sub_AtualizaLinguaFrmExportToExcel()

            Case "frmHistorico"
               frmHistorico.sub_UpdateLanguage_frmHistorico()

            ' frmMain is itself one of the OpenForms, so the MDI menus and captions are refreshed
            ' through this branch.
            Case "frmMain"
               sub_UpdateLanguageMDI()

            Case "frmmonitoracao"
               frmmonitoracao.Sub_PopulateDataGrid()
               frmmonitoracao.sub_UpdateLanguage_frmmonitoracao()

            Case "frmOnline"
               frmOnline.Sub_UpdateLanguage_frmOnline()

            Case "frmPreferencia"
               frmPreferencia.Sub_UpdateLanguage_frmPreferencia()

            Case "frmPrgBar"
               frmPrgBar.sub_UpdateLanguage_frmPrgBar()

            Case "frmPSM750"
               frmPSM750.sub_UpdateLanguage_frmPSM750()

            ' This name and frmWebBrowser are matched but left unchanged.
            Case "frmReportViewer"

            Case "frmSelecEquip"
               frmSelecEquip.SubInitializefrmSelectEquip()
               frmSelecEquip.sub_UpdateLanguage_frmSelecEquip()

            Case "frmSplash"
               frmSplash.sub_UpdateLanguage_frmSplash()

            Case "frmTestComm"
               frmTestComm.sub_UpdateLanguage_frmTestComm()

            Case "frmVBChart"
               frmVBChart.sub_UpdateLanguage_frmVBChart()

            Case "frmVBChartPSM750A"
               frmVBChartPSM750A.sub_UpdateLanguage_frmVBChartPSM750A()

            Case "frmWebBrowser"

            Case "frmSD3000_Config"
               frmSD3000_Config.sub_UpdateLanguage_frmSD3000_Config()

            Case "frmSD3000_Explorer"
               frmSD3000_Explorer.sub_UpdateLanguage_frmSD3000_Explorer()

            Case "frmSD3000_Chart"
               frmSD3000_Chart.sub_UpdateLanguage_frmSD3000_Chart()

            Case "frmSD3000_Dwl_Up"
               frmSD3000_Dwl_Up.sub_UpdateLanguage_frmSD3000_Dwl_Up()

            Case "frmSD3000_MonitoraStatus"
               frmSD3000_MonitoraStatus.sub_UpdateLanguage_frmSD3000_MonitoraStatus()

         End Select
      Next

      ' The two language items get opposite values in the third argument: False for English, True
      ' for Portuguese.
      sub_AjustaMenuToolBar(mnuLangEnglish, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
      sub_AjustaMenuToolBar(mnuLangPortuguese, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
      ' The default document name is fetched again so that new documents use the new language.
      gcstDNUntitled = GetStrings(172 + gintLanguage)
      gblnIsChanged = False

      ' Closing happens only after the loop has ended. Closing a form removes it from OpenForms,
      ' and changing that collection while a For Each walks it throws InvalidOperationException.
      If mblnrforms = True Then
         aboutBox.Close()
         aboutBox = New frmAboutBox
         aboutBox.Show()
         mblnrforms = False
      End If
   End Sub

   Private Sub WskLANNETOR_ConnectEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WskLANNETOR.ConnectEvent

   End Sub


   ''' <summary>
   ''' Records only the byte count in glngNumDataRec. The received bytes stay in the Winsock control
   ''' for other code to read.
   ''' </summary>
   Private Sub WskLANNETOR_DataArrival(ByVal sender As System.Object, e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles WskLANNETOR.DataArrival

      glngNumDataRec = e.bytesTotal

   End Sub

   Private Sub frmMain_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged


   End Sub

   ''' <summary>
   ''' Reports offline when no gcstOnlineState bit is set in gintOnLineStatus, or when
   ''' gblnStopLooking is True. Going offline also empties the async command queue back to its
   ''' single unused slot 0, so queued commands are dropped rather than sent later.
   ''' </summary>
   Private Function Funbln_CheckIsOnLine() As Boolean

      If (gintOnLineStatus And gcstOnlineState) = 0 Or gblnStopLooking Then
         Funbln_CheckIsOnLine = False
         stBarLblOnOff.Text = "Offline"
         stBarLblOnOff.BackColor = Color.Red
         'Esvazia estrutura de chamadas assincronas 
         ReDim gAsyncCmmdSend(0)
      Else
         Funbln_CheckIsOnLine = True
         stBarLblOnOff.Text = "Online"
         stBarLblOnOff.BackColor = Color.Green
      End If

   End Function

   ''' <summary>
   ''' Each tick disables this timer before doing anything, so a slow tick cannot overlap the next
   ''' one. The timer is switched back on only at the end of the online branch.
   ''' </summary>
   Private Sub tmrOnLineComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOnLineComm.Tick

      Dim t_start As Double = Microsoft.VisualBasic.Timer

      Dim mintNumCmd As Integer
      Dim mlngExecStart As Long
      Dim mstrNomeEqui As String

      mlngExecStart = 0
      mintNumCmd = 0
      mstrNomeEqui = ""

      ' Fills mintNumCmd by reference with the equipment id that the Select Case below dispatches
      ' on. When no equipment is selected it stays 0 and falls to Case Else.
      Sub_GetIDandNomeEqui(mintNumCmd, mstrNomeEqui)

      'Desliga o monitoramento ate verificar se o equipamento esta ligado
      tmrOnLineComm.Enabled = False

      'ANTES DE INICIAR A FUNCAO
      If Funbln_CheckIsOnLine() = True Then

         'Chamadas programadas assincronas acionadas pelo usuario.
         If gAsyncCmmdSend.Length > 1 Then

            ' Queued commands run only when all five workers are idle, so a command never competes
            ' with a read for the link. Length > 1 means at least one entry beyond slot 0. If any
            ' worker is busy, all are asked to cancel and the queue waits for the next tick.
            If bgwThread_Comm_1B.IsBusy = False And _
               bgwThread_Comm_03.IsBusy = False And _
               bgwThread_Comm_11.IsBusy = False And _
               bgwThread_Comm_03_PSM750A.IsBusy = False And _
               bgwThread_Comm_Status_DL200.IsBusy = False _
               Then

               mlngExecStart = 0
               ' Indexes run from 1 to UBound, incrementing before use, so slot 0 is skipped.
               ' Example: Length 3 gives UBound 2, and entries 1 and 2 are sent in order.
               While mlngExecStart < UBound(gAsyncCmmdSend)
                  mlngExecStart = mlngExecStart + 1

                  MDOSub_OnlineCmdAssincrono(gAsyncCmmdSend(mlngExecStart).CommandIndex, gAsyncCmmdSend(mlngExecStart).Buffer, gAsyncCmmdSend(mlngExecStart).TimeOut)
               End While
               ' Resets the queue only after every entry has been handed to
               ' MDOSub_OnlineCmdAssincrono.
               ReDim gAsyncCmmdSend(0)

            Else
               ' CancelAsync only sets CancellationPending. A worker stops only if its DoWork
               ' checks that flag, and the call throws if the worker was built without
               ' WorkerSupportsCancellation.
               bgwThread_Comm_1B.CancelAsync()
               bgwThread_Comm_03.CancelAsync()
               bgwThread_Comm_11.CancelAsync()
               bgwThread_Comm_03_PSM750A.CancelAsync()
               bgwThread_Comm_Status_DL200.CancelAsync()
            End If

            ' enquanto as variaveis de global status estiverem
         ElseIf (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Or _
            (gintOnLineStatus And gcstOLUpdateStatusAlarm) = gcstOLUpdateStatusAlarm Or _
            (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Or _
            (gintOnLineStatus And gcstOLUpdateFormConfig) = gcstOLUpdateFormConfig Or _
            (gintOnLineStatus And gcstOLMonitoringCalibration) = gcstOLMonitoringCalibration Or _
            (gintOnLineStatus And gcstOLMonitAllKM710) = gcstOLMonitAllKM710 Or _
            (gintOnLineStatus And gcstOLXM101_Meter) = gcstOLXM101_Meter Or _
            (gintOnLineStatus And gcstOLAnimation) = gcstOLAnimation Or _
            (gintOnLineStatus And gcstOLMonitAllSD3000) = gcstOLMonitAllSD3000 Or _
            (gintOnLineStatus And gcstOLMonitAllIM111) = gcstOLMonitAllIM111 Or _
            (gintOnLineStatus And gcstOLMonitAllXM112) = gcstOLMonitAllXM112 Or _
            (gintOnLineStatus And gcstOLMonitAllI210) = gcstOLMonitAllI210 Or _
            (gintOnLineStatus And gcstOLMonitAllXJ102) = gcstOLMonitAllXJ102 Or _
            (gintOnLineStatus And gcstOLMonitAllXM152) = gcstOLMonitAllXM152 _
            Then

            'dim ok para definicao de qual protocolo vai executar 1B ou 11.
            Dim mblnExecuta1Bor11 As Boolean = True

            ' Reached when at least one monitoring bit is set in gintOnLineStatus and the queue is
            ' empty. The equipment id chooses which worker performs this tick's read.
            Select Case mintNumCmd

               ' For ids 2 and 26, connections numbered below tipoCONEXAO_ETHERNET use the 1B read
               ' and Ethernet uses the 03 read. A connection type above Ethernet starts nothing.
               Case 2, 26

                  If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

                     If bgwThread_Comm_1B.IsBusy = False Then
                        ' Blocks the UI thread for 5 ms before the worker starts.
                        Thread.Sleep(5)
                        bgwThread_Comm_1B.RunWorkerAsync()
                     Else
                        ' A busy worker is not restarted or queued; it is asked to cancel. This
                        ' tick does no read, and the next tick can start a fresh one once it has
                        ' stopped.
                        bgwThread_Comm_1B.CancelAsync()
                     End If
                  ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                     If bgwThread_Comm_03.IsBusy = False Then
                        Thread.Sleep(5)
                        bgwThread_Comm_03.RunWorkerAsync()
                     Else
                        bgwThread_Comm_03.CancelAsync()
                     End If
                  End If


               ' The firmware version is read for every id in this list. Only ids 1, 5 and 6 on a
               ' non-Ethernet link use it to choose between the 1B and 03 reads.
               Case 1, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 27, 30, 31, 34

                  Dim mintNumStatus_0 As Integer = 0
                  Dim mintNumStatus_1 As Integer = 0
                  Dim mintNumStatus_2 As Integer = 0

                  ' Fills major, minor and revision by reference. The revision is not used in the
                  ' choice below.
                  MDC_SubGetFirmwareMajorMinorRevision(mintNumStatus_0, mintNumStatus_1, mintNumStatus_2)

                  If gbytTipoConexao < tipoCONEXAO_ETHERNET Then

                     If mintNumCmd = 1 Or mintNumCmd = 5 Or mintNumCmd = 6 Then
                        ' Major is compared first, then minor. For example, 2.4, 2.7 and 3.0
                        ' take the 1B read, while 2.3 takes the 03 read.
                        If mintNumStatus_0 > 2 Or _
                           (mintNumStatus_0 = 2 And mintNumStatus_1 >= 4) Then

                           'Se status_02 rodando nao executa status_1b.
                           'Enquanto status_02 nao terminar , status_1b nao roda.

                           If bgwThread_Comm_11.IsBusy = False Then
                              ' A busy 11 worker takes priority: it is cancelled and nothing
                              ' starts this tick, so the cyclic read and the 1B read never run
                              ' together.
                              If bgwThread_Comm_1B.IsBusy = False Then
                                 Thread.Sleep(5)
                                 bgwThread_Comm_1B.RunWorkerAsync()
                              Else
                                 bgwThread_Comm_1B.CancelAsync()
                              End If
                           Else
                              bgwThread_Comm_11.CancelAsync()
                           End If

                        Else
                           If bgwThread_Comm_11.IsBusy = False Then
                              If bgwThread_Comm_03.IsBusy = False Then
                                 Thread.Sleep(5)
                                 bgwThread_Comm_03.RunWorkerAsync()
                              Else
                                 bgwThread_Comm_03.CancelAsync()
                              End If
                           Else
                              bgwThread_Comm_11.CancelAsync()
                           End If
                        End If
                     Else
                        ' The other ids in the list always use the 03 read on a non-Ethernet link,
                        ' whatever their firmware.
                        If bgwThread_Comm_11.IsBusy = False Then
                           If bgwThread_Comm_03.IsBusy = False Then
                              Thread.Sleep(5)
                              bgwThread_Comm_03.RunWorkerAsync()
                           Else
                              bgwThread_Comm_03.CancelAsync()
                           End If
                        Else
                           bgwThread_Comm_11.CancelAsync()
                        End If

                     End If

                  ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then

                     ' On Ethernet, every id in this list uses the 03 read, still waiting for the
                     ' 11 worker to finish.
                     If bgwThread_Comm_11.IsBusy = False Then
                        If bgwThread_Comm_03.IsBusy = False Then
                           Thread.Sleep(5)
                           bgwThread_Comm_03.RunWorkerAsync()
                        Else
                           bgwThread_Comm_03.CancelAsync()
                        End If
                     Else
                        bgwThread_Comm_11.CancelAsync()
                     End If

                  End If

               ' Id 4 uses its own 03 worker variant, under the same rule that a busy 11 worker is
               ' cancelled first.
               Case 4
                  If bgwThread_Comm_11.IsBusy = False Then
                     If bgwThread_Comm_03_PSM750A.IsBusy = False Then
                        Thread.Sleep(5)
                        bgwThread_Comm_03_PSM750A.RunWorkerAsync()
                     Else
                        bgwThread_Comm_03_PSM750A.CancelAsync()
                     End If
                  Else
                     bgwThread_Comm_11.CancelAsync()
                  End If

               ' Id 21 starts the DL200 status worker when it is idle and cancels it when it is
               ' still busy.
               Case 21
                  If bgwThread_Comm_Status_DL200.IsBusy = False Then
                     If bgwThread_Comm_Status_DL200.IsBusy = False Then
                        Thread.Sleep(5)
                        bgwThread_Comm_Status_DL200.RunWorkerAsync()
                     Else
                        bgwThread_Comm_Status_DL200.CancelAsync()
                     End If

                  Else
                     bgwThread_Comm_Status_DL200.CancelAsync()
                  End If

               ' Ids not listed start no read, although the timer is still re-enabled below.
               Case Else

            End Select

         ElseIf Not gblnIsCyclic Then
            'Status nao foram previstos executa leitura em modo cíclico normal (Status fixos 11)
            If bgwThread_Comm_1B.IsBusy = False And _
               bgwThread_Comm_03.IsBusy = False And _
               bgwThread_Comm_03_PSM750A.IsBusy = False And _
               bgwThread_Comm_03_PSM750A.IsBusy = False And _
               bgwThread_Comm_Status_DL200.IsBusy = False _
               Then

               ' Reached only when no monitoring bit is set and gblnIsCyclic is False. The cyclic
               ' 11 read starts only once the other workers are idle, and any of them still
               ' running is asked to cancel instead.
               If bgwThread_Comm_11.IsBusy = False Then
                  Thread.Sleep(5)
                  bgwThread_Comm_11.RunWorkerAsync()
               Else

                  bgwThread_Comm_11.CancelAsync()
               End If

            Else
               bgwThread_Comm_1B.CancelAsync()
               bgwThread_Comm_03.CancelAsync()
               bgwThread_Comm_03_PSM750A.CancelAsync()
               bgwThread_Comm_03_PSM750A.CancelAsync()
               bgwThread_Comm_Status_DL200.CancelAsync()
            End If

         End If

         'ao final da atualizacao de dados do monitoramento
         'le novamente , se estiver online com equipamento
         tmrOnLineComm.Enabled = True
      Else

         ' The offline path leaves the timer disabled and clears every status bit. Polling
         ' therefore resumes only when other code re-enables tmrOnLineComm. The status label is
         ' set again after sub_GoOffline runs.
         tmrOnLineComm.Enabled = False
         gintOnLineStatus = 0
         sub_GoOffline()
         sbarLbl_Rx.Visible = False
         sbarLbl_Tx.Visible = False
         stBarLblOnOff.Text = "Offline"
         stBarLblOnOff.BackColor = Color.Red
         bgwThread_Comm_1B.CancelAsync()
         bgwThread_Comm_03.CancelAsync()
         bgwThread_Comm_11.CancelAsync()
         bgwThread_Comm_03_PSM750A.CancelAsync()
         bgwThread_Comm_Status_DL200.CancelAsync()

      End If


      'Abre formulários programados para abrir em linha
      'mas somente após procuraSta não iniciar uma nova comunicação.
      If gblnShowFormGrafico = True Then

         ' Pending form-open flags are checked after the polling decision, in fixed priority
         ' order, and only the first set flag is handled per tick. Example: if the graph flag and
         ' the monitoring flag are both set, this tick arms tmrFormShow with Interval 1, and the
         ' monitoring flag waits for a later tick, which then uses Interval 2.
         gblnShowFormGrafico = False
         tmrFormShow.Interval = 1
         tmrFormShow.Enabled = True

      ElseIf gblnShowFormMonitoracao = True Then

         gblnShowFormMonitoracao = False
         tmrFormShow.Interval = 2
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigDM310 = True Then

         gblnShowfrmConfigDM310 = False
         tmrFormShow.Interval = 3
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmTestComm = True Then

         gblnShowfrmTestComm = False
         tmrFormShow.Interval = 4
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarme = True Then

         gblnShowfrmMonitoraAlarme = False
         tmrFormShow.Interval = 5
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmPSM750 = True Then

         gblnShowfrmPSM750 = False
         tmrFormShow.Interval = 6
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigXM210 = True Then

         gblnShowfrmConfigXM210 = False
         tmrFormShow.Interval = 7
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXM210_Dwl_Up = True Then

         gblnShowfrmXM210_Dwl_Up = False
         tmrFormShow.Interval = 8
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmKM710_Dwl_Up = True Then

         gblnShowfrmKM710_Dwl_Up = False
         tmrFormShow.Interval = 9
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeKM710 = True Then

         gblnShowfrmMonitoraAlarmeKM710 = False
         tmrFormShow.Interval = 10
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigKM710 = True Then

         gblnShowfrmConfigKM710 = False
         tmrFormShow.Interval = 11
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigXM101 = True Then

         gblnShowfrmConfigXM101 = False
         tmrFormShow.Interval = 12
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXM101_Dwl_Up = True Then

         gblnShowfrmXM101_Dwl_Up = False
         tmrFormShow.Interval = 13
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeXM101 = True Then

         gblnShowfrmMonitoraAlarmeXM101 = False
         tmrFormShow.Interval = 14
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then

         gblnShowfrmMonitoraAlarmeI200 = False
         tmrFormShow.Interval = 15
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmI200_Dwl_Up = True Then

         gblnShowfrmI200_Dwl_Up = False
         tmrFormShow.Interval = 16
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigI200 = True Then

         gblnShowfrmConfigI200 = False
         tmrFormShow.Interval = 17
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmSD3000_Dwl_Up = True Then

         gblnShowfrmSD3000_Dwl_Up = False
         tmrFormShow.Interval = 18
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigSD3000 = True Then

         gblnShowfrmConfigSD3000 = False
         tmrFormShow.Interval = 19
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmDL200_Comm = True Then

         gblnShowfrmDL200_Comm = False
         tmrFormShow.Interval = 20
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmDL200_Config = True Then

         gblnShowfrmDL200_Config = False
         tmrFormShow.Interval = 21
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraStatusDL200 = True Then

         gblnShowfrmMonitoraStatusDL200 = False
         tmrFormShow.Interval = 22
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmKMVirtual = True Then

         ' Each flag gets its own Interval value, from 1 up to 43. The flag is cleared before
         ' tmrFormShow is enabled, so each request is acted on once.
         gblnShowfrmKMVirtual = False
         tmrFormShow.Interval = 23
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeSD3000 = True Then

         gblnShowfrmMonitoraAlarmeSD3000 = False
         tmrFormShow.Interval = 24
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeC200 = True Then

         gblnShowfrmMonitoraAlarmeC200 = False
         tmrFormShow.Interval = 25
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmC200_Dwl_Up = True Then

         gblnShowfrmC200_Dwl_Up = False
         tmrFormShow.Interval = 26
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeIM111 = True Then

         gblnShowfrmMonitoraAlarmeIM111 = False
         tmrFormShow.Interval = 27
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigIM111 = True Then

         gblnShowfrmConfigIM111 = False
         tmrFormShow.Interval = 28
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmIM111_Dwl_Up = True Then

         gblnShowfrmIM111_Dwl_Up = False
         tmrFormShow.Interval = 29
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmSD3000_DataLog = True Then

         gblnShowfrmSD3000_DataLog = False
         tmrFormShow.Interval = 30
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeXM112 = True Then

         gblnShowfrmMonitoraAlarmeXM112 = False
         tmrFormShow.Interval = 31
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXM112_Dwl_Up = True Then

         gblnShowfrmXM112_Dwl_Up = False
         tmrFormShow.Interval = 32
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigXM112 = True Then

         gblnShowfrmConfigXM112 = False
         tmrFormShow.Interval = 33
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeI210 = True Then

         gblnShowfrmMonitoraAlarmeI210 = False
         tmrFormShow.Interval = 34
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigI210 = True Then

         gblnShowfrmConfigI210 = False
         tmrFormShow.Interval = 35
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmI210_Dwl_Up = True Then

         gblnShowfrmI210_Dwl_Up = False
         tmrFormShow.Interval = 36
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXM210ETH_Dwl_Up = True Then

         gblnShowfrmXM210ETH_Dwl_Up = False
         tmrFormShow.Interval = 37
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigXM210ETH = True Then

         gblnShowfrmConfigXM210ETH = False
         tmrFormShow.Interval = 38
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmConfigXJ102 = True Then

         gblnShowfrmConfigXJ102 = False
         tmrFormShow.Interval = 39
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXJ102_Dwl_Up = True Then

         gblnShowfrmXJ102_Dwl_Up = False
         tmrFormShow.Interval = 40
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeXJ102 = True Then

         gblnShowfrmMonitoraAlarmeXJ102 = False
         tmrFormShow.Interval = 41
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmMonitoraAlarmeXM152 = True Then

         gblnShowfrmMonitoraAlarmeXM152 = False
         tmrFormShow.Interval = 42
         tmrFormShow.Enabled = True

      ElseIf gblnShowfrmXM152_Dwl_Up = True Then

         ' This is the last flag in the chain. When none is set, tmrFormShow is left as it was.
         gblnShowfrmXM152_Dwl_Up = False
         tmrFormShow.Interval = 43
         tmrFormShow.Enabled = True
      End If

      ' gsngMonitorPeriod is in seconds, so 0.5 gives 500 ms. Setting a Windows Forms Timer
      ' Interval below 1 throws, so a period under half a millisecond would fail here. The value
      ' is set even on the offline path and only matters once the timer is enabled again.
      tmrOnLineComm.Interval = gsngMonitorPeriod * 1000

      If MGE_CheckIsFormOpened("frmPreferencia") = True Then
         ' Shows the measured cycle time on the preferences form. The Double is converted to text
         ' implicitly.
         frmPreferencia.lblCicloReal.Text = gdblTimeCycle
      End If

      'Atualiza Status Comm
      'Aguarda encerrar
      If mintNumCmd = 2 Then
         ' For equipment id 2 only, the XM210 download form refreshes its communication status,
         ' and only if that form is open.
         If MGE_CheckIsFormOpened("frmXM210_Dwl_Up") = True Then
            frmXM210_Dwl_Up.Sub_UpdateStatusComm()
         End If
      End If
      ' The progress form is closed on every tick, whichever branch ran.
      frmPrgBar.Close()

      ' Status bar panel 3 is hidden at the end of every tick.
      sbStatusBar_Panel3.Visible = False

   End Sub

End Class
