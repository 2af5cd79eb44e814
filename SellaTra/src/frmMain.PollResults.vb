' Handles the results of Modbus polling passes that run on background workers. When a pass
' completes, the handler looks up the active device's ID and table name and checks the result
' code. It then refreshes whichever open screens the bit flags in gintOnLineStatus and that ID
' select: grids, alarm panels, charts, configuration and calibration forms. The PSM750A worker
' runs its table update off the UI thread and reports progress 0 and then 1 to drive the Rx/Tx
' status-bar lights. It passes a failure code back through e.Result. The completion handlers share
' the global gtypMonitTxError counters and the forms' default instances.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '**************************************************************************************
    '   Variables for Module
    '**************************************************************************************

    '**************************************************************************************
    '   Background Workers
    '**************************************************************************************
    Private Sub bgwThread_Comm_03_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03.RunWorkerCompleted

        ' Runs on the UI thread once a bgwThread_Comm_03 pass finishes, so it can touch form
        ' controls directly. Each update function's Boolean is stored in bln_sucess, and each
        ' later assignment replaces the previous one. The value matters only where it feeds the
        ' next chart call as Not bln_sucess.
        Dim bln_sucess As Boolean
        Dim int_ReturnModbus As Integer
        Dim str_Table As String
        bln_sucess = False
        int_ReturnModbus = 0
        str_Table = ""
        ' Fills the device ID and table name. The ID picks the target form in every branch below,
        ' and the table name forms the "<name>_Modbus" table used by the SD3000 queries.
        Call Sub_GetIDandNomeEqui(int_ReturnModbus, str_Table)      '   Return the ID and simple name of the device that is in use
        ' 0 means the pass succeeded. If DoWork threw, reading e.Result rethrows that exception
        ' wrapped in a TargetInvocationException, so neither branch runs.
        If (e.Result = 0) Then
            bln_sucess = True
            ' Each online mode is a separate bit, so several of the following blocks can run in
            ' the same pass. For example, with both the monitoring and trend bits set, the grid
            ' refreshes first and then the chart.
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then bln_sucess = frmmonitoracao.Funbln_AtualizaCamposDataGrid()   '   Update the screen variables
            If (gintOnLineStatus And gcstOLXM101_Meter) = gcstOLXM101_Meter Then bln_sucess = frmXM101_MonitPot.FunBlnXM101_Meter()   '   Update the screen variables
            If (gintOnLineStatus And gcstOLUpdateStatusAlarm) = gcstOLUpdateStatusAlarm Then
                ' IDs 12 to 15 share one XM101 alarm screen. Other known IDs go to their own
                ' status form, and any ID not listed falls through to the generic
                ' frmMonit_Alarmes.
                If (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_MonitoraStatus.funblnXM101_UpdateStatusALarm()
                Else
                    If int_ReturnModbus = 10 Then
                        bln_sucess = frmI200_MonitoraStatus.funblnUpdateStatusALarm()
                    ElseIf int_ReturnModbus = 22 Then
                        bln_sucess = frmIM111_MonitoraStatus.funblnUpdateStatusALarm()
                    ElseIf int_ReturnModbus = 27 Then
                        bln_sucess = frmI210_MonitoraStatus.funblnUpdateStatusALarm()
                    ElseIf (int_ReturnModbus = 24) Or (int_ReturnModbus = 25) Then
                        bln_sucess = frmXM112_MonitoraStatus.funblnUpdateStatusALarm()
                    ElseIf int_ReturnModbus = 30 Then
                        bln_sucess = frmXJ102_MonitoraStatus.funblnUpdateStatusALarm()
                    ElseIf int_ReturnModbus = 31 Then
                        bln_sucess = frmXM152_MonitoraStatus.funblnUpdateStatusALarm()
                    Else
                        bln_sucess = frmMonit_Alarmes.funblnUpdateStatusALarm()
                    End If
                End If

            End If
            ' In this branch, the value passed as Not bln_sucess is the negation of whatever the
            ' previous update returned. If the alarm update just returned True, the chart receives
            ' False. If no earlier block ran, it also receives False, because bln_sucess was set
            ' True above. An ID not listed here updates no chart.
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                If (int_ReturnModbus = 1) Or (int_ReturnModbus = 5) Or (int_ReturnModbus = 6) Then
                    bln_sucess = frmDM310_Chart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf (int_ReturnModbus = 4) Then
                    bln_sucess = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not bln_sucess)
                ElseIf int_ReturnModbus = 2 Then
                    bln_sucess = frmXM210_Chart.FunblnUpdateChartXM210(Not bln_sucess)
                ElseIf int_ReturnModbus = 26 Then
                    bln_sucess = frmXM210ETH_Chart.FunblnUpdateChartXM210ETH(Not bln_sucess)
                ElseIf int_ReturnModbus = 10 Then
                    bln_sucess = frmI200_Chart.FunblnUpdateChartI200(Not bln_sucess)
                ElseIf int_ReturnModbus = 11 Then
                    bln_sucess = frmKM710_Chart.FunblnUpdateChartKM710(Not bln_sucess)
                ElseIf (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_Chart.FunblnUpdateChartXM101(Not bln_sucess)
                ElseIf (int_ReturnModbus = 19) Or (int_ReturnModbus = 34) Then
                    bln_sucess = frmSD3000_Chart.FunblnUpdateChartSD3000(Not bln_sucess)
                ElseIf int_ReturnModbus = 22 Then
                    bln_sucess = frmIM111_Chart.FunblnUpdateChartIM111(Not bln_sucess)
                ElseIf int_ReturnModbus = 27 Then
                    bln_sucess = frmI210_Chart.FunblnUpdateChartI210(Not bln_sucess)
                ElseIf int_ReturnModbus = 30 Then
                    bln_sucess = frmXJ102_Chart.FunblnUpdateChartXJ102(Not bln_sucess)
                ElseIf int_ReturnModbus = 31 Then
                    bln_sucess = frmXM152_Chart.FunblnUpdateChartXM152(Not bln_sucess)
                ElseIf (int_ReturnModbus = 24) Or (int_ReturnModbus = 25) Then
                    bln_sucess = frmXM112_Chart.FunblnUpdateChartXM112(Not bln_sucess)
                End If
            End If
            ' Only the PSM750A (ID 4) has a configuration form refreshed on each pass.
            If (gintOnLineStatus And gcstOLUpdateFormConfig) = gcstOLUpdateFormConfig Then
                If (int_ReturnModbus = 4) Then
                    bln_sucess = frmPSM750.funBlnUpdateFormPSM750A()
                End If
            End If
            ' IDs 2 and 26 use the XM210 calibration channels, and 12 to 15 use the XM101
            ' registers. Every other ID, including 0 when no device was found, goes to
            ' frmGeneralCalibration.
            If (gintOnLineStatus And gcstOLMonitoringCalibration) = gcstOLMonitoringCalibration Then
                If (int_ReturnModbus = 2) Or (int_ReturnModbus = 26) Then
                    bln_sucess = frmXM210Calibration.funBlnUpdateCanais()
                ElseIf (int_ReturnModbus >= 12) And (int_ReturnModbus <= 15) Then
                    bln_sucess = frmXM101_Calibracao.funBlnUpdateRegCalib()
                Else
                    bln_sucess = frmGeneralCalibration.funBlnUpdateCanais()
                End If

            End If
            ' Runs for ID 11 on every successful pass, whichever online flags are set.
            If int_ReturnModbus = 11 Then bln_sucess = Mod_KM710.funblnUpdateStatusALarm()

            Dim res_Animation As Boolean
            ' The SD3000 screens (IDs 19 and 34) are checked individually and updated only if
            ' open, regardless of the online-status flags.
            If (int_ReturnModbus = 19) Or (int_ReturnModbus = 34) Then
                If MGE_CheckIsFormOpened("frmSD3000_MonitoraStatus") = True Then
                    bln_sucess = frmSD3000_MonitoraStatus.funblnUpdateStatusALarm()
                End If
                If MGE_CheckIsFormOpened("frmSD3000_Config") = True Then
                    ' VB's And does not short-circuit, so both the alarm update and the timer
                    ' update always run. The result is True only if both return True.
                    bln_sucess = frmSD3000_Config.funblnUpdateStatusALarm() And frmSD3000_Config.funblnUpdateStatusTimer()
                End If
                If MGE_CheckIsFormOpened("frmSD3000_Chart") = True Then
                    bln_sucess = frmSD3000_Chart.funblnUpdateStatusTimer()
                End If

                ' Copies the stored calibration values for each mnemonic from Trab.mdb into the
                ' calibration form's text boxes.
                If MGE_CheckIsFormOpened("frmSD3000_Calibracao") = True Then
                    Dim strQuery As String
                    Dim sng_CVVAux As Single
                    ' The table name goes inside square brackets, so a name containing spaces
                    ' still works. The mnemonic is a fixed literal. The same query pattern repeats
                    ' for each field below.
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CCOR' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    ' A return of -1 is taken as no value, and the text box keeps its current
                    ' contents. Any other value, for example 12.5, is shown as "12.5" via CStr.
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCalReg40007.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CM' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCalReg40002.Text = CStr(sng_CVVAux)
                        ' The CM value fills two boxes: the register field and the target-value
                        ' field.
                        frmSD3000_Calibracao.txtMetaValue.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CXSV' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCalReg40003XS.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CRSV' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCalReg40004RS.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'MXS' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtMetaXS.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'DA1' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCanal1DA1.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'DA4' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtCanal4DA1.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'FILD' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtFiltroDefa.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'ERRD' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txtErroDefa.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'DA2' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Calibracao.txt_DA2.Text = CStr(sng_CVVAux)
                    End If

                End If
                ' The configuration form gets only the CXSV and CRSV values, reloaded from the
                ' database on every pass, so user edits in those boxes can be overwritten on the
                ' next poll.
                If MGE_CheckIsFormOpened("frmSD3000_Config") = True Then
                    Dim strQuery As String
                    Dim sng_CVVAux As Single
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CXSV' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Config.txtCalReg40003XS.Text = CStr(sng_CVVAux)
                    End If
                    strQuery = "SELECT * FROM [" & str_Table & "_Modbus]" & " WHERE Mnemonico = 'CRSV' ;"
                    sng_CVVAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                    If sng_CVVAux <> -1 Then
                        frmSD3000_Config.txtCalReg40004RS.Text = CStr(sng_CVVAux)
                    End If
                End If
            End If
            ' These per-device status forms refresh whenever they are open, with no check of
            ' gcstOLUpdateStatusAlarm. When that flag is also set, the same function already ran
            ' in the alarm block above.
            If (int_ReturnModbus = 22) Then   '   VERIFICA SE O EQUIPAMENTO ATUAL FOI IDENTIFICADO COMO IM111
                If (MGE_CheckIsFormOpened("frmIM111_MonitoraStatus") = True) Then
                    bln_sucess = frmIM111_MonitoraStatus.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
            End If
            If (int_ReturnModbus = 27) Then   '   VERIFICA SE O EQUIPAMENTO ATUAL FOI IDENTIFICADO COMO I210
                If (MGE_CheckIsFormOpened("frmI210_MonitoraStatus") = True) Then
                    bln_sucess = frmI210_MonitoraStatus.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
            End If
            If (int_ReturnModbus = 30) Then   '   VERIFICA SE O EQUIPAMENTO ATUAL FOI IDENTIFICADO COMO XJ102
                If (MGE_CheckIsFormOpened("frmXJ102_MonitoraStatus") = True) Then
                    bln_sucess = frmXJ102_MonitoraStatus.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
                If (MGE_CheckIsFormOpened("frmXJ102_Config") = True) Then
                    bln_sucess = frmXJ102_Config.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
            End If
            If (int_ReturnModbus = 31) Then   '   VERIFICA SE O EQUIPAMENTO ATUAL FOI IDENTIFICADO COMO XM152
                If (MGE_CheckIsFormOpened("frmXM152_MonitoraStatus") = True) Then
                    bln_sucess = frmXM152_MonitoraStatus.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
            End If
            If (int_ReturnModbus = 24) Or (int_ReturnModbus = 25) Then   '   VERIFICA SE O EQUIPAMENTO ATUAL FOI IDENTIFICADO COMO XM112
                If (MGE_CheckIsFormOpened("frmXM112_MonitoraStatus") = True) Then
                    bln_sucess = frmXM112_MonitoraStatus.funblnUpdateStatusALarm()   '   Update the screen variables
                End If
            End If
            ' A successful pass adds one to the transmission total only. The error total stays
            ' unchanged.
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then
                gtypMonitTxError.intTotalTx = gtypMonitTxError.intTotalTx + 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If
            ' Runs last, after every screen update for this pass.
            res_Animation = funBln_ScreenAnimation()
        Else
            ' Failure path: bln_sucess is forced to False, so every chart below receives Not
            ' False, i.e. True.
            bln_sucess = False
            ' Only code 1 gives visible feedback. Code 2 and any other value are ignored here
            ' apart from the chart and counter updates below.
            Select Case e.Result
                Case 1
                    ' Text is looked up by base index plus gintLanguage, so switching the language
                    ' offset picks a different entry for the same message.
                    Call Mod_General.Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                Case 2
                Case Else
            End Select
            ' The chart is still called on failure, with True as the argument, so it can react to
            ' the missed sample. No other screen is refreshed in this branch.
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                If (int_ReturnModbus = 1) Or (int_ReturnModbus = 5) Or (int_ReturnModbus = 6) Then
                    ' On failure, each ID goes to the same chart form as in the success branch.
                    bln_sucess = frmDM310_Chart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf (int_ReturnModbus = 4) Then
                    bln_sucess = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not bln_sucess)
                ElseIf int_ReturnModbus = 2 Then
                    bln_sucess = frmXM210_Chart.FunblnUpdateChartXM210(Not bln_sucess)
                ElseIf int_ReturnModbus = 26 Then
                    bln_sucess = frmXM210ETH_Chart.FunblnUpdateChartXM210ETH(Not bln_sucess)
                ElseIf int_ReturnModbus = 10 Then
                    bln_sucess = frmI200_Chart.FunblnUpdateChartI200(Not bln_sucess)
                ElseIf int_ReturnModbus = 11 Then
                    bln_sucess = frmKM710_Chart.FunblnUpdateChartKM710(Not bln_sucess)
                ElseIf (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_Chart.FunblnUpdateChartXM101(Not bln_sucess)
                ElseIf (int_ReturnModbus = 19) Or (int_ReturnModbus = 34) Then
                    bln_sucess = frmSD3000_Chart.FunblnUpdateChartSD3000(Not bln_sucess)
                ElseIf int_ReturnModbus = 22 Then
                    bln_sucess = frmIM111_Chart.FunblnUpdateChartIM111(Not bln_sucess)
                ElseIf int_ReturnModbus = 27 Then
                    bln_sucess = frmI210_Chart.FunblnUpdateChartI210(Not bln_sucess)
                ElseIf int_ReturnModbus = 30 Then
                    bln_sucess = frmXJ102_Chart.FunblnUpdateChartXJ102(Not bln_sucess)
                ElseIf int_ReturnModbus = 31 Then
                    bln_sucess = frmXM152_Chart.FunblnUpdateChartXM152(Not bln_sucess)
                ElseIf (int_ReturnModbus = 24) Or (int_ReturnModbus = 25) Then
                    bln_sucess = frmXM112_Chart.FunblnUpdateChartXM112(Not bln_sucess)
                End If
            End If
            ' A failed pass counts both as an error and as a transmission. For example, Tx 10 and
            ' Errors 2 become Tx 11 and Errors 3.
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then
                gtypMonitTxError.intTotalError = gtypMonitTxError.intTotalError + 1
                frmmonitoracao.txtErros.Text = gtypMonitTxError.intTotalError       '   total de erros
                gtypMonitTxError.intTotalTx = gtypMonitTxError.intTotalTx + 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and must not touch controls. It signals start and end through
    ''' ReportProgress and leaves the screen work to the completion handler.
    ''' </summary>
    Private Sub bgwThread_Comm_03_PSM750A_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03_PSM750A.DoWork
        ' ReportProgress throws InvalidOperationException unless WorkerReportsProgress is enabled
        ' on this worker. Progress 0 marks the start of the exchange.
        bgwThread_Comm_03_PSM750A.ReportProgress(0)

        Dim bln_sucess As Boolean
        Dim int_return As Integer
        int_return = 0

        ' int_return starts at 0. On failure, whatever code the update leaves there becomes the
        ' worker's result, and the completion handler reacts to it (1 shows the error dialog).
        bln_sucess = FunBln_UpdateModbusTablePSM750A(int_return)
        ' On success e.Result is left as Nothing, which VB's late-bound comparison treats as 0 in
        ' the completion handler. A failure that leaves int_return at 0 also takes the success
        ' path.
        If bln_sucess = False Then
            e.Result = int_return
        End If

        ' Progress 1 marks the end of the exchange.
        bgwThread_Comm_03_PSM750A.ReportProgress(1)

    End Sub

    ' This event handler updates the progress.
    Private Sub bgwThread_Comm_03_PSM750A_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03_PSM750A.ProgressChanged
        ' Raised on the UI thread. Value 1 (end) lights Tx and darkens Rx, and any other value
        ' (the start, 0) does the opposite. The KM710 configuration form, if open, mirrors the
        ' same pair.
        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            If MGE_CheckIsFormOpened("frmKM710_Config") Then
                frmKM710_Config.LedsCommFrmKM710_Config(False, True)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If MGE_CheckIsFormOpened("frmKM710_Config") Then
                frmKM710_Config.LedsCommFrmKM710_Config(True, False)
            End If
        End If
    End Sub

    ' This event handler deals with the results of the background operation.
    Private Sub bgwThread_Comm_03_PSM750A_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_03_PSM750A.RunWorkerCompleted
        ' Same flow as the bgwThread_Comm_03 handler, but with a narrower dispatch. There are no
        ' per-device status forms, SD3000 database reads or screen animation, and a success does
        ' not add to the Tx counter.
        Dim bln_sucess As Boolean
        Dim int_ReturnModbus As Integer
        Dim str_Table As String
        bln_sucess = False
        int_ReturnModbus = 0
        str_Table = ""
        Call Sub_GetIDandNomeEqui(int_ReturnModbus, str_Table)      '   Return the ID and simple name of the device that is in use
        ' Nothing, left by a successful DoWork, compares equal to 0 here and counts as success.
        If (e.Result = 0) Then
            bln_sucess = True
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then bln_sucess = frmmonitoracao.Funbln_AtualizaCamposDataGrid()   '   Update the screen variables
            ' Only the XM101 IDs get their own alarm screen. Every other ID uses frmMonit_Alarmes.
            If (gintOnLineStatus And gcstOLUpdateStatusAlarm) = gcstOLUpdateStatusAlarm Then
                If (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_MonitoraStatus.funblnXM101_UpdateStatusALarm()
                Else
                    bln_sucess = frmMonit_Alarmes.funblnUpdateStatusALarm()
                End If

            End If
            ' IDs 1, 5, 6, 2 and 26 all use frmVBChart's DM310 update, and IDs with no branch
            ' update no chart.
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                If (int_ReturnModbus = 1) Or (int_ReturnModbus = 5) Or (int_ReturnModbus = 6) Then
                    bln_sucess = frmVBChart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf (int_ReturnModbus = 4) Then
                    bln_sucess = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not bln_sucess)
                ElseIf (int_ReturnModbus = 2) Or (int_ReturnModbus = 26) Then
                    bln_sucess = frmVBChart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf int_ReturnModbus = 11 Then
                    bln_sucess = frmKM710_Chart.FunblnUpdateChartKM710(Not bln_sucess)
                ElseIf (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_Chart.FunblnUpdateChartXM101(Not bln_sucess)
                End If
            End If
            If (gintOnLineStatus And gcstOLUpdateFormConfig) = gcstOLUpdateFormConfig Then
                If (int_ReturnModbus = 4) Then
                    bln_sucess = frmPSM750.funBlnUpdateFormPSM750A()
                End If
            End If
            ' Same calibration routing as the bgwThread_Comm_03 handler: XM210 for 2 and 26, XM101
            ' for 12 to 15, general otherwise.
            If (gintOnLineStatus And gcstOLMonitoringCalibration) = gcstOLMonitoringCalibration Then
                If (int_ReturnModbus = 2) Or (int_ReturnModbus = 26) Then
                    bln_sucess = frmXM210Calibration.funBlnUpdateCanais()
                ElseIf (int_ReturnModbus >= 12) And (int_ReturnModbus <= 15) Then
                    bln_sucess = frmXM101_Calibracao.funBlnUpdateRegCalib()
                Else
                    bln_sucess = frmGeneralCalibration.funBlnUpdateCanais()
                End If

            End If
            ' Any exception from the KM710 alarm update is caught and discarded, so bln_sucess
            ' keeps its previous value and the handler carries on.
            If int_ReturnModbus = 11 Then
                Try
                    bln_sucess = Mod_KM710.funblnUpdateStatusALarm()
                Catch ex As Exception

                End Try

            End If
        Else
            bln_sucess = False
            ' As above, only code 1 shows the error dialog and sets the offline text in the status
            ' bar.
            Select Case e.Result
                Case 1
                    Call Mod_General.Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                Case 2
                Case Else
            End Select
            ' bln_sucess is False here, so each chart call receives True.
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                If (int_ReturnModbus = 1) Or (int_ReturnModbus = 5) Or (int_ReturnModbus = 6) Then
                    bln_sucess = frmVBChart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf (int_ReturnModbus = 4) Then
                    bln_sucess = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not bln_sucess)
                ElseIf (int_ReturnModbus = 2) Or (int_ReturnModbus = 26) Then
                    bln_sucess = frmVBChart.FunblnUpdateChartDM310(Not bln_sucess)  '   Update the Chart
                ElseIf int_ReturnModbus = 11 Then
                    bln_sucess = frmKM710_Chart.FunblnUpdateChartKM710(Not bln_sucess)
                ElseIf (int_ReturnModbus = 12) Or (int_ReturnModbus = 13) Or (int_ReturnModbus = 14) Or (int_ReturnModbus = 15) Then
                    bln_sucess = frmXM101_Chart.FunblnUpdateChartXM101(Not bln_sucess)
                End If
            End If
            ' The error total and the transmission total each go up by one. Unlike the success
            ' path of this handler, the Tx count changes only on failure.
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then
                gtypMonitTxError.intTotalError = gtypMonitTxError.intTotalError + 1
                frmmonitoracao.txtErros.Text = gtypMonitTxError.intTotalError       '   total de erros
                gtypMonitTxError.intTotalTx = gtypMonitTxError.intTotalTx + 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If
        End If
    End Sub

End Class
