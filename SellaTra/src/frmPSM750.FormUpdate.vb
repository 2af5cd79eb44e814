' Loads the PSM750A values exposed by FunIntGetValue into this form's text boxes, radio buttons,
' meter, needles and indicator bulbs. On each tmrComm tick, the device is read with
' Sub_MonitoringReadPSM750A, then Mod_Funbool_UpdateUploadPSM750A runs, and then AtualizaCampos
' copies the indexed values onto the controls. funBlnUpdateFormPSM750A runs the same steps without
' the read and returns True only if none of them throws. Both paths then close frmPrgBar and hide
' status-bar panel 3. AtualizaCampos keeps gblnComesFromUpdPSM True while it writes controls and
' clears it on both its normal and its error exit.
Imports System.Threading
Imports GraphicsServer.GSNet.Widgets
Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form

#Region "Widget Controls"

#End Region

#Region "Code"

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabMonitoracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMonitoracao.Click

    End Sub
    '************************************************************
    'This code updates the Form and store it´s values to Mod_comms
    '************************************************************
    Private Sub tmrComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrComm.Tick
        ' timeStart and timeStop hold DateAndTime.Timer readings, which are seconds since midnight
        ' as Single, taken before and after the device read.
        Dim timeStart As Single
        Dim timeStop As Single
        timeStart = DateAndTime.Timer
        ' The read comes before the update and field refresh, so the controls show the values
        ' fetched on this tick.
        Sub_MonitoringReadPSM750A()
        timeStop = DateAndTime.Timer
        Mod_Funbool_UpdateUploadPSM750A()
        AtualizaCampos()
        Me.Refresh()
        ' The progress form and status panel are dismissed only after the fields are filled.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
    End Sub

    '************************************************************
    'This Function updates the HMI´s Form
    '************************************************************
    Public Function funBlnUpdateFormPSM750A() As Boolean
        Try
            ' The result starts as False, so an exception in any later step leaves False as the
            ' return value.
            funBlnUpdateFormPSM750A = False
            Mod_Funbool_UpdateUploadPSM750A()
            AtualizaCampos()
            Me.Refresh()
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            funBlnUpdateFormPSM750A = True
        Catch ex As Exception
            funBlnUpdateFormPSM750A = False
        End Try
    End Function

    Private Sub AtualizaCampos()
        ' Any runtime error jumps to SubErroHandler, and the controls after the failing line are
        ' left unchanged.
        On Error GoTo SubErroHandler
        gblnComesFromUpdPSM = True

        'Update of Form according to Mod_comms
        If FunIntGetValue(4) = 0 Then
            optInputPVFreq.Checked = True
        Else
            optInputPVAna.Checked = True
        End If

        ' Zero or negative values fall back to defaults. For example, 0 at index 17 shows a filter
        ' of 5, and 0 at index 6 shows a frequency of 5000. The integer reaches Text through
        ' implicit conversion.
        If FunIntGetValue(17) > 0 Then txtFiltroPV.Text = FunIntGetValue(17) Else txtFiltroPV.Text = 5
        If FunIntGetValue(6) > 0 Then txtFrequenciaPV.Text = FunIntGetValue(6) Else txtFrequenciaPV.Text = 5000


        txtRotMin.Text = FunIntGetValue(7)
        ' Here any value that is not positive, including negatives, is shown as 0.
        If FunIntGetValue(8) > 0 Then txtRotMax.Text = FunIntGetValue(8) Else txtRotMax.Text = 0


        If FunIntGetValue(18) > 0 Then txtZero_retrans.Text = FunIntGetValue(18) Else txtZero_retrans.Text = 0
        If FunIntGetValue(19) > 0 Then txtSpan_retrans.Text = FunIntGetValue(19) Else txtSpan_retrans.Text = 5000


        ' Index 5 drives two pairs of radio buttons at once. 0 selects remote in both pairs, and
        ' any other value selects local and manual.
        If FunIntGetValue(5) = 0 Then
            optRemotoSP.Checked = True
            optSPRemoto.Checked = True
        Else
            optSPLocal.Checked = True
            optManualSP.Checked = True
        End If

        ' Unlike the fields above, this test uses >= 0, so 0 is kept and only a negative value
        ' shows the 3000 default.
        If FunIntGetValue(9) >= 0 Then txtRotMinAtuadorFechaSP.Text = FunIntGetValue(9) Else txtRotMinAtuadorFechaSP.Text = 3000
        txtRotMaxAtuadorAbertoSP.Text = FunIntGetValue(10)

        txtTempExcursaoValSP.Text = FunIntGetValue(16)
        txtTempReleLig.Text = FunIntGetValue(13)
        txtTempReleDeslig.Text = FunIntGetValue(14)


        txtZonaMorta.Text = FunIntGetValue(11)
        txtRotProt.Text = FunIntGetValue(12)
        txtRotFechaAtuador.Text = FunIntGetValue(15)

        'ALARMES
        If FunIntGetValue(20) = 0 Then
            ' Alarm mode at index 20: 0 means Off, 1 means Low, and any other value means High.
            ' Index 23 follows the same pattern for alarm 2.
            optAlarme1_Off.Checked = True
        ElseIf FunIntGetValue(20) = 1 Then
            optAlarme1_Low.Checked = True
        Else
            optAlarme1_High.Checked = True
        End If
        txtAlarme1SP.Text = FunIntGetValue(21)
        txtHistereseAlarme1.Text = FunIntGetValue(22)

        If FunIntGetValue(23) = 0 Then
            optAlarme2_Off.Checked = True
        ElseIf FunIntGetValue(23) = 1 Then
            optAlarme2_Low.Checked = True
        Else
            optAlarme2_High.Checked = True
        End If
        txtAlarme2SP.Text = FunIntGetValue(24)
        txtHistereseAlarme2.Text = FunIntGetValue(25)

        txtId.Text = (FunIntGetValue(26))

        ' The baud-rate code at index 27 maps 0 to 4800 and 1 to 9600; every other value shows
        ' 19200.
        If FunIntGetValue(27) = 0 Then
            txtBR.Text = "4800"
        ElseIf FunIntGetValue(27) = 1 Then
            txtBR.Text = "9600"

        Else
            txtBR.Text = "19200"
        End If

        Dim selectedDevName As [String] = VbWidgetPVSP.Widget.DeviceList.GetDevice(0).DeviceName
        Dim SPLocal As StopLight
        Dim PVFreq As StopLight
        Dim SPRemoto As StopLight
        Dim PVAna As StopLight
        Dim Alarme1 As StopLight
        Dim Alarme2 As StopLight
        Dim VbWidgetUp1 As StopLight
        Dim VbWidgetDown1 As StopLight

        Dim bulbSPLocal As Bulb
        Dim bulbPVFreq As Bulb
        Dim bulbSPRemoto As Bulb
        Dim bulbPVAna As Bulb
        Dim bulbAlarme1 As Bulb
        Dim bulbAlarme2 As Bulb
        Dim bulbUp As Bulb
        Dim bulbDown As Bulb

        Dim VbMeterDev1 As Meter
        ' The first device of VbWidgetPVSP is used as a Meter. Needle list item 1 shows the PV
        ' (index 0) and item 0 shows the setpoint (index 2).
        VbMeterDev1 = VbWidgetPVSP.Widget.DeviceList.GetDevice(0)
        Dim VbNeedle1 As NeedleBase
        Dim vbNeedle2 As NeedleBase
        VbNeedle1 = VbMeterDev1.NeedleList.Item(1)
        vbNeedle2 = VbMeterDev1.NeedleList.Item(0)
        Dim VbMeterZone1 As MeterZone
        Dim vbMeterZone2 As MeterZone
        Dim VbMeterZone3 As MeterZone
        VbMeterZone1 = VbMeterDev1.MeterZoneList.Item(0)
        vbMeterZone2 = VbMeterDev1.MeterZoneList.Item(1)
        VbMeterZone3 = VbMeterDev1.MeterZoneList.Item(2)
        ' The three zones split the scale at indexes 7, 9, 10 and 8, and the same 7 and 8 are the
        ' scale's minimum and maximum. For example, 0, 300, 1500 and 1800 give zones 0–300,
        ' 300–1500 and 1500–1800.
        VbMeterZone1.ValueStart = FunIntGetValue(7)
        VbMeterZone1.ValueEnd = FunIntGetValue(9)
        vbMeterZone2.ValueStart = FunIntGetValue(9)
        vbMeterZone2.ValueEnd = FunIntGetValue(10)
        VbMeterZone3.ValueStart = FunIntGetValue(10)
        VbMeterZone3.ValueEnd = FunIntGetValue(8)
        VbMeterDev1.ScaleValueMin = FunIntGetValue(7)
        VbMeterDev1.ScaleValueMax = FunIntGetValue(8)


        VbNeedle1.Value = FunIntGetValue(0)
        If VbNeedle1.Value = 0.0# Then
            VbNeedle1.Value = 0.0#
        End If
        vbNeedle2.Value = FunIntGetValue(2)

        ' The local setpoint box can be edited only when local SP is selected. Otherwise it shows
        ' the current setpoint from index 2, is read-only, and its change button is disabled.
        If optSPLocal.Checked Then
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        Else
            txtAterarParaSPLocal.Text = FunIntGetValue(2)
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False

        End If

        'Setting Up/Down stop lights
        VbWidgetUp1 = VbWidgetUp.Widget.DeviceList.Item(0)
        bulbUp = VbWidgetUp1.BulbList.GetBulb(0)

        VbWidgetDown1 = VbWidgetDown.Widget.DeviceList.Item(0)
        bulbDown = VbWidgetDown1.BulbList.GetBulb(0)

        Alarme1 = VbWidgetAlarme1.Widget.DeviceList.Item(0)
        bulbAlarme1 = Alarme1.BulbList.GetBulb(0)

        Alarme2 = VbWidgetAlarme2.Widget.DeviceList.Item(0)
        bulbAlarme2 = Alarme2.BulbList.GetBulb(0)

        ' Index 3 is a status bit field: &H100 lights Up, &H200 lights Down, &H400 lights alarm 1
        ' and &H800 lights alarm 2. For example, &H500 lights Up and alarm 1 only.
        If (FunIntGetValue(3) And &H100) = &H100 Then
            bulbUp.IsActive = True
        Else
            bulbUp.IsActive = False
        End If

        If (FunIntGetValue(3) And &H200) = &H200 Then
            bulbDown.IsActive = True
        Else
            bulbDown.IsActive = False
        End If

        If (FunIntGetValue(3) And &H400) = &H400 Then
            bulbAlarme1.IsActive = True
        Else
            bulbAlarme1.IsActive = False
        End If

        If (FunIntGetValue(3) And &H800) = &H800 Then
            bulbAlarme2.IsActive = True
        Else
            bulbAlarme2.IsActive = False
        End If

        ' Bit &H1 selects manual mode and enables the relay group box. Bit &H10 selects Up and
        ' &H20 selects Down, and Down wins when both are set because it unchecks optUp. With
        ' neither bit set, Stop is selected. For example, &H31 gives manual, relays enabled and
        ' Down.
        If (FunIntGetValue(3) And &H1) = &H1 Then
            optManual.Checked = True
            gbReles.Enabled = True
        Else
            optAutomatico.Checked = True
            gbReles.Enabled = False
        End If
        If (FunIntGetValue(3) And &H10) = &H10 Then
            optUp.Checked = True
        End If
        If (FunIntGetValue(3) And &H20) = &H20 Then
            optDown.Checked = True
            optUp.Checked = False
        End If
        If ((FunIntGetValue(3) And &H10) = 0) And ((FunIntGetValue(3) And &H20) = 0) Then
            optParar.Checked = True
        End If

        SPLocal = VbWidgetSPLocal.Widget.DeviceList.Item(0)
        bulbSPLocal = SPLocal.BulbList.GetBulb(0)

        SPRemoto = VbWidgetSPRemoto.Widget.DeviceList.Item(0)
        bulbSPRemoto = SPRemoto.BulbList.GetBulb(0)

        ' The SP bulbs follow index 5 the same way the radio buttons do: 0 lights remote, and any
        ' other value lights local.
        If FunIntGetValue(5) = 0 Then
            bulbSPRemoto.IsActive = True
            bulbSPLocal.IsActive = False
        Else
            bulbSPRemoto.IsActive = False
            bulbSPLocal.IsActive = True
        End If

        PVFreq = VbWidgetPVFreq.Widget.DeviceList.Item(0)
        bulbPVFreq = PVFreq.BulbList.GetBulb(0)

        PVAna = VbWidgetPVAna.Widget.DeviceList.Item(0)
        bulbPVAna = PVAna.BulbList.GetBulb(0)

        ' The PV source bulbs follow index 4: 0 lights frequency input, and any other value lights
        ' analog input.
        If FunIntGetValue(4) = 0 Then
            bulbPVFreq.IsActive = True
            bulbPVAna.IsActive = False
        Else
            bulbPVFreq.IsActive = False
            bulbPVAna.IsActive = True
        End If

        'The radiobuttons must be the same cause the code purpose is to be the same for both
        'softwares. LocalSP and RemotoSP the same with localPV adn Remote PV
        If FunIntGetValue(5) = 0 Then
            optSPRemoto.Checked = True
            optSPLocal.Checked = False


        Else
            optSPLocal.Checked = True
            optSPRemoto.Checked = False
        End If

        ' Calibration, PWM, setpoint and PV fields are filled only when gblnSenhaOk is True;
        ' otherwise they keep whatever text they already had.
        If gblnSenhaOk Then
            txtZero_do_AD.Text = FunIntGetValue(29)
            txtSpan_do_AD.Text = FunIntGetValue(30)
            txtZero_do_AD1.Text = FunIntGetValue(31)
            txtSpan_do_AD1.Text = FunIntGetValue(32)

            txtZero_pwm.Text = FunIntGetValue(33)
            txtSpan_pwm.Text = FunIntGetValue(34)
            txtSetPoint.Text = FunIntGetValue(2)
            txtSetPoint1.Text = FunIntGetValue(2)

            txtPV.Text = FunIntGetValue(0)
            txtPV1.Text = FunIntGetValue(0)
        End If

        Me.Refresh()

        ' The flag is cleared before Exit Sub, so a normal exit never reaches the handler.
        gblnComesFromUpdPSM = False
        Exit Sub

SubErroHandler:
        ' The error path also clears the flag, then shows Err.Description in a critical message
        ' box instead of throwing to the caller.
        gblnComesFromUpdPSM = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

#End Region

End Class
