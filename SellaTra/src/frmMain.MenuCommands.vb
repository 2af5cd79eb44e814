' Handles the main window's menu and toolbar commands: opening the chart, configuration,
' alarm-monitoring, communication, export, help and about windows, saving the current data, and
' switching the interface to Portuguese. Most handlers first ask Sub_GetIDandNomeEqui for the
' selected equipment model id and then use a Select Case to pick the window for that id. The
' gcstOnlineState bit of the shared gintOnLineStatus splits the behaviour. Offline, the window is
' shown at once. Online, a global gblnShow... flag is set or a command is queued, and nothing is
' opened here. Once a window is opened, sub_AjustaMenuToolBar receives the menu item and, where
' there is one, the toolbar button behind the command.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Win32
Imports scalingsample2010

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form
  Private m_ChildFormNumber As Integer = 0

  ''' <summary>
  ''' Opens the chart window for the selected model. Model id 21 is refused before any mode check.
  ''' When online, the handler refuses while gblnIsCommPolling reports polling; otherwise it only
  ''' sets gblnShowFormGrafico. When offline, a file must be open. For example, model id 24 with a
  ''' file open shows frmXM112_Chart and then adjusts the Grafico menu item and toolbar button.
  ''' </summary>
  Private Sub mnuGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrafico.Click, _tbToolBar_Grafico.Click
    Dim intIdEquipModelId As Integer = 0
    Dim strEquipModelName As String = ""

    Sub_GetIDandNomeEqui(intIdEquipModelId, strEquipModelName)

    If intIdEquipModelId = 21 Then
      MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
      Exit Sub
    End If

    ' A nonzero result of the And means the online bit is set, so the chart is requested through
    ' the global flag rather than shown directly.
    If (gintOnLineStatus And gcstOnlineState) Then
      If gblnIsCommPolling.IsCommPoll = True Then
        ' Message text is fetched by a base index plus gintLanguage; the same pattern is used for
        ' every message in this class.
        MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Exit Sub
      End If
      gblnShowFormGrafico = True
    Else
      If gobjFileStatus.FileOpened = True Then
        ' Several model ids share one window. For example, ids 1, 5 and 6 all open frmDM310_Chart.
        ' An id with no matching Case opens nothing, but the menu is still adjusted.
        Select Case intIdEquipModelId
          Case 1, 5, 6
            frmDM310_Chart.Show()
          Case 2
            frmXM210_Chart.Show()
          Case 26
            frmXM210ETH_Chart.Show()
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
          Case 27
            frmI210_Chart.Show()
          Case 30
            frmXJ102_Chart.Show()
        End Select

        sub_AjustaMenuToolBar(mnuGrafico, Nothing, False, True, _tbToolBar_Grafico, Nothing, False, True)

      Else
        MsgBox(GetStrings(373 + gintLanguage))
      End If
    End If

  End Sub

  ''' <summary>
  ''' Shows the communication window and adjusts only its menu item; this happens whether the
  ''' program is online or offline.
  ''' </summary>
  Private Sub mnuComunicacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComunicacao.Click

    frmComunicacao.Show()
    sub_AjustaMenuToolBar(mnuComunicacao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
  End Sub

  Private Sub mnuADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuADLogger.Click
    ' ShowDialog blocks this handler until the logger window closes.
    frmADLogger.ShowDialog()
  End Sub

  ''' <summary>
  ''' Opens the configuration window for the selected model when offline. When online, it sets the
  ''' matching gblnShowfrmConfig... flag instead. In both modes it then adjusts the configuration
  ''' menu item and toolbar button.
  ''' </summary>
  Private Sub mnuConfiguracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguracao.Click, _tbToolBar_Configuracao.Click

    ' Set before the dispatch on every call, regardless of model or online state.
    gintFlagControl = 1

    Dim frmToLoad As System.Windows.Forms.Form

    Dim intIdEquipModelId As Integer = 0
    Dim strEquipModelName As String = ""

    Sub_GetIDandNomeEqui(intIdEquipModelId, strEquipModelName)

    ' A result of zero means the online bit is clear, so the form can be shown directly.
    If (gintOnLineStatus And gcstOnlineState) = 0 Then
      Select Case intIdEquipModelId
        Case 1, 5, 6
          frmToLoad = frmConfigDM310
        Case 2
          frmToLoad = frmXM210Explorer
        Case 26
          frmToLoad = frmXM210ETHExplorer
        Case 3
        Case 4
          frmToLoad = frmPSM750
        Case 10
          frmToLoad = frmI200_Explorer
        Case 11
          frmToLoad = frmKM710_Explorer
        Case 12, 13, 14, 15
          frmToLoad = frmXM101_Explorer
        Case 16
          frmToLoad = frmLME200
        Case 19, 34
          frmToLoad = frmSD3000_Explorer
        Case 21
          frmToLoad = frmDL200_Config
        Case 22
          frmToLoad = frmIM111_Explorer
        Case 24, 25
          frmToLoad = frmXM112_Explorer
        Case 27
          frmToLoad = frmI210_Explorer
        Case 30
          frmToLoad = frmXJ102_Explorer
        Case 31
          frmToLoad = frmXM152_Explorer
      End Select

      ' frmToLoad stays Nothing when the model id has no Case, so the Show is skipped for unlisted
      ' models.
      If frmToLoad IsNot Nothing Then
        frmToLoad.Visible = False
        frmToLoad.Show()
      End If
      sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)
    Else
      ' Online branch: the flag for the model's configuration form is raised and no form is opened
      ' in this handler.
      Select Case intIdEquipModelId
        Case 1, 5, 6
          gblnShowfrmConfigDM310 = True
        Case 2
          gblnShowfrmConfigXM210 = True
        Case 3
        Case 4
          gblnShowfrmPSM750 = True
        Case 10
          gblnShowfrmConfigI200 = True
        Case 11
          gblnShowfrmConfigKM710 = True
        Case 12, 13, 14, 15
          gblnShowfrmConfigXM101 = True
        Case 19, 34
          gblnShowfrmConfigSD3000 = True
        Case 21
          gblnShowfrmDL200_Config = True
        Case 22
          gblnShowfrmConfigIM111 = True
        Case 24, 25
          gblnShowfrmConfigXM112 = True
        Case 26
          gblnShowfrmConfigXM210ETH = True
        Case 27
          gblnShowfrmConfigI210 = True
        Case 30
          gblnShowfrmConfigXJ102 = True
        Case 31
          gblnShowfrmConfigXM152 = True
      End Select

      sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)
    End If

  End Sub

  ''' <summary>
  ''' Shows the communication test window when offline. When online, it only raises
  ''' gblnShowfrmTestComm and leaves the menu unchanged.
  ''' </summary>
  Private Sub mnuTestComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestComm.Click

    If (gintOnLineStatus And gcstOnlineState) = 0 Then
      frmTestComm.Visible = False
      frmTestComm.Show()
      sub_AjustaMenuToolBar(mnuTestComm, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    Else
      gblnShowfrmTestComm = True
    End If

  End Sub

  ''' <summary>
  ''' Handles both the toolbar Save button and File &gt; Save. Any nonzero gintOnLineStatus queues a
  ''' save command for the asynchronous sender. Otherwise cmdFileSave runs immediately.
  ''' </summary>
  Private Sub _tbToolBar_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Save.Click, mnuFileSave.Click

    Dim lngGCmmdSendNum As Long = 0
    Dim strDate As String = ""

    If gintOnLineStatus Then
      ' The queue grows by one slot each time. For example, if UBound is 3, the new entry goes at
      ' index 4, and ReDim Preserve keeps entries 0 to 3 intact.
      lngGCmmdSendNum = UBound(gAsyncCmmdSend) + 1
      ReDim Preserve gAsyncCmmdSend(lngGCmmdSendNum)
      ' Fills the new entry with the save command index, a timeout of 1000 and a Buffer value of
      ' 1.
      gAsyncCmmdSend(lngGCmmdSendNum).Buffer = 1
      gAsyncCmmdSend(lngGCmmdSendNum).TimeOut = 1000
      gAsyncCmmdSend(lngGCmmdSendNum).CommandIndex = gcstAsyncOLExeCmdSave
    Else
      cmdFileSave()
    End If
  End Sub


  Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
    Dim chlp As New cls_help
    ' The help file is expected as SellaTra.chm in the application's own folder.
    Dim strGCHMFileName As String = My.Application.Info.DirectoryPath & "\SellaTra.chm"

    ' The local help object is released right after Show; each click creates a new one.
    chlp.Show(strGCHMFileName, "", Nothing)
    chlp = Nothing

  End Sub


  Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
    ' A new about box instance is created on each click, so repeated clicks can open several.
    Dim i As New frmAboutBox
    i.Show()
  End Sub

#Region "TOOL STRIP "
  ''' <summary>
  ''' Registers two license objects with the Nevron license manager and then locks it. This happens
  ''' before InitializeComponent, so both licenses are already in place when the designer-created
  ''' controls are constructed.
  ''' </summary>
  Public Sub New()
    Dim strlOwner As String = "00000000-0000-0000-0000-000000000001"
    Dim strlicense As String = "00000000-0000-0000-0000-000000000002"
    Dim license As Nevron.NLicense
    license = New Nevron.NLicense(strlOwner)
    Dim licensse As Nevron.NLicense
    licensse = New Nevron.NLicense(strlicense)

    Nevron.NLicenseManager.Instance.SetLicense(license)
    Nevron.NLicenseManager.Instance.SetLicense(licensse)
    ' Set after both SetLicense calls.
    Nevron.NLicenseManager.Instance.LockLicense = True
    InitializeComponent()
  End Sub

  Private Sub lannetorCommonDialogOpen_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lannetorCommonDialogOpen.FileOk

  End Sub

  Private Sub mnuExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click, _tbToolBar_Exportar.Click
    ' Export is only available offline; online, an information message is shown and no window
    ' opens.
    If (gintOnLineStatus And gcstOnlineState) = 0 Then
      frmExportToExcel.Show()
      sub_AjustaMenuToolBar(mnuExport, Nothing, False, Nothing, _tbToolBar_Exportar, Nothing, False, Nothing)

    Else
        MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

    End If

  End Sub

  ''' <summary>
  ''' Refuses with a message if an MDI child named frmConfigDM310 is already open. StrComp with
  ''' CompareMethod.Text compares the name without regard to case. Otherwise it adjusts the
  ''' configuration menu item.
  ''' </summary>
  Private Sub mnuScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Dim ChildForm As System.Windows.Forms.Form

    For Each ChildForm In Me.MdiChildren
      If StrComp(ChildForm.Name, "frmConfigDM310", CompareMethod.Text) = 0 Then

        MsgBox(GetStrings(197 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

        Exit Sub
      End If
    Next

    sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
  End Sub

  Private Sub MSComm1_OnComm(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub


  ''' <summary>
  ''' Opens the alarm/status monitoring window for the selected model when offline and adjusts its
  ''' menu item. When online, it sets the model's gblnShowfrmMonitoraAlarme... flag. For example,
  ''' ids 1, 2, 5, 6 and 26 all share frmMonit_Alarmes and its single flag.
  ''' </summary>
  Private Sub MnuMonitAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMonitAlarms.Click
    Dim intIdEquipModelId As Integer = 0
    Dim strEquipModelName As String = ""

    Sub_GetIDandNomeEqui(intIdEquipModelId, strEquipModelName)

    If (gintOnLineStatus And gcstOnlineState) = 0 Then

      Select Case intIdEquipModelId
        Case 1, 2, 5, 6, 26
          frmMonit_Alarmes.Show()
        Case 10
          frmI200_MonitoraStatus.Show()
        Case 11
          frmKM710_MonitoraStatus.Show()
        Case 12, 13, 14, 15
          frmXM101_MonitoraStatus.Show()
        Case 19, 34
          frmSD3000_MonitoraStatus.Show()
        Case 22
          frmIM111_MonitoraStatus.Show()
        Case 23
          frmC200_MonitoraStatus.Show()
        Case 24, 25
          frmXM112_MonitoraStatus.Show()
        Case 27
          frmI210_MonitoraStatus.Show()
        Case 30
          frmXJ102_MonitoraStatus.Show()
        Case 31
          frmXM152_MonitoraStatus.Show()
      End Select

      sub_AjustaMenuToolBar(MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    Else

      Select Case intIdEquipModelId
        Case 1, 2, 5, 6, 26
          gblnShowfrmMonitoraAlarme = True
        Case 10
          gblnShowfrmMonitoraAlarmeI200 = True
        Case 11
          gblnShowfrmMonitoraAlarmeKM710 = True
        Case 12, 13, 14, 15
          gblnShowfrmMonitoraAlarmeXM101 = True
        Case 19, 34
          gblnShowfrmMonitoraAlarmeSD3000 = True
        Case 22
          gblnShowfrmMonitoraAlarmeIM111 = True
        Case 23
          gblnShowfrmMonitoraAlarmeC200 = True
        Case 24, 25
          gblnShowfrmMonitoraAlarmeXM112 = True
        Case 27
          gblnShowfrmMonitoraAlarmeI210 = True
        Case 30
          gblnShowfrmMonitoraAlarmeXJ102 = True
        Case 31
          gblnShowfrmMonitoraAlarmeXM152 = True
      End Select

    End If

  End Sub

  Private Sub NewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Switches the interface to Portuguese by storing "1" under the linguagem value of the
  ''' application's HKLM registry key. It then reloads the language through Sub_GetLanguage and asks
  ''' every open form it knows to refresh its text. The switch is refused while communication
  ''' polling is active.
  ''' </summary>
  Private Sub mnuLangPortuguese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLangPortuguese.Click

    If gblnIsCommPolling.IsCommPoll = True Then
      MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
      Exit Sub
    End If

    Dim ChildForm As Form

    Dim strRegLinguage As String

    Dim BtoShowAboutBox As Boolean
    Dim aboutBox As frmAboutBox = Nothing

    ' First pass, before the language changes: frmConfigDM310 gets a chance to update its arrays
    ' while the old language is still in effect.
    For Each ChildForm In My.Application.OpenForms
      Dim FormName As String
      FormName = ChildForm.Name
      Select Case FormName
        Case "frmConfigDM310"
          frmConfigDM310.Sub_AtualizaArrayAntesTrocarLingua()
        Case Else

      End Select

    Next

    ' CreateSubKey opens the key, creating it if absent. Writing to LocalMachine needs enough
    ' rights, and a failure here raises an exception before any language refresh happens.
    Using regKey As RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\LANNETOR\SellaTra")
      regKey.SetValue("linguagem", "1")
      strRegLinguage = CType(regKey.GetValue("linguagem"), String)
    End Using

    ' Must run after the registry write so that gintLanguage, and therefore every GetStrings
    ' lookup below, reflects the new choice.
    Sub_GetLanguage()

    ' Held True while the forms refresh and reset to False after the untitled caption is rebuilt.
    gblnIsChanged = True

    BtoShowAboutBox = False

    ' Second pass: each open form is matched by its Name and its language-update routine is called
    ' on the form's default instance. Forms with no Case are left untouched.
    For Each ChildForm In My.Application.OpenForms
      Dim FormName As String
      FormName = ChildForm.Name
      Select Case FormName
        Case "frmAboutBox"
          ' The about box is only refreshed and remembered here, not closed. Closing it inside the
          ' loop would change My.Application.OpenForms while it is being enumerated.
          aboutBox = CType(ChildForm, frmAboutBox)
          aboutBox.sub_InicializaFrmAboutBox()
          aboutBox.sub_UpdateLanguage_frmAbout()
          aboutBox.Update()
          BtoShowAboutBox = True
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
        Case "frmMain"
          sub_UpdateLanguageMDI()
        Case "frmmonitoracao"
          frmmonitoracao.Sub_PopulateDataGrid()
          frmmonitoracao.sub_UpdateLanguage_frmmonitoracao()
          frmmonitoracao.Refresh()

        Case "frmOnline"
          frmOnline.Sub_UpdateLanguage_frmOnline()
        Case "frmPreferencia"
          frmPreferencia.Sub_UpdateLanguage_frmPreferencia()
        Case "frmPrgBar"
          frmPrgBar.sub_UpdateLanguage_frmPrgBar()
        Case "frmPSM750"
          frmPSM750.sub_UpdateLanguage_frmPSM750()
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
        Case Else

      End Select
    Next

    ' Enables the English menu entry and disables the Portuguese one, since Portuguese is now
    ' active.
    sub_AjustaMenuToolBar(mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    sub_AjustaMenuToolBar(mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

    ' Rebuilt after Sub_GetLanguage so the untitled-document caption comes from the new language's
    ' strings.
    gcstDNUntitled = GetStrings(172 + gintLanguage)
    gblnIsChanged = False

    ' An about box that was open before the switch is closed and replaced with a fresh instance
    ' after the loop, so it is rebuilt with the new language.
    If BtoShowAboutBox Then
      aboutBox.Close()
      aboutBox = New frmAboutBox
      aboutBox.Show()
      BtoShowAboutBox = False

    End If

  End Sub


  ''' <summary>
  ''' Opens the same help file as the Help &gt; Contents menu item, from the application's own
  ''' folder.
  ''' </summary>
  Private Sub _tbToolBar_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Help.Click

    Dim chlp As New cls_help
    Dim strGCHMFileName As String = My.Application.Info.DirectoryPath & "\SellaTra.chm"

    chlp.Show(strGCHMFileName, "", Nothing)
    chlp = Nothing
  End Sub

#End Region

End Class
