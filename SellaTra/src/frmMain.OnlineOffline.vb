' Switches the main form and the forms open beside it between offline and online modes. Each mode
' walks the open forms by name and sets the buttons of the listed forms, then resets the shared
' global state. It also adjusts menus and toolbar buttons through sub_AjustaMenuToolBar and
' updates the status bar. Going offline clears all state and calls MCO_FunBool_AbrirConexao with
' False. Going online sets the online flag and starts the polling timer tmrOnLineComm.
Option Strict Off
Option Explicit On
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu Events"
    Public Sub sub_GoOffline()
        Dim frmInstance As Form
        ' Only the forms matched below get changed. Matching cases with an empty body and unlisted
        ' form names are left as they are.
        For Each frmInstance In My.Application.OpenForms()
            Select Case frmInstance.Name
            Case "frmMain"
            Case "frmAboutBox"
                'do nothing
            Case "frmComunicacao"
                If gobjFileStatus.FileOpened Then
                    'do nothing
                End If
            Case "frmConfigDM310"
                frmConfigDM310.cmdDownload.Enabled = False
                frmConfigDM310.cmdUpload.Enabled = False
            Case "frmPSM750"
            Case "frmExportToExcel"
                'do nothing
            Case "FrmVBChart"
                frmVBChart.cmdStart.Enabled = False
                frmVBChart.cmdStop.Enabled = False
            Case "frmHistorico"
                'do nothing
            Case "frmMonitoraAlarme"
                'do nothing
            Case "frmmonitoracao"
                ' The buttons are disabled first, so the forced click below runs while the user
                ' cannot start another read.
                frmmonitoracao.cmdCyclic.Enabled = False
                frmmonitoracao.cmdRead.Enabled = False
                ' Force reset
                frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs())
            Case "frmPrgBar"
                'do nothing
            Case "frmScan"
                'do nothing
            Case "frmSelecEquip"
                'do nothing
            Case "frmSelectScan"
                'do nothing
            Case "frmSplash"
                'do nothing
            Case "frmTestComm"
                'do nothing
            Case "frmWebBrowser"
            End Select
        Next frmInstance

        gdblTimeCycle = 0.0#

        ' The Download items get False in the same argument slots that Sub_GoOnline sets to True,
        ' and GoOnline likewise, so the two calls undo each other.
        sub_AjustaMenuToolBar(MnuDownload, Nothing, False, Nothing, _tbToolBar_Download, Nothing, False, Nothing)

        sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, False, _tbToolBar_Online, Nothing, Nothing, False)

        sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        gblnIsCyclic = False
        gblnStopCyclicRead = False
        ' This sets every bit of the status to zero, while Sub_GoOnline only ORs in one flag.
        gintOnLineStatus = 0

        sbarLbl_Rx.Visible = False
        sbarLbl_Tx.Visible = False
        stBarLblOnOff.Text = "Offline"
        stBarLblOnOff.BackColor = System.Drawing.Color.Red
        ' This runs after the flags are cleared, so the polling state already reads as offline
        ' when the connection call runs.
        Call MCO_FunBool_AbrirConexao(False, False)
        gblnIsCommPolling.IsCommPoll = False
        ' Clears the pending command so that a later online session does not resume it.
        gtypCmdLook = Nothing
    End Sub

    ''' <summary>
    ''' Mirrors sub_GoOffline: it enables the per-form controls and menus, then starts timer-driven
    ''' polling.
    ''' </summary>
    Public Sub Sub_GoOnline()
        Dim frmInstance As Form
        For Each frmInstance In My.Application.OpenForms()
            Select Case frmInstance.Name
            Case "frmMain"
            Case "frmAboutBox"
                'do nothing
            Case "frmComunicacao"
                'do nothing
            Case "frmConfigDM310"
                frmConfigDM310.cmdDownload.Enabled = True
                frmConfigDM310.cmdUpload.Enabled = True
            Case "frmPSM750"
            Case "frmExportToExcel"
                'do nothing
            Case "frmVBChart"
                frmVBChart.cmdStart.Enabled = True
                ' Stop stays disabled until charting is started.
                frmVBChart.cmdStop.Enabled = False
            Case "frmHistorico"
                'do nothing
            Case "frmMonitoraAlarme"
                'do nothing
            Case "frmmonitoracao"
                frmmonitoracao.cmdCyclic.Enabled = True
                frmmonitoracao.cmdRead.Enabled = True
                ' Force reset
                frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs())
            Case "frmPrgBar"
                'do nothing
            Case "frmScan"
                'do nothing
            Case "frmSelecEquip"
                'do nothing
            Case "frmSelectScan"
                'do nothing
            Case "frmSplash"
                'do nothing
            Case "frmTestComm"
                'do nothing
            Case "frmWebBrowser"
            End Select
        Next frmInstance

        ' The OR keeps any other bits already set in the status and adds only the online flag.
        gintOnLineStatus = gintOnLineStatus Or gcstOnlineState

        ' ReDim without Preserve drops any queued asynchronous commands and leaves a single empty
        ' slot.
        ReDim gAsyncCmmdSend(0)

        sub_AjustaMenuToolBar(MnuDownload, Nothing, True, Nothing, _tbToolBar_Download, Nothing, True, Nothing)

        sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, True, _tbToolBar_Online, Nothing, Nothing, True)

        gblnStopLooking = False

        Dim intNetID As Integer = 0
        Dim strNetName As String = ""
        ' The device ID it returns picks whether calibration becomes available.
        Call Sub_GetIDandNomeEqui(intNetID, strNetName)
        ' Only the listed IDs enable the Calibration menu. IDs 3, 4 and any unlisted ID leave it
        ' unchanged, so it stays disabled if sub_GoOffline ran before.
        Select Case intNetID
        Case 1, 5, 6
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 2, 26
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 3
        Case 4
        Case 10
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 11
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 12, 13, 14, 15
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 19, 34
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 22
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 24, 25
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 27
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 30
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        Case 31
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Select

        With tmrOnLineComm
            .Enabled = True
            ' The period is scaled from seconds to milliseconds: 0.5 gives 500 ms. A result of
            ' zero or less makes the Timer throw when the interval is set.
            .Interval = gsngMonitorPeriod * 1000
        End With
    End Sub

#End Region

    ''' <summary>
    ''' The body is empty, so clicks on status bar items do nothing.
    ''' </summary>
    Private Sub sbStatusBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles sbStatusBar.ItemClicked
    End Sub
End Class
