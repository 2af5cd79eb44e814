' Opens one of many device forms from a timer tick on the main form, and switches between online
' and offline modes. The tick handler does not treat tmrFormShow's Interval as a delay. It reads
' it as a selector, switches the timer off, shows the matching form, clears that form's global
' show-flag and, for some cases, adjusts the menu and toolbar through sub_AjustaMenuToolBar. Case
' 1 first asks Sub_GetIDandNomeEqui for the equipment ID to choose a chart form. The online button
' either appends an on/off-line command to the gAsyncCmmdSend queue or calls Sub_GoOnOffLine,
' which confirms going offline or opens the online dialog.
Imports Microsoft.Win32
Imports System.Management
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Whoever starts tmrFormShow must set its Interval to a selector from 1 to 43. The tick then
    ''' arrives after that many milliseconds, and the value decides which form opens.
    ''' </summary>
    Private Sub tmrFormShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFormShow.Tick

        ' lngHndlIndex receives the Interval value and is used only as the Select Case key below.
        Dim lngHndlIndex As Long
        Dim intEqptID As Integer
        Dim strEqptName As String

        'Obtem o valor do Interval do timer para definir qual formulário será mostrado
        With tmrFormShow
            lngHndlIndex = .Interval
            ' The timer is switched off before the selection so the same form is not shown again
            ' on every later tick. This happens even when the value matches no case.
            .Enabled = False
        End With

        ' There is no Case Else, so an Interval such as 44 only stops the timer and opens nothing.
        Select Case lngHndlIndex

            Case 1
                ' The chart menu and toolbar are adjusted before the equipment is identified, so
                ' they change even when no chart form opens.
                sub_AjustaMenuToolBar(mnuGrafico, , , True, _tbToolBar_Grafico, , False, True)

                'Identifica o equipamento para abrir formulário adequado
                intEqptID = 0
                ' The ID is reset to 0 first. If the call below leaves it unchanged, 0 matches no
                ' case and no chart is shown.
                strEqptName = ""

                Call Sub_GetIDandNomeEqui(intEqptID, strEqptName)

                ' Several IDs share one chart form. For example, 1, 5 and 6 all open
                ' frmDM310_Chart. ID 3 has an empty case, and any unlisted ID such as 7 also opens
                ' nothing.
                Select Case intEqptID
                    Case 1, 5, 6
                        frmDM310_Chart.Show()

                    Case 2
                        frmXM210_Chart.Show()

                    Case 3

                    Case 4
                        frmVBChartPSM750A.Show()

                    Case 10
                        frmI200_Chart.Show()

                    Case 11
                        frmKM710_Chart.Show()

                    Case 12, 13, 14, 15
                        frmXM101_Chart.Show()

                    Case 19, 34
                        frmSD3000_Chart.Show()

                    Case 22
                        frmIM111_Chart.Show()

                    Case 24, 25
                        frmXM112_Chart.Show()

                    Case 26
                        frmXM210ETH_Chart.Show()

                    Case 27
                        frmI210_Chart.Show()

                    Case 30
                        frmXJ102_Chart.Show()

                    Case 31
                        frmXM152_Chart.Show()

                End Select

                ' The chart flag is cleared whether or not a chart form was actually shown.
                gblnShowFormGrafico = False

            Case 2
                ' Forms are opened through their default instances, so a form that is already open
                ' is reused rather than duplicated.
                frmmonitoracao.Show()
                frmmonitoracao.Enabled = True

                ' Most cases follow the same order: show the form, enable it, clear its show-flag,
                ' then possibly adjust menus.
                gblnShowFormMonitoracao = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuMonitoracao, , , True, _tbToolBar_Monitoracao, , False, True)

            Case 3
                frmConfigDM310.Show()
                frmConfigDM310.Enabled = True

                gblnShowfrmConfigDM310 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 4
                frmTestComm.Show()
                frmTestComm.Enabled = True

                gblnShowfrmTestComm = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuTestComm, , , )

            Case 5
                frmMonit_Alarmes.Show()

                gblnShowfrmMonitoraAlarme = False

                'Desabilita menus
                sub_AjustaMenuToolBar(MnuMonitAlarms, , , )

            Case 6
                frmPSM750.Show()
                frmPSM750.Enabled = True

                gblnShowfrmPSM750 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 7
                frmXM210Explorer.Show()
                frmXM210Explorer.Enabled = True

                gblnShowfrmConfigXM210 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 8
                ' Download/upload and status cases such as 8, 9 and 10 do not touch the menus.
                frmXM210_Dwl_Up.Show()
                frmXM210_Dwl_Up.Enabled = True

                gblnShowfrmXM210_Dwl_Up = False

            Case 9
                frmKM710_Dwl_Up.Show()
                frmKM710_Dwl_Up.Enabled = True

                gblnShowfrmKM710_Dwl_Up = False

            Case 10
                frmKM710_MonitoraStatus.Show()
                frmKM710_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeKM710 = False

            Case 11
                frmKM710_Explorer.Show()
                frmKM710_Explorer.Enabled = True

                gblnShowfrmConfigKM710 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 12

                frmXM101_Explorer.Show()
                frmXM101_Explorer.Enabled = True

                gblnShowfrmConfigXM101 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 13
                frmXM101_Dwl_Up.Show()
                frmXM101_Dwl_Up.Enabled = True
                gblnShowfrmXM101_Dwl_Up = False

            Case 14

                frmXM101_MonitoraStatus.Show()
                frmXM101_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeXM101 = False

            Case 15

                frmI200_MonitoraStatus.Show()
                frmI200_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeI200 = False

            Case 16
                frmI200_Dwl_Up.Show()
                frmI200_Dwl_Up.Enabled = True

                gblnShowfrmI200_Dwl_Up = False

            Case 17
                frmI200_Explorer.Show()
                frmI200_Explorer.Enabled = True

                gblnShowfrmConfigI200 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 18
                frmSD3000_Dwl_Up.Show()
                frmSD3000_Dwl_Up.Enabled = True

                gblnShowfrmSD3000_Dwl_Up = False

            Case 19
                frmSD3000_Explorer.Show()
                frmSD3000_Explorer.Enabled = True

                gblnShowfrmConfigSD3000 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 20
                frmDL200_Comm.Show()
                frmDL200_Comm.Enabled = True

                gblnShowfrmDL200_Comm = False

            Case 21
                frmDL200_Explorer.Show()
                frmDL200_Explorer.Enabled = True

                gblnShowfrmDL200_Config = False

            Case 22
                frmDL200_MonitoraStatus.Show()
                frmDL200_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraStatusDL200 = False

            Case 23

                frmKM710_Config.Show()
                frmKM710_Config.Enabled = True

                ' Case 23 opens frmKM710_Config and clears gblnShowfrmKMVirtual, not a flag with
                ' KM710 in its name.
                gblnShowfrmKMVirtual = False

            Case 24

                frmSD3000_MonitoraStatus.Show()
                frmSD3000_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeSD3000 = False

            Case 25

                frmC200_MonitoraStatus.Show()
                frmC200_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeC200 = False

            Case 26
                frmC200_Dwl_Up.Show()
                frmC200_Dwl_Up.Enabled = True

                gblnShowfrmC200_Dwl_Up = False

            Case 27
                frmIM111_MonitoraStatus.Show()
                frmIM111_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeIM111 = False

            Case 28
                frmIM111_Explorer.Show()
                frmIM111_Explorer.Enabled = True

                gblnShowfrmConfigIM111 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 29

                frmIM111_Dwl_Up.Show()
                frmIM111_Dwl_Up.Enabled = True

                gblnShowfrmIM111_Dwl_Up = False

            Case 30
                frmSD3000_DataLog.Show()
                frmSD3000_DataLog.Enabled = True

                gblnShowfrmSD3000_DataLog = False

            Case 31

                frmXM112_MonitoraStatus.Show()
                frmXM112_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeXM112 = False

            Case 32

                frmXM112_Dwl_Up.Show()
                frmXM112_Dwl_Up.Enabled = True

                gblnShowfrmXM112_Dwl_Up = False

            Case 33

                frmXM112_Explorer.Show()
                frmXM112_Explorer.Enabled = True

                gblnShowfrmConfigXM112 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)
            Case 34
                frmI210_MonitoraStatus.Show()
                frmI210_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeI210 = False

            Case 35

                frmI210_Explorer.Show()
                frmI210_Explorer.Enabled = True

                gblnShowfrmConfigI210 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 36

                frmI210_Dwl_Up.Show()
                frmI210_Dwl_Up.Enabled = True

                gblnShowfrmI210_Dwl_Up = False

            Case 37

                frmXM210ETH_Dwl_Up.Show()
                frmXM210ETH_Dwl_Up.Enabled = True

                gblnShowfrmXM210ETH_Dwl_Up = False

            Case 38 'XM210ETH Explorer

                frmXM210ETHExplorer.Show()
                frmXM210ETHExplorer.Enabled = True

                gblnShowfrmConfigXM210ETH = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 39 'XJ102 Explorer

                frmXJ102_Config.Show()
                frmXJ102_Config.Enabled = True

                gblnShowfrmConfigXJ102 = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 40 'XJ102 Download Up

                frmXJ102_Dwl_Up.Show()
                frmXJ102_Dwl_Up.Enabled = True

                ' Case 40 clears its flag and then adjusts the configuration menu, unlike most
                ' other download/upload cases. Case 43 does the same.
                gblnShowfrmXJ102_Dwl_Up = False

                'Desabilita menus
                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

            Case 41
                frmXJ102_MonitoraStatus.Show()
                frmXJ102_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeXJ102 = False
            Case 42
                frmXM152_MonitoraStatus.Show()
                frmXM152_MonitoraStatus.Enabled = True

                gblnShowfrmMonitoraAlarmeXM152 = False

            Case 43 'XM152  Download Up

                frmXM152_Dwl_Up.Show()
                frmXM152_Dwl_Up.Enabled = True

                gblnShowfrmXM152_Dwl_Up = False

                sub_AjustaMenuToolBar(mnuConfiguracao, , , True, _tbToolBar_Configuracao, , False, True)

        End Select

    End Sub

    ''' <summary>
    ''' Empty handler: toolbar item clicks do nothing here. The online toolbar button is handled by
    ''' MnuGoOnline_Click through its Handles clause.
    ''' </summary>
    Private Sub tbToolBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbToolBar.ItemClicked

    End Sub

    ''' <summary>
    ''' Empty, and it has no Handles clause, so this code never wires it to an event.
    ''' </summary>
    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. What happens depends on whether
    ''' gintOnLineStatus is non-zero.
    ''' </summary>
    Private Sub MnuGoOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGoOnline.Click, _tbToolBar_Online.Click

        Dim lngMaxIndex As Long = 0
        Dim strComplemento As String = ""

        ' A non-zero status means online handling is already under way, so the request is queued
        ' for asynchronous processing instead of being acted on directly.
        If gintOnLineStatus <> 0 Then

            ' This grows the queue by exactly one slot and keeps earlier entries. For example,
            ' UBound 3 gives index 4 and an array 0..4. gAsyncCmmdSend must already have bounds
            ' for UBound to work.
            lngMaxIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngMaxIndex)
            gAsyncCmmdSend(lngMaxIndex).Buffer = CStr(2)
            ' TimeOut is set to 1000, which the existing comment reads as a one-second check.
            ' CommandIndex selects the on/off-line command.
            gAsyncCmmdSend(lngMaxIndex).TimeOut = 1000  'timer check 1 seg
            gAsyncCmmdSend(lngMaxIndex).CommandIndex = gcstAsyncOLExeCmdOnOffLine  'Modo onLine

        Else

            Sub_GoOnOffLine()

        End If

    End Sub

    ''' <summary>
    ''' Called here only when gintOnLineStatus is 0. With that status the bitwise test below is
    ''' false, so that path always opens the online dialog.
    ''' </summary>
    Sub Sub_GoOnOffLine()

        Dim frm As Form
        Dim strComplemento As String
        Dim vntRetorno As MsgBoxResult

        ' A bitwise And: the branch runs when the status shares any bit with gcstOnlineState.
        If gintOnLineStatus And gcstOnlineState Then

            ' The message text comes from GetStrings at base index 374 plus gintLanguage, so the
            ' language value selects the translated string.
            vntRetorno = MsgBox(GetStrings(374 + gintLanguage), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' Answering No keeps the online state and puts the online menu and toolbar back into
            ' their enabled form.
            If vntRetorno = vbNo Then

                'Volta para o mode online e aguarda próxima tentativa
                sub_AjustaMenuToolBar(MnuGoOnline, , Nothing, True, _tbToolBar_Online, , , True)

            Else

                ' Before going offline, any open frmConfigDM310 has its upload button disabled. An
                ' open frmPSM750 is matched but left unchanged.
                For Each frm In My.Application.OpenForms

                    Select Case frm.Name

                        Case "frmConfigDM310"
                            frmConfigDM310.cmdUpload.Enabled = False

                        Case "frmPSM750"
                            Exit Select
                    End Select

                Next

                ' While polling is active, going offline is refused. The user sees a message and
                ' the menus are restored.
                If gblnIsCommPolling.IsCommPoll Then
                    MsgBox(GetStrings(275 + gintLanguage))
                    sub_AjustaMenuToolBar(MnuGoOnline, , Nothing, True, _tbToolBar_Online, , , True)
                    Exit Sub
                Else
                    ' The status is cleared before sub_GoOffline runs, and the online menu and
                    ' toolbar get False arguments in place of True.
                    gintOnLineStatus = 0
                    sub_AjustaMenuToolBar(MnuGoOnline, , Nothing, False, _tbToolBar_Online, , , False)
                    Call sub_GoOffline()

                    ' gblnStopLooking is reset only on a successful switch to offline.
                    gblnStopLooking = False

                End If

            End If

        Else

            ' When not online, the menu and toolbar are set first and then frmOnline opens
            ' modally, blocking this handler until it closes.
            sub_AjustaMenuToolBar(MnuGoOnline, , Nothing, True, _tbToolBar_Online, , , True)

            frmOnline.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Empty handler: clicking the File menu itself runs no code here.
    ''' </summary>
    Private Sub FileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click

    End Sub
End Class
