Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '----- Menu History - Recently opened files
    Private Sub mnuHistoryFilePath1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath1.Click

        Application.UseWaitCursor = True

        ' Any runtime error jumps to the label at the end, which clears the wait cursor and shows the open-failure message.
        On Error GoTo err_mnuHistoryFilePath1_Click

        Dim i As Integer = 0
        Dim blnFileOpenned As Boolean

        'check if does not exist file in the history file
        If Len(gstrFileHistoryPath(1) & gstrFileHistoryName(1)) = 0 Then 'if invalid filename (delete)

            ' An empty path plus name marks an unused slot. The click then only shifts the later
            ' entries up one slot and returns without opening anything. Slot i takes slot i + 1,
            ' which reaches index 4 when i is 3, so the history arrays need an upper bound of at
            ' least 4.
            For i = 1 To 3
                If Len(mnuHistoryFilePath1.Text) > 0 Then 'if invalid filename (delete it)
                    'move names above one position down
                    gstrFileHistoryPath(i) = gstrFileHistoryPath(i + 1)
                    gstrFileHistoryName(i) = gstrFileHistoryName(i + 1)
                    mnuHistoryFilePath1.Text = CStr(i + 1) & ". " & mnuHistoryFilePath1.Text
                    mnuHistoryFilePath1.Visible = True
                End If

            Next i

            Exit Sub

        End If

        'indicate recent file number
        gobjFileStatus.RecentFileNo = 1

        'set filename and path from recent file list
        gobjFileStatus.SetFileFromRecentFileList(True, 1)

        ' Nothing is reopened when the chosen entry is already the current file.
        If gobjFileStatus.FilePath <> gstrFileHistoryPath(1) & gstrFileHistoryName(1) Then

            'check on line status
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then

                ' Bit 1 of gintOnLineStatus means devices are being polled, and the file cannot be
                ' switched until communication is stopped.
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information) 'Stop communicating before closing file!
                Application.UseWaitCursor = False
                Exit Sub
            End If

            'check if file was modified
            If gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved) _
                 Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then

                ' And binds tighter than Or, and neither operator short-circuits. For example, an
                ' opened, saved file prompts only if Modified is True, while an opened, unsaved
                ' file always prompts. Only Yes saves and only Cancel aborts. Every other answer
                ' goes on to close without saving.
                Select Case MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore)

                    Case MsgBoxResult.Yes
                        mnuFileSave_Click(Me.mnuFileSave, New System.EventArgs)

                    Case MsgBoxResult.Cancel
                        Application.UseWaitCursor = False
                        Exit Sub

                End Select

            End If

            ' The workspace (menus, title, status bar, property data, child forms) is emptied
            ' before the new path is set and loaded, so nothing from the old file remains when
            ' Funbln_OpenRecentFile runs.
            Sub_EnableMenusStart(False)

            'indicate that data were not modified
            Sub_IndicarMudanca(False)

            'cleaning form, statusbar and property page
            Me.Text = "SellaTra"

            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString

            Erase gstrucPropTela

            'close all forms
            For Each F As Form In Me.MdiChildren
                ' MdiChildren returns an array, so closing forms inside the loop does not disturb
                ' the iteration.
                F.Close()
            Next

            'update file status structure
            'indicate recent file number
            gobjFileStatus.RecentFileNo = 1

            'set filename and path from recent file list
            gobjFileStatus.SetFileFromRecentFileList(True, 1)

            blnFileOpenned = Funbln_OpenRecentFile()

        End If

        Application.UseWaitCursor = False

        Exit Sub

err_mnuHistoryFilePath1_Click:
        Application.UseWaitCursor = False
        MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)

    End Sub

    Private Sub mnuHistoryFilePath2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath2.Click

        Application.UseWaitCursor = True

        On Error GoTo err_mnuHistoryFilePath2_Click

        Dim i As Integer
        Dim blnFileOpenned As Boolean

        'check if does not exist file in the history file
        If Len(gstrFileHistoryPath(2) & gstrFileHistoryName(2)) = 0 Then 'if invalid filename (delete)

            ' This is the same shift as for entry 1, starting at slot 2.
            For i = 2 To 3
                If Len(mnuHistoryFilePath2.Text) > 0 Then 'Invalid filename (delete it)
                    'move names above one position down
                    gstrFileHistoryPath(i) = gstrFileHistoryPath(i + 1)
                    gstrFileHistoryName(i) = gstrFileHistoryName(i + 1)
                    mnuHistoryFilePath2.Text = CStr(i + 1) & ". " & mnuHistoryFilePath2.Text
                    mnuHistoryFilePath2.Visible = True
                End If

            Next i

            Exit Sub
        End If

        'check if last file opened
        If gobjFileStatus.FilePath <> gstrFileHistoryPath(2) & gstrFileHistoryName(2) Then

            'check on line status
            If (gintOnLineStatus And gcstOnlineState) <> 0 Then

                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information) 'Stop communicating before closing file!
                Application.UseWaitCursor = False
                Exit Sub

            End If

            'check if file was modified
            If gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved) _
                 Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then

                Select Case MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore)

                    Case MsgBoxResult.Yes
                        mnuFileSave_Click(Me.mnuFileSave, New System.EventArgs)

                    Case MsgBoxResult.Cancel
                        Application.UseWaitCursor = False
                        Exit Sub

                End Select

            End If

            Sub_EnableMenusStart(False)

            'indicate that data weren't modified
            Sub_IndicarMudanca(False)

            'cleaning form, statusbar and property page
            Me.Text = "SellaTra"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString
            Erase gstrucPropTela

            'close all forms
            For Each F As Form In Me.MdiChildren
                F.Close()
            Next


            'update file status structure
            'indicate recent file number
            gobjFileStatus.RecentFileNo = 2

            'set filename and path from recent file list
            gobjFileStatus.SetFileFromRecentFileList(True, 2)


            blnFileOpenned = Funbln_OpenRecentFile()
        End If

        Application.UseWaitCursor = False
        Exit Sub

err_mnuHistoryFilePath2_Click:
        Application.UseWaitCursor = False
        MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)

    End Sub

    Private Sub mnuHistoryFilePath3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath3.Click

        Application.UseWaitCursor = True

        On Error GoTo err_mnuHistoryFilePath3_Click

        Dim i As Integer
        Dim blnFileOpenned As Boolean

        'check if does not exist file in the history file
        If Len(gstrFileHistoryPath(3) & gstrFileHistoryName(3)) = 0 Then 'Invalid filename (delete)
            ' This is the same shift as for entry 1, limited to slot 3.
            For i = 3 To 3
                If Len(mnuHistoryFilePath3.Text) > 0 Then 'Invalid filename (delete it)
                    'move names above one position down
                    gstrFileHistoryPath(i) = gstrFileHistoryPath(i + 1)
                    gstrFileHistoryName(i) = gstrFileHistoryName(i + 1)
                    mnuHistoryFilePath3.Text = CStr(i + 1) & ". " & mnuHistoryFilePath3.Text
                    mnuHistoryFilePath3.Visible = True
                End If

            Next i

            ' Only entry 3 has its own separator, which is shown again while the entry stays
            ' visible.
            If mnuHistoryFilePath3.Visible = True Then
                SepHistoryFilePath3.Visible = True
            End If

            Exit Sub

        End If

        'indicate last file number
        gobjFileStatus.RecentFileNo = 3

        'set filename and path from recent file list
        gobjFileStatus.SetFileFromRecentFileList(True, 3)

        'check if last file opened
        If gobjFileStatus.FilePath <> gstrFileHistoryPath(3) & gstrFileHistoryName(3) Then

            'check on line status
            If gintOnLineStatus And gcstOnlineState Then

                ' A non-zero And result converts to True, which is the same test as
                ' (gintOnLineStatus And 1) <> 0 in the other handlers.
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information) 'Stop communicating before closing file!
                Application.UseWaitCursor = False
                Exit Sub

            End If

            'check if file was modified
            If gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved) _
                 Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then

                Select Case MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore)

                    Case MsgBoxResult.Yes
                        mnuFileSave_Click(Me.mnuFileSave, New System.EventArgs)

                    Case MsgBoxResult.Cancel

                        Application.UseWaitCursor = False
                        Exit Sub

                End Select

            End If

            Sub_EnableMenusStart(False)

            'indicate that data weren't modified
            Sub_IndicarMudanca(False)

            'cleaning form, statusbar and property page
            Me.Text = "SellaTra"

            stBarTitle.Text = vbNullString

            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString

            Erase gstrucPropTela

            'close all forms
            For Each F As Form In Me.MdiChildren
                F.Close()
            Next

            'update file status structure
            'indicate last recent file number
            gobjFileStatus.RecentFileNo = 3

            'set filename and path from recent file list
            gobjFileStatus.SetFileFromRecentFileList(True, 3)

            blnFileOpenned = Funbln_OpenRecentFile()
        End If

        Application.UseWaitCursor = False
        Exit Sub

err_mnuHistoryFilePath3_Click:
        Application.UseWaitCursor = False
        MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)

    End Sub

    Public Function CarregaForm(ByVal FormName As String) As Form
        Dim FullName As String
        ' The type name is built from the product name and the form name, e.g. "X" and "frmAbout"
        ' give "X.frmAbout". With no assembly name given, only the calling assembly and mscorlib
        ' are searched.
        FullName = Application.ProductName & "." & FormName
        ' With throwOnError and ignoreCase set, an unknown name raises TypeLoadException instead
        ' of returning Nothing, and "frmabout" matches "frmAbout". The type needs a public
        ' parameterless constructor, and a type that is not a Form fails the conversion to the
        ' return type.
        Return Activator.CreateInstance(Type.GetType(FullName, True, True))
    End Function


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As Form = New Form
        ' A Form must have TopLevel set to False before it can be added to a Controls collection,
        ' or Add throws ArgumentException.
        f.TopLevel = False
        Me.Controls.Add(f)
        f.Dock = DockStyle.Right
        f.Show()
    End Sub

#Region "09.11.2011 - BGW Cmd 1B"

    '09.11.2011 - BGW Cmd1B
    'function to update Modbus table
    Private Sub bgwThread_Comm_1B_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_1B.DoWork

        ' ReportProgress(0) is sent before the poll and ReportProgress(1) after it. Both calls
        ' need WorkerReportsProgress set, or they throw InvalidOperationException.
        Dim intReturnError As Integer
        Dim blnError As Boolean

        'indicate TX
        bgwThread_Comm_1B.ReportProgress(0)

        'send a poll to receive a group of variables
        blnError = Funbln_UpdateTabelaModbusCmd1B(intReturnError)

        ' Result is only assigned when the call returns False. When the call returns True, Result
        ' stays Nothing.
        If Not blnError Then 'if did not occur a timeout error

            'return value reporting ok
            e.Result = intReturnError

        End If

        'indicate RX
        bgwThread_Comm_1B.ReportProgress(1)

    End Sub
    Private Sub bgwThread_Comm_1B_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_1B.ProgressChanged


        ' Value 1 lights sbarLbl_Tx and darkens sbarLbl_Rx. Any other value, i.e. the 0 sent
        ' before the poll, does the reverse.
        If e.ProgressPercentage = 1 Then

            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOff1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOn1

        Else
            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOn1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOff1

        End If

    End Sub
    Private Sub bgwThread_Comm_1B_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_1B.RunWorkerCompleted

        Dim blnContinue As Boolean
        Dim blnUpDatingSymbol As Boolean = False
        Dim intSystem As Integer              'receive system code
        Dim strSystemName As String = ""      'receive system name

        Call Sub_GetIDandNomeEqui(intSystem, strSystemName)

        ' 0 means the poll read valid data. Every other value takes the error branch, where 1
        ' reports a read error and 2 shows nothing.
        If e.Result = 0 Then

            blnUpDatingSymbol = True

            'if monitor screen is running, process returned data
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then

                ' gintOnLineStatus is a set of bit flags, and several can be on at once: 2
                ' monitor, 4 chart, 16 PSM750A form, 32 alarm list, 64 calibration. Each open
                ' screen overwrites blnUpDatingSymbol in this order (monitor, alarms, chart,
                ' PSM750A, calibration), so the last one that ran decides the final value.
                blnUpDatingSymbol = frmmonitoracao.Funbln_AtualizaCamposDataGrid()

            End If

            'if alarm list screen is running
            If (gintOnLineStatus And gcstOLUpdateStatusAlarm) = gcstOLUpdateStatusAlarm Then

                blnUpDatingSymbol = frmMonit_Alarmes.funblnUpdateStatusALarm()

            End If

            'if chart screen is running
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then

                If intSystem = 1 Or intSystem = 5 Or intSystem = 6 Then

                    ' The chart receives the inverse of the previous screen's result. For example,
                    ' a True from the alarm list passes False here.
                    blnUpDatingSymbol = frmDM310_Chart.FunblnUpdateChartDM310(Not blnUpDatingSymbol)

                ElseIf intSystem = 4 Then

                    blnUpDatingSymbol = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not blnUpDatingSymbol)

                ElseIf intSystem = 2 Then

                    blnUpDatingSymbol = frmXM210_Chart.FunblnUpdateChartXM210(Not blnUpDatingSymbol)

                ElseIf intSystem = 26 Then

                    blnUpDatingSymbol = frmXM210ETH_Chart.FunblnUpdateChartXM210ETH(Not blnUpDatingSymbol)

                End If

            End If

            '07.07.2008 - PSM750A form
            'if screen is running
            If (gintOnLineStatus And gcstOLUpdateFormConfig) = gcstOLUpdateFormConfig Then

                If intSystem = 4 Then

                    blnUpDatingSymbol = frmPSM750.funBlnUpdateFormPSM750A()

                End If

            End If

            'if calibration screen is running
            If (gintOnLineStatus And gcstOLMonitoringCalibration) = gcstOLMonitoringCalibration Then

                ' Codes 2 and 26 share the XM210 calibration screen and 12 to 15 use XM101. Every
                ' other code falls back to the general calibration screen.
                If intSystem = 2 Or intSystem = 26 Then

                    blnUpDatingSymbol = frmXM210Calibration.funBlnUpdateCanais()

                ElseIf intSystem >= 12 And intSystem <= 15 Then 'if xm101 system

                    'update XMWTX101 system calibration general screen
                    blnUpDatingSymbol = frmXM101_Calibracao.funBlnUpdateRegCalib()

                Else
                    blnUpDatingSymbol = frmGeneralCalibration.funBlnUpdateCanais()

                End If

            End If

            'update summary write / read MODBUS:general Tx/Rx error monitor
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then

                With gtypMonitTxError

                    'increment number of transmission Tx
                    .intTotalTx += 1
                    frmmonitoracao.txtTx.Text = .intTotalTx

                End With

            End If

        Else
            'no valid data read
            blnUpDatingSymbol = False

            Select Case e.Result

                Case 1 'erro na leitura!

                    'flag ocurrency error
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)

                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

                Case 2 'erro de enderecamento/ equipamento nao responde

            End Select

            'if chart screen is running
            If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then

                'update / clean  screen
                If intSystem = 1 Or intSystem = 5 Or intSystem = 6 Then

                    blnUpDatingSymbol = frmDM310_Chart.FunblnUpdateChartDM310(Not blnUpDatingSymbol)

                ElseIf intSystem = 4 Then

                    blnUpDatingSymbol = frmVBChartPSM750A.FunblnUpdateChartPSM750A(Not blnUpDatingSymbol)

                ElseIf intSystem = 2 Then

                    blnUpDatingSymbol = frmXM210_Chart.FunblnUpdateChartXM210(Not blnUpDatingSymbol)

                ElseIf intSystem = 26 Then

                    blnUpDatingSymbol = frmXM210ETH_Chart.FunblnUpdateChartXM210ETH(Not blnUpDatingSymbol)

                End If

            End If

            'update summary write / read MODBUS:general Tx/Rx error monitor
            'if doing monitoring
            If (gintOnLineStatus And gcstOLMonitoringState) = gcstOLMonitoringState Then

                With gtypMonitTxError

                    'incrementing number of errors
                    .intTotalError += 1
                    ' Tx counts every completed poll: a success adds only to intTotalTx, and a
                    ' failure adds to both. For example, 10 polls with 2 failures give Tx 10 and
                    ' errors 2, so successes are Tx minus errors.
                    frmmonitoracao.txtErros.Text = .intTotalError

                    'increment number of tranmission Rx + Tx
                    .intTotalTx += 1
                    frmmonitoracao.txtTx.Text = .intTotalTx

                End With

            End If

        End If  '===== if ok (=0) or error (other value different from 0)

        'animate screen  (PowerMonitor)
        blnContinue = funBln_ScreenAnimation()

    End Sub

#End Region

#Region "05.12.2011 - BGW Thread Cmd 11 - Online Monitor - KM710"

    Private Sub bgwThread_Comm_11_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_11.DoWork

        Dim intReturnError As Integer
        Dim blnError As Boolean

        'indicate TX
        bgwThread_Comm_11.ReportProgress(0)

        'send a poll to receive a group of variables
        blnError = MolFunbln_OnLineSendingNetwork(intReturnError)

        If Not blnError Then 'if did not occur a timeout error

            'return value reporting ok
            e.Result = intReturnError

        End If

        'indicate RX
        bgwThread_Comm_11.ReportProgress(1)

    End Sub
    Private Sub bgwThread_Comm_11_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_11.ProgressChanged

        If e.ProgressPercentage = 1 Then

            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOff1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOn1

            ' Using frmKM710_Config by its class name refers to the default instance, which VB
            ' creates on first access. The check keeps a closed form from being created just to
            ' set its leds.
            If MGE_CheckIsFormOpened("frmKM710_Config") Then

                'update leds on form
                frmKM710_Config.LedsCommFrmKM710_Config(False, True)

            End If

        Else

            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOn1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOff1

            If MGE_CheckIsFormOpened("frmKM710_Config") Then

                'update leds on form
                frmKM710_Config.LedsCommFrmKM710_Config(True, False)

            End If

        End If

    End Sub

    Private Sub bgwThread_Comm_11_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_11.RunWorkerCompleted

        Dim blnIDTemp As Boolean

        ' For Cmd 11 only 1 counts as an error. A result of 0 or 2, or an unset Result, goes to
        ' the display refresh below.
        If e.Result = 1 Then

            ' Both checks run before any message is shown, so a failure that arrives after polling
            ' was stopped, or with no online flags set, is dropped without a message.
            If gblnStopLooking Then 'a poll is not being running, exit sub

                Exit Sub

            End If

            'test flag of error
            If gintOnLineStatus = 0 Then Exit Sub

            Select Case e.Result

                ' gstrAppPath is joined without a separator, so it must end with one for the shown
                ' log path to be complete.
                Case 1 'erro na leitura!
                    'flag error
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), _
                        GetStrings(409 + gintLanguage) & " " & GetStrings(410 + gintLanguage) & " " & _
                                                                                  gstrAppPath & "SellaTraLogError.txt", 2)

                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage) 'No comm fault/off line

                Case 2 ' erro de enderecamento/ equipamento nao responde

            End Select

        Else 'call info. from KM710 - no cmd 3

            'test if form exist
            If MGE_CheckIsFormOpened("frmKM710_Config") Then

                'update leds on form
                frmKM710_Config.Sub_AtualizaDisplay(gintIndexMenuKM710)
                ' Each argument is the masked bit value, not 0 or 1. For example, a status of 6
                ' passes 4, 2 and 0.
                frmKM710_Config.Sub_AtualizaLedsStatus(gintStatusAlarmeKM710 And 4, _
                 gintStatusAlarmeKM710 And 2, gintStatusAlarmeKM710 And 1)

            End If

        End If  'test if cmd 1 or cmd 3  --  no error = 1


    End Sub
#End Region

#Region "05.12.2011 - BGW Cmd 03"

    '08.11.2011 - BGW Thread Cmd 03
    'function to update Modbus table
    Private Sub bgwThread_Comm_03_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03.DoWork
        Dim intReturnError As Integer
        Dim blnError As Boolean
        Dim intSystem As Integer              'receive system code
        Dim strSystemName As String = ""      'receive system name

        'indicate TX
        bgwThread_Comm_03.ReportProgress(0)

        ' The system code is read on the worker thread to choose which Cmd 03 table update to
        ' send. Code 11 selects the KM710 variant.
        Call Sub_GetIDandNomeEqui(intSystem, strSystemName)

        If intSystem = 11 Then 'KM 710
            'send a poll to receive a group of variables
            blnError = Funbln_UpdateTabelaModbusCmd03_KM710(intReturnError)

        Else

            'send a poll to receive a group of variables
            blnError = Funbln_UpdateTabelaModbusCmd03(intReturnError)

        End If

        If Not blnError Then 'if did not occur a timeout error

            'return value reporting ok
            e.Result = intReturnError

        End If

        'indicate RX
        bgwThread_Comm_03.ReportProgress(1)

    End Sub
    Private Sub bgwThread_Comm_03_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03.ProgressChanged
        If e.ProgressPercentage = 1 Then

            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOff1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOn1

            ' The led arguments are the reverse of the Cmd 11 worker's: here 1 passes (True,
            ' False), whereas Cmd 11 passes (False, True).
            If MGE_CheckIsFormOpened("frmKM710_Config") Then

                'update leds on form
                frmKM710_Config.LedsCommFrmKM710_Config(True, False)

            End If

        Else

            'led indicating Rx
            Me.sbarLbl_Rx.Image = My.Resources.CommLightOn1

            'indicate Tx
            Me.sbarLbl_Tx.Image = My.Resources.CommLightOff1

            If MGE_CheckIsFormOpened("frmKM710_Config") Then

                'update leds on form
                frmKM710_Config.LedsCommFrmKM710_Config(False, True)

            End If

        End If

    End Sub

#End Region

End Class
