' Copies the form's configuration fields into the PSM750A_Config table, one row per Offset, and
' shows stored values on the PV/SP meter needles and the baud-rate box. Sub_UpdTablePSM750A writes
' through SubSetValue and reads through FunIntGetValue; both open a dynaset on gdbTrab filtered by
' Offset and touch only the Valor column. gblnComesFromUpdPSM is True while that write runs. The
' read button toggles the gcstOLUpdateFormConfig bit in gintOnLineStatus. Closing the form clears
' that bit and the IsCommPoll flag, then writes the table once more. Captions come from GetStrings
' with gintLanguage added to each base index.
Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pushes every editable field into the config table, reads back a few values for display, and
    ''' rebuilds the bit word at offset 3; it is called on close and from option handlers, so each
    ''' call rewrites the whole set.
    ''' </summary>
    Public Sub Sub_UpdTablePSM750A()
        ' Stays True until the last statement of this method, so code that checks it can tell that
        ' this update is running.
        gblnComesFromUpdPSM = True
        If Me.optInputPVFreq.Checked Then
            SubSetValue(4, 0)
        Else
            SubSetValue(4, 1)
        End If
        ' Unlike most boxes below, an empty filter box writes 0 to offset 17 instead of leaving
        ' the stored value as it is.
        If Len(Me.txtFiltroPV.Text) > 0 Then
            SubSetValue(17, CInt(Me.txtFiltroPV.Text))
        Else
            SubSetValue(17, 0)
        End If
        ' From here on an empty box leaves its row unchanged; CInt rounds decimal text half to
        ' even, so "2.5" is stored as 2 and "3.5" as 4.
        If Me.txtFrequenciaPV.Text.Length > 0 Then
            SubSetValue(6, CInt(Me.txtFrequenciaPV.Text))
        End If
        If Me.txtRotMin.Text.Length > 0 Then
            SubSetValue(7, CInt(Me.txtRotMin.Text))
        End If
        If Me.txtRotMax.Text.Length > 0 Then
            SubSetValue(8, CInt(Me.txtRotMax.Text))
        End If
        If Me.txtZero_retrans.Text.Length > 0 Then
            SubSetValue(18, CInt(Me.txtZero_retrans.Text))
        End If
        If Me.txtSpan_retrans.Text.Length > 0 Then
            SubSetValue(19, CInt(Me.txtSpan_retrans.Text))
        End If
        ' Offset 5 holds 1 when the local SP option is checked, which is the reverse of offset 4,
        ' where the checked frequency option stores 0.
        If Me.optSPLocal.Checked Then
            SubSetValue(5, 1)
        Else
            SubSetValue(5, 0)
        End If
        If Me.txtRotMinAtuadorFechaSP.Text.Length > 0 Then
            SubSetValue(9, CInt(Me.txtRotMinAtuadorFechaSP.Text))
        End If
        If Me.txtRotMaxAtuadorAbertoSP.Text.Length > 0 Then
            SubSetValue(10, CInt(Me.txtRotMaxAtuadorAbertoSP.Text))
        End If
        If Me.txtTempExcursaoValSP.Text.Length > 0 Then
            SubSetValue(16, CInt(Me.txtTempExcursaoValSP.Text))
        End If
        If Me.txtTempReleLig.Text.Length > 0 Then
            SubSetValue(13, CInt(Me.txtTempReleLig.Text))
        End If
        If Me.txtTempReleDeslig.Text.Length > 0 Then
            SubSetValue(14, CInt(Me.txtTempReleDeslig.Text))
        End If
        If Me.txtZonaMorta.Text.Length > 0 Then
            SubSetValue(11, CInt(Me.txtZonaMorta.Text))
        End If
        If Me.txtRotProt.Text.Length > 0 Then
            SubSetValue(12, CInt(Me.txtRotProt.Text))
        End If
        If Me.txtRotFechaAtuador.Text.Length > 0 Then
            SubSetValue(15, CInt(Me.txtRotFechaAtuador.Text))
        End If
        ' High is the fallback, so it is written whenever neither Off nor Low is checked,
        ' including when no alarm-type option is checked at all.
        If Me.optAlarme1_Off.Checked Then
            SubSetValue(20, 0)      'Desabilitado
        ElseIf Me.optAlarme1_Low.Checked Then
            SubSetValue(20, 1)      'Low
        Else
            SubSetValue(20, 2)      'High
        End If
        If Me.txtAlarme1SP.Text.Length > 0 Then
            SubSetValue(21, CInt(Me.txtAlarme1SP.Text))
        End If
        If Me.txtHistereseAlarme1.Text.Length > 0 Then
            SubSetValue(22, CInt(Me.txtHistereseAlarme1.Text))
        End If
        If Me.optAlarme2_Off.Checked Then
            SubSetValue(23, 0)      'Desabilitado
        ElseIf Me.optAlarme2_Low.Checked Then
            SubSetValue(23, 1)      'Low
        Else
            SubSetValue(23, 2)      'High
        End If
        If Me.txtAlarme2SP.Text.Length > 0 Then
            SubSetValue(24, CInt(Me.txtAlarme2SP.Text))
        End If
        If Me.txtHistereseAlarme2.Text.Length > 0 Then
            SubSetValue(25, CInt(Me.txtHistereseAlarme2.Text))
        End If
        ' Offset 26 holds the device address taken from the Id box.
        If Me.txtId.Text.Length > 0 Then
            SubSetValue(26, CInt(Me.txtId.Text))
        End If
        ' This reads offset 27 into the text box, the opposite direction from the writes above; a
        ' missing row or a null makes FunIntGetValue return 0, which shows "4800", and any value
        ' other than 0 or 1 shows "19200".
        If (FunIntGetValue(27) = 0) Then
            Me.txtBR.Text = "4800"
        ElseIf (FunIntGetValue(27) = 1) Then
            Me.txtBR.Text = "9600"
        Else : Me.txtBR.Text = "19200"
        End If
        Dim lngIndex As String
        lngIndex = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        Dim subMeter As GraphicsServer.GSNet.Widgets.Meter
        Dim AgSubNeedleManSP As GraphicsServer.GSNet.Widgets.NeedleBase
        Dim AgSubNeedleManPV As GraphicsServer.GSNet.Widgets.NeedleBase
        ' Device 0 of the PV/SP widget must be a Meter for this cast to work; needle index 1 shows
        ' PV (offset 0) and needle index 0 shows SP (offset 2).
        subMeter = CType(VbWidgetPVSP.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
        AgSubNeedleManPV = CType(subMeter.NeedleList.Item(1), GraphicsServer.GSNet.Widgets.NeedleBase)
        AgSubNeedleManSP = CType(subMeter.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase)
        ' The needles are set before offset 2 may be rewritten below, so the SP needle shows the
        ' value stored before this call, not the local SP typed on this pass.
        AgSubNeedleManPV.Value = FunIntGetValue(0)
        AgSubNeedleManSP.Value = FunIntGetValue(2)

        ' Offset 2 is written only when remote SP is not selected; an empty local SP box then
        ' stores 0.
        If Not Me.optSPRemoto.Checked Then
            If Len(Me.txtAterarParaSPLocal.Text) > 0 Then
                SubSetValue(2, CInt(Me.txtAterarParaSPLocal.Text))
            Else
                SubSetValue(2, 0)
            End If
        End If
        Dim AgStoplightUp As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbUp As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightDown As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbDown As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightAlarme1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbAlarme1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightAlarme2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbAlarme2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightSpLocal As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbSpLocal As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightSpRemoto As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbSpRemoto As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightInputFreq As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbInputFreq As GraphicsServer.GSNet.Widgets.Bulb
        Dim AgStoplightInputAna As GraphicsServer.GSNet.Widgets.StopLight
        Dim AgBulbInputAna As GraphicsServer.GSNet.Widgets.Bulb

        ' Each indicator widget's first device is cast to StopLight and its first bulb is taken,
        ' so the designer must keep a StopLight at index 0 of each widget or the cast throws.
        AgStoplightUp = CType(VbWidgetUp.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbUp = CType(AgStoplightUp.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightDown = CType(VbWidgetDown.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbDown = CType(AgStoplightDown.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightAlarme1 = CType(VbWidgetAlarme1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbAlarme1 = CType(AgStoplightAlarme1.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightAlarme2 = CType(VbWidgetAlarme2.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbAlarme2 = CType(AgStoplightAlarme2.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightSpLocal = CType(VbWidgetSPLocal.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbSpLocal = CType(AgStoplightSpLocal.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightSpRemoto = CType(VbWidgetSPRemoto.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbSpRemoto = CType(AgStoplightSpRemoto.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightInputFreq = CType(VbWidgetPVFreq.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbInputFreq = CType(AgStoplightInputFreq.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        AgStoplightInputAna = CType(VbWidgetPVAna.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        AgBulbInputAna = CType(AgStoplightInputAna.BulbList.GetBulb(0), GraphicsServer.GSNet.Widgets.Bulb)
        Dim iMask As Integer
        Dim iSave As Integer
        iMask = 0

        ' Offset 3 is a bit word: bit 0 (1) is manual, bit 4 (16) is relay up and bit 5 (32) is
        ' relay down; each bit is set or cleared from its option, and the others pass through
        ' except where a mask clears them.
        iSave = FunIntGetValue(3)
        If Me.optManual.Checked Then
            iSave = iSave Or 1
        Else
            ' &HFFFE is the positive Integer 65534, so the masks also clear any bits above 15. For
            ' example, a stored 49 with Automatic and Up checked and Down unchecked gives 49 And
            ' 65534 = 48, then 48 Or 16 = 48, then 48 And 65503 = 16.
            iMask = &HFFFE
            iSave = iSave And iMask
        End If
        If Me.optUp.Checked Then
            iSave = iSave Or 16
        Else
            iMask = &HFFEF
            iSave = iSave And iMask
        End If
        If Me.optDown.Checked Then
            iSave = iSave Or 32
        Else
            iMask = &HFFDF
            iSave = iSave And iMask
        End If
        ' The word is built in a local and written once, so the row is updated a single time
        ' however many bits change.
        SubSetValue(3, iSave)

        Me.Refresh()

        gblnComesFromUpdPSM = False

    End Sub
    ''' <summary>
    ''' Returns the Valor column of the first row whose Offset matches, as an Integer; Funcao starts
    ''' at 0, so a missing row or a null Valor yields 0 and looks the same to the caller as a stored
    ''' 0.
    ''' </summary>
    Private Function FunIntGetValue(ByVal pintOffset As Integer) As Integer
        Dim dbsWork As DAO.Recordset
        Dim strSql As String
        Dim strWork As String
        Dim intWork As Integer
        Dim Funcao As Integer
        strSql = ""
        intWork = 0
        strWork = ""
        ' The offset is an Integer concatenated into the SQL, so the filter is always a plain
        ' number.
        strSql = "SELECT * FROM PSM750A_Config WHERE Offset = " & pintOffset & ";"
        dbsWork = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not dbsWork.EOF Then
            If (Not IsDBNull(dbsWork.Fields("Valor").Value)) Then
                Funcao = CInt(dbsWork.Fields("Valor").Value)
            End If
        End If
        ' The recordset is closed on every path that gets this far, before the value is returned.
        dbsWork.Close()
        Return Funcao
    End Function
    ''' <summary>
    ''' Overwrites Valor on the first row whose Offset matches; when no such row exists nothing is
    ''' written and no row is added, so unknown offsets are ignored without an error.
    ''' </summary>
    Private Sub SubSetValue(ByVal pintOffset As Integer, ByVal pintValor As Integer)
        Dim dbsWork As DAO.Recordset
        Dim strSql As String
        Dim strWork As String
        Dim intWork As Integer
        strSql = ""
        intWork = 0
        strWork = ""
        strSql = "SELECT * FROM PSM750A_Config WHERE Offset = " & pintOffset & ";"
        dbsWork = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not dbsWork.EOF Then
            ' DAO needs Edit before a field is assigned and Update afterwards; without Update the
            ' new value is dropped when the recordset closes.
            dbsWork.Edit()
            dbsWork.Fields("Valor").Value = pintValor
            dbsWork.Update()
        End If
        dbsWork.Close()
    End Sub
    ''' <summary>
    ''' The button caption doubles as the read state: caption string 77 means idle and string 127
    ''' means reading, so any caption other than string 77 takes the Else branch.
    ''' </summary>
    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
            cmdLeitura.Text = GetStrings(127 + gintLanguage)
            ' Send is disabled while reading so the form cannot send values at the same time as it
            ' is being refreshed from the device.
            Me.cmdEnviar.Enabled = False
            ' Sets only the gcstOLUpdateFormConfig bit; the And Not in the Else branch clears only
            ' that bit and leaves the other online-state flags as they were.
            gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateFormConfig
        Else
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            Me.cmdEnviar.Enabled = True
            gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateFormConfig
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The order is: stop polling, restore the menu and toolbar, clear the form-update bit, then
    ''' write the table, so the last write happens with reading already switched off.
    ''' </summary>
    Private Sub frmPSM750_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        gblnIsCommPolling.IsCommPoll = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateFormConfig
        Sub_UpdTablePSM750A()
    End Sub

    Private Sub frmPSM750_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (cmdLeitura.Text = GetStrings(127 + gintLanguage)) Then
        End If

    End Sub

    Private Sub frmPSM750_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Sets every caption from GetStrings using a base index plus gintLanguage, and resets button
    ''' visibility so that only Read and OK are shown and enabled.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmPSM750()

        Me.Text = GetStrings(300 + gintLanguage)
        Me.cmdEnviar.Visible = False
        Me.cmdCancelar.Visible = False
        Me.btnADLogger.Visible = False
        Me.cmdLeitura.Visible = True
        Me.cmdOk.Visible = True
        Me.cmdLeitura.Enabled = True
        Me.cmdOk.Enabled = True

        Me.tabEntradaPV.Text = GetStrings(301 + gintLanguage)
        Me.tabAtuadorSP.Text = GetStrings(302 + gintLanguage)
        Me.tabAlarmes.Text = GetStrings(32 + gintLanguage)
        Me.tabComm.Text = GetStrings(5 + gintLanguage)
        Me.tabMonitoracao.Text = GetStrings(31 + gintLanguage)
        Me.tabCalibracao.Text = GetStrings(236 + gintLanguage)

        '================
        'Tab de entrada
        '================
        Me.gbEnPV.Text = GetStrings(301 + gintLanguage)
        Me.optInputPVFreq.Text = GetStrings(303 + gintLanguage)
        Me.optInputPVAna.Text = GetStrings(304 + gintLanguage)
        Me.lblFiltroFreq.Text = GetStrings(305 + gintLanguage)
        Me.lblFrequenciaPV.Text = GetStrings(303 + gintLanguage)
        Me.lblRotMin.Text = GetStrings(306 + gintLanguage)
        Me.lblRotMax.Text = GetStrings(307 + gintLanguage)
        Me.lblZero_retrans.Text = GetStrings(308 + gintLanguage)
        Me.lblSpan_retrans.Text = GetStrings(309 + gintLanguage)
        Me.cmdEnviar.Text = GetStrings(78 + gintLanguage)
        ' The read button gets string 151 here, while cmdLeitura_Click compares against string 77,
        ' so unless these two texts match, the first click after this takes the Else branch.
        Me.cmdLeitura.Text = GetStrings(151 + gintLanguage)
        Me.cmdOk.Text = GetStrings(88 + gintLanguage)
        Me.cmdCancelar.Text = GetStrings(87 + gintLanguage)

        '================
        'Tab Atuador SP
        '================
        Me.gdbSelSP.Text = GetStrings(310 + gintLanguage)
        Me.optRemotoSP.Text = GetStrings(20 + gintLanguage)
        Me.optManualSP.Text = GetStrings(311 + gintLanguage)
        Me.lblRotMinAtuadorFechaSP.Text = GetStrings(312 + gintLanguage)
        Me.lblRotMaxAtuadoAbertoSP.Text = GetStrings(313 + gintLanguage)
        Me.lblTempExcursaoValSP.Text = GetStrings(314 + gintLanguage)
        Me.lblTempReleLig.Text = GetStrings(315 + gintLanguage)
        Me.lblTempReleDeslig.Text = GetStrings(316 + gintLanguage)
        Me.lblZonaMorta.Text = GetStrings(317 + gintLanguage)
        Me.LblRotProt.Text = GetStrings(318 + gintLanguage)
        Me.lblRotFechaAtuador.Text = GetStrings(319 + gintLanguage)

        '================
        'Tab de Alarmes
        '================
        Me.gdbAlarme1.Text = GetStrings(12 + gintLanguage)
        Me.gbTipoAlarme1.Text = GetStrings(125 + gintLanguage)
        Me.lblAlarme1histerese.Text = GetStrings(320 + gintLanguage)
        Me.gdbAlarme2.Text = GetStrings(13 + gintLanguage)
        Me.gbTipoAlarme2.Text = GetStrings(125 + gintLanguage)
        Me.lblAlarme2histerese.Text = GetStrings(320 + gintLanguage)

        '=========
        'Tab Comm
        '=========
        Me.lblAddress.Text = GetStrings(280 + gintLanguage) & ":"
        Me.lblBaudRate.Text = GetStrings(321 + gintLanguage)
        Me.lblParidade.Text = GetStrings(322 + gintLanguage)

        '=============
        'Tab de Monit
        '=============
        Me.gbAlterarSP.Text = GetStrings(323 + gintLanguage)
        Me.optSPLocal.Text = GetStrings(324 + gintLanguage)
        Me.optSPRemoto.Text = GetStrings(325 + gintLanguage)
        Me.cmdAlterarSp.Text = GetStrings(78 + gintLanguage)
        Me.gbAutManual.Text = GetStrings(326 + gintLanguage)
        Me.optAutomatico.Text = GetStrings(21 + gintLanguage)
        Me.optManual.Text = GetStrings(327 + gintLanguage)
        Me.gbReles.Text = GetStrings(328 + gintLanguage)
        Me.optUp.Text = GetStrings(329 + gintLanguage)
        Me.optDown.Text = GetStrings(330 + gintLanguage)
        Me.optParar.Text = GetStrings(127 + gintLanguage)
        Me.gbUp.Text = GetStrings(329 + gintLanguage)
        Me.gbDown.Text = GetStrings(330 + gintLanguage)
        Me.gbSPLocal.Text = GetStrings(324 + gintLanguage)
        Me.gbSPRemoto.Text = GetStrings(325 + gintLanguage)
        Me.gbAlarme1.Text = GetStrings(12 + gintLanguage)
        Me.gbAlarme2.Text = GetStrings(13 + gintLanguage)
        Me.gbPVFreq.Text = GetStrings(331 + gintLanguage)
        Me.gbPVAna.Text = GetStrings(332 + gintLanguage)

        Dim subMet As GraphicsServer.GSNet.Widgets.Meter
        Dim lblMin As GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim lblMax As GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        ' Border labels 3 and 4 of the meter must be the min and max labels in the designer order,
        ' because they are picked by index and cast directly.
        subMet = CType(VbWidgetPVSP.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
        lblMin = CType(subMet.BorderLabelList.Item(3), GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
        lblMax = CType(subMet.BorderLabelList.Item(4), GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
        lblMin.Text = GetStrings(333 + gintLanguage)
        lblMax.Text = GetStrings(334 + gintLanguage)

        '================
        'Tab de Calibracao
        '================
        Me.gbSenha.Text = GetStrings(335 + gintLanguage)
        Me.lblSenha.Text = GetStrings(234 + gintLanguage)
        Me.cmdConfSenha.Text = GetStrings(336 + gintLanguage)
        Me.gbCalibracao.Text = GetStrings(236 + gintLanguage)
        Me.lblZero_do_AD.Text = GetStrings(337 + gintLanguage)
        Me.lblSpan_do_AD.Text = GetStrings(338 + gintLanguage)
        Me.lblZero_do_AD1.Text = GetStrings(339 + gintLanguage)
        Me.lblSpan_do_AD1.Text = GetStrings(340 + gintLanguage)
        Me.lblZero_pwm.Text = GetStrings(341 + gintLanguage)
        Me.lblSpan_pwm.Text = GetStrings(342 + gintLanguage)
        Me.lblSetPoint.Text = GetStrings(343 + gintLanguage)
        Me.lblSetPoint1.Text = GetStrings(343 + gintLanguage)
        Me.lblPV.Text = GetStrings(344 + gintLanguage)
        Me.lblPV1.Text = GetStrings(344 + gintLanguage)
        Me.cmdSendZeroAD.Text = GetStrings(78 + gintLanguage)
        Me.cmdSendSpanAD.Text = GetStrings(78 + gintLanguage)
        Me.cmdSendZeroAD1.Text = GetStrings(78 + gintLanguage)
        Me.cmdSendSpanAD1.Text = GetStrings(78 + gintLanguage)
        Me.gdbSerial.Text = GetStrings(345 + gintLanguage)
        Me.cmdLerSerial.Text = GetStrings(77 + gintLanguage)
        Me.cmdEnviarSerial.Text = GetStrings(78 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Prepares the form for a session: stops the comm timer, sets its period, fills the fields,
    ''' sets the read button from the online state, and hides the password-protected groups.
    ''' </summary>
    Private Sub Sub_InicializaFormPSM750A()
        tmrComm.Enabled = False
        ' gsngMonitorPeriod is in seconds and Interval is in milliseconds, so a period of 0.5
        ' gives 500.
        tmrComm.Interval = gsngMonitorPeriod * 1000


        ' The flag pattern (False, True) is the reverse of the (True, False) pattern used in
        ' FormClosed, so opening and closing the form swap the menu and toolbar state.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call AtualizaCampos()
        ' A nonzero And result counts as True, so Read is enabled only when the gcstOnlineState
        ' bit is set.
        If (gintOnLineStatus And gcstOnlineState) Then
            Me.cmdLeitura.Enabled = True
        Else
            Me.cmdLeitura.Enabled = False
        End If
        ' Calibration and serial groups start hidden and gblnSenhaOk is reset, so the password has
        ' to be confirmed again every time the form is initialized.
        Me.gbCalibracao.Visible = False
        Me.gdbSerial.Visible = False
        gblnSenhaOk = False

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub optAlarme2_Off_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAlarme2_Off.CheckedChanged
        ' Reacting only when the control has focus skips changes made in code, for example while
        ' fields are filled, and the table is written only once a file has been opened or saved.
        If optAlarme2_Off.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which does the final table write, so OK needs no write of its
    ''' own.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub


    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        ' While a read is running (caption string 127) Cancel only shows a message and the form
        ' stays open.
        If cmdLeitura.Text = GetStrings(127 + gintLanguage) Then
            MsgBox(GetStrings(275 + gintLanguage), MsgBoxStyle.Information)
        Else : Me.Close()
        End If
    End Sub
End Class
