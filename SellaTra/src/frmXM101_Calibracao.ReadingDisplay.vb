' Runs the calibration screen's reading display and command queueing, and ends by writing the
' results to a log. SubAtualizaValorCalib takes an index, a reading in hundredths and a raw AD
' count. It shows them in the text box that matches the index and colours each box DefColorOK or
' DefColorError against a fixed tolerance. The button handlers do not talk to the device; each one
' appends a calibration command to the shared gAsyncCmmdSend array. passDataADLogger runs once the
' twenty zero, span and correction boxes hold values. It relies on the colours set earlier to
' decide between VERDE and VERMELHO, and passes everything to frmADLogger.XM101_ADLog.
Imports DevExpress.XtraEditors.DXErrorProvider


Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers the twenty calibration results shown on the form, asks the operator to confirm the
    ''' outcome and sends the values to the logger. It does nothing at all unless every one of those
    ''' boxes has text.
    ''' </summary>
    Private Sub passDataADLogger()


        ' Every field listed here must be non-empty. If even one box is blank, the whole method is
        ' skipped silently: there is no prompt and nothing is logged. Because plain And is used,
        ' every Text property is read, even after one of them is found empty.
        If txtZero10V.Text <> "" And _
           txtZero5V.Text <> "" And _
           txtZero150mV.Text <> "" And _
           txtZero75mV.Text <> "" And _
           txtZero35mV.Text <> "" And _
           txtCorr20mA.Text <> "" And _
           txtZero250Vcc.Text <> "" And _
           txtZero5Aca.Text <> "" And _
           txtSpanAD10V.Text <> "" And _
           txtSpanAD5V.Text <> "" And _
           txtSpanAD35mV.Text <> "" And _
           txtSpanAD75mV.Text <> "" And _
           txtCorrPT100_20mA.Text <> "" And _
           txtZeroPT100AD_75mA.Text <> "" And _
           txtSpanPT100_AD75mV.Text <> "" And _
           txtZero250Vca.Text <> "" And _
           txtSpan250Vca_AD.Text <> "" And _
           txtSpan5Aca_AD.Text <> "" And _
            txtSpanS1AnaCorrenteAD.Text <> "" And _
            txtSpanS2AnaCorrenteAD.Text <> "" Then


            Dim ValidacaoTotal As Integer
            Dim lannetorTipoLeitura As System.Windows.Forms.DialogResult

            lannetorTipoLeitura = New System.Windows.Forms.DialogResult
            ' The operator's answer becomes the validation flag sent to the log. Yes gives 1
            ' (calibrated), No gives 0 (faulty). Cancel leaves the method before any value is
            ' converted or logged, so the run can be finished or the serial corrected first.
            lannetorTipoLeitura = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                                "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                                "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                                "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                                "não registrar valores ainda.", _
                                                "Atenção", _
                                                MessageBoxButtons.YesNoCancel, _
                                                MessageBoxIcon.Question)

            If lannetorTipoLeitura = Windows.Forms.DialogResult.Yes Then
                ValidacaoTotal = 1
            ElseIf lannetorTipoLeitura = Windows.Forms.DialogResult.No Then
                ValidacaoTotal = 0
            ElseIf lannetorTipoLeitura = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If


            Dim Resultado As String
            Dim llongZero10V As Integer
            Dim llongZero5V As Integer
            Dim llongZero150mV As Integer
            Dim llongZero75mV As Integer
            Dim llongZero35mV As Integer
            Dim llongZero20mA As Integer
            Dim llongZero250Vcc As Integer
            Dim llongZero5Aca As Integer
            Dim llongSpanAD10V As Integer
            Dim llongSpanAD5V As Integer
            Dim llongSpanAD35mV As Integer
            Dim llongSpanAD75mV As Integer
            Dim llongCorrPT100_20mA As Integer
            Dim llongZeroPT100AD_75mA As Integer
            Dim llongSpanPT100_AD75mV As Integer
            Dim llongZero250Vca As Integer
            Dim llongSpan250Vca_AD As Integer
            Dim llongSpan5Aca_AD As Integer
            Dim llongSpanS1AnaCorrenteAD As Integer
            Dim llongSpanS2AnaCorrenteAD As Integer

            Dim lstrFWVersion As String
            Dim lstrSWVersion As String

            ' Each Text is converted implicitly to Integer. Text that is not numeric throws at
            ' this point, before anything is logged. Boxes that hold a reading divided by 100,
            ' such as txtCorr20mA, are rounded to a whole number. For example, "20.01" becomes 20.
            llongZero10V = txtZero10V.Text
            llongZero5V = txtZero5V.Text
            llongZero150mV = txtZero150mV.Text
            llongZero75mV = txtZero75mV.Text
            llongZero35mV = txtZero35mV.Text
            llongZero20mA = txtCorr20mA.Text
            llongZero250Vcc = txtZero250Vcc.Text
            llongZero5Aca = txtZero5Aca.Text
            llongSpanAD10V = txtSpanAD10V.Text
            llongSpanAD5V = txtSpanAD5V.Text
            llongSpanAD35mV = txtSpanAD35mV.Text
            llongSpanAD75mV = txtSpanAD75mV.Text
            llongCorrPT100_20mA = txtCorrPT100_20mA.Text
            llongZeroPT100AD_75mA = txtZeroPT100AD_75mA.Text
            llongSpanPT100_AD75mV = txtSpanPT100_AD75mV.Text
            llongZero250Vca = txtZero250Vca.Text
            llongSpan250Vca_AD = txtSpan250Vca_AD.Text
            llongSpan5Aca_AD = txtSpan5Aca_AD.Text
            llongSpanS1AnaCorrenteAD = txtSpanS1AnaCorrenteAD.Text
            llongSpanS2AnaCorrenteAD = txtSpanS2AnaCorrenteAD.Text

            Dim lbytFirmDia As Integer
            Dim lbytFirmMes As Integer
            Dim lbytFirmAno As Integer

            'pega dia, mês e ano do firmware
            If Not FunGetFirmwareVersion(lbytFirmDia,
                    lbytFirmMes,
                    lbytFirmAno) Then

                ' The firmware day, month and year are joined with dots, so 5, 3 and 21 give
                ' "5.3.21". This happens only when FunGetFirmwareVersion returns False; when it
                ' returns True, an empty string is logged instead.
                lstrFWVersion = lbytFirmDia & "." & lbytFirmMes & "." & lbytFirmAno
            Else
                lstrFWVersion = ""
            End If


            lstrSWVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

     
            ' The verdict depends only on background colours that SubAtualizaValorCalib set
            ' earlier. The result is VERDE only if all twenty of the same boxes checked above are
            ' DefColorOK. A single red box, or a box whose colour was never set by a reading,
            ' gives VERMELHO.
            If txtZero10V.BackColor = DefColorOK And _
                txtZero5V.BackColor = DefColorOK And _
                txtZero150mV.BackColor = DefColorOK And _
                txtZero75mV.BackColor = DefColorOK And _
                txtZero35mV.BackColor = DefColorOK And _
                txtCorr20mA.BackColor = DefColorOK And _
                txtZero250Vcc.BackColor = DefColorOK And _
                txtZero5Aca.BackColor = DefColorOK And _
                txtSpanAD10V.BackColor = DefColorOK And _
                txtSpanAD5V.BackColor = DefColorOK And _
                txtSpanAD35mV.BackColor = DefColorOK And _
                txtSpanAD75mV.BackColor = DefColorOK And _
                txtCorrPT100_20mA.BackColor = DefColorOK And _
                txtZeroPT100AD_75mA.BackColor = DefColorOK And _
                txtSpanPT100_AD75mV.BackColor = DefColorOK And _
                txtZero250Vca.BackColor = DefColorOK And _
                txtSpan250Vca_AD.BackColor = DefColorOK And _
                txtSpan5Aca_AD.BackColor = DefColorOK And _
                txtSpanS1AnaCorrenteAD.BackColor = DefColorOK And _
                txtSpanS2AnaCorrenteAD.BackColor = DefColorOK Then


                Resultado = "VERDE"
            Else
                Resultado = "VERMELHO"
            End If

            Dim llongID As Integer
            Dim lstrNomeEquip As String

            ' ID and name are reset before the lookup, so 0 and an empty name go forward if
            ' Sub_GetIDandNomeEqui leaves them unchanged.
            llongID = 0
            lstrNomeEquip = ""

            Sub_GetIDandNomeEqui(llongID, lstrNomeEquip)

            ' The order of the arguments must match XM101_ADLog's parameter list: ID, serial from
            ' nUDSerial, operator flag, colour verdict, the twenty values in the order declared
            ' above, then the firmware and software versions.
            Call frmADLogger.XM101_ADLog(llongID, _
                                        nUDSerial.Value, _
                                        ValidacaoTotal, _
                                        Resultado, _
                                        llongZero10V, _
                                        llongZero5V, _
                                        llongZero150mV, _
                                        llongZero75mV, _
                                        llongZero35mV, _
                                        llongZero20mA, _
                                        llongZero250Vcc, _
                                        llongZero5Aca, _
                                        llongSpanAD10V, _
                                        llongSpanAD5V, _
                                        llongSpanAD35mV, _
                                        llongSpanAD75mV, _
                                        llongCorrPT100_20mA, _
                                        llongZeroPT100AD_75mA, _
                                        llongSpanPT100_AD75mV, _
                                        llongZero250Vca, _
                                        llongSpan250Vca_AD, _
                                        llongSpan5Aca_AD, _
                                        llongSpanS1AnaCorrenteAD, _
                                        llongSpanS2AnaCorrenteAD, _
                                            lstrFWVersion, _
                                        lstrSWVersion)
        End If

    End Sub

    ''' <summary>
    ''' Shows one calibration reading and marks it as in or out of tolerance. pintIndex chooses the
    ''' channel. pintValor is the measured value in hundredths, and pintValorAD is the raw converter
    ''' count. Most channels compare both values. The display box is red when the value differs from
    ''' its target by more than the channel's tolerance. The AD box is red when the count is outside
    ''' an inclusive window. Indices that are not handled change nothing.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim lboolResult As Boolean
        Dim lfltDivergencia As Single

        Dim llongID As Integer
        Dim lstrNomeEquip As String

        ' The divergence starts at zero. Any index that no Select branch handles therefore reaches
        ' the checks after the Select with a divergence of 0.
        lfltDivergencia = 0
        llongID = 0
        lstrNomeEquip = ""

        ' The equipment ID fetched here is used only in case 3, to choose the 75 mV target.
        Sub_GetIDandNomeEqui(llongID, lstrNomeEquip)

        Dim lintFWDia As Integer
        Dim lintFWMes As Integer
        Dim lintFWAno As Integer

        ' The firmware date is read on every call, but neither the result nor the day, month and
        ' year affect anything this method displays.
        lboolResult = FunGetFirmwareVersion(lintFWDia, lintFWMes, lintFWAno)

        Dim llngdummy1 As Integer
        Dim llngdummy2 As Integer

        Select Case pintIndex
            Case 1 'Ganho, Span, 10 V DC
                ' Readings arrive in hundredths of the unit. For example, 1003 shows as 10.03,
                ' giving a divergence of -0.03, which is inside ±0.05. Results right at ±0.05 are
                ' accepted too.
                lfltDivergencia = 10 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = pintValor / 100

                ' The AD window is inclusive at both ends. With these limits, 60895 and 61338 are
                ' green, while 60894 and 61339 are red.
                If pintValorAD < 60895 Or pintValorAD > 61338 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD
            ' The 250 V DC span uses the same ±0.05 check as case 1. For example, 25004 shows as
            ' 250.04, giving a divergence of -0.04, which is green. Its AD window of 29000 to
            ' 32700 is shared by several other channels below.
            Case 2 'Ganho, Span, 250 V DC
                lfltDivergencia = 250 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan250Vcc.BackColor = DefColorError
                Else
                    txtSpan250Vcc.BackColor = DefColorOK
                End If
                txtSpan250Vcc.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan250Vcc_AD.BackColor = DefColorError
                Else
                    txtSpan250Vcc_AD.BackColor = DefColorOK
                End If
                txtSpan250Vcc_AD.Text = pintValorAD
            Case 3 'Ganho, Span, 75 mV DC
                ' An equipment ID of 1 is checked against an 88 target, and every other ID against
                ' 75. For example, with ID 1, a reading of 8803 gives a divergence of -0.03, which
                ' is green. With ID 5, the same reading gives 75 - 88.03 = -13.03, which is red.
                If llongID = 1 Then
                    lfltDivergencia = 88 - (pintValor / 100)
                ElseIf llongID = 5 Or llongID = 6 Then
                    lfltDivergencia = 75 - (pintValor / 100)
                Else
                    lfltDivergencia = 75 - (pintValor / 100)
                End If

                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan75mV.BackColor = DefColorError
                Else
                    txtSpan75mV.BackColor = DefColorOK
                End If
                txtSpan75mV.Text = pintValor / 100

                If pintValorAD < 61425 Or pintValorAD > 61461 Then
                    txtSpanAD75mV.BackColor = DefColorError
                Else
                    txtSpanAD75mV.BackColor = DefColorOK
                End If
                txtSpanAD75mV.Text = pintValorAD

            Case 4 'Ganho, Span, 35 mV DC
                lfltDivergencia = 35 - (pintValor / 100)
                ' This channel's tolerance is tighter, at ±0.03. For example, 3504 shows as 35.04,
                ' giving a divergence of -0.04, which is red.
                If lfltDivergencia > 0.03 Or lfltDivergencia < -0.03 Then
                    txtSpan35mV.BackColor = DefColorError
                Else
                    txtSpan35mV.BackColor = DefColorOK
                End If
                txtSpan35mV.Text = pintValor / 100

                If pintValorAD < 57329 Or pintValorAD > 57387 Then
                    txtSpanAD35mV.BackColor = DefColorError
                Else
                    txtSpanAD35mV.BackColor = DefColorOK
                End If
                txtSpanAD35mV.Text = pintValorAD
            Case 5 'ganho, Span, 5 V DC
                lfltDivergencia = 5 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = pintValor / 100

                If pintValorAD < 60892 Or pintValorAD > 61334 Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD
            Case 6 'Ganho, Span, 250 V CA
                lfltDivergencia = 250 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan250Vca.BackColor = DefColorError
                Else
                    txtSpan250Vca.BackColor = DefColorOK
                End If
                txtSpan250Vca.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan250Vca_AD.BackColor = DefColorError
                Else
                    txtSpan250Vca_AD.BackColor = DefColorOK
                End If
                txtSpan250Vca_AD.Text = pintValorAD
            Case 7 'Ganho correção fonte auxiliar do equipamento para 20 mA DC ou 11.7 mA DC (Versao 323)
                ' Only the displayed value is checked here: 20 ± 0.05. This branch has no AD box
                ' to update.
                lfltDivergencia = 20 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtCorrPT100_20mA.BackColor = DefColorError
                Else
                    txtCorrPT100_20mA.BackColor = DefColorOK
                End If
                txtCorrPT100_20mA.Text = pintValor / 100
            Case 8 'Ganho Span de 150mV positivo
                lfltDivergencia = 150 - (pintValor / 100)
                ' The 150 mV span is the strictest channel, at ±0.02. For example, 15003 shows as
                ' 150.03 and is marked red.
                If lfltDivergencia > 0.02 Or lfltDivergencia < -0.02 Then
                    txtSpan150mV.BackColor = DefColorError
                Else
                    txtSpan150mV.BackColor = DefColorOK
                End If
                txtSpan150mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD150mV.BackColor = DefColorError
                Else
                    txtSpanAD150mV.BackColor = DefColorOK
                End If
                txtSpanAD150mV.Text = pintValorAD
            Case 9 '800°C PT100 no software
                ' The target is 800 with ±0.05. For example, 80004 shows as 800.04 and is green,
                ' while 80006 shows as 800.06 and is red. Only the displayed value is checked.
                lfltDivergencia = 800 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtPT100_800C.BackColor = DefColorError
                Else
                    txtPT100_800C.BackColor = DefColorOK
                End If
                txtPT100_800C.Text = pintValor / 100
            Case 10 ' Ganho, Span, 5 Arms CA
                lfltDivergencia = 5 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpan5Aca.BackColor = DefColorError
                Else
                    txtSpan5Aca.BackColor = DefColorOK
                End If
                txtSpan5Aca.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpan5Aca_AD.BackColor = DefColorError
                Else
                    txtSpan5Aca_AD.BackColor = DefColorOK
                End If
                txtSpan5Aca_AD.Text = pintValorAD

            Case 11 'sensor 1 ganho
                ' For sensor 1 and sensor 2 voltage, the value is only displayed, with no
                ' tolerance colour. Only the AD count is judged, against 58000 to 65000.
                txtSpanS1AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS1AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaTensaoAD.Text = pintValorAD
            Case 12 'sensor 1 ganho
                ' Unlike the other channels, the sensor current values are shown as received, not
                ' divided by 100.
                txtSpanS1AnaCorrente.Text = pintValor
                If pintValorAD < 0 Or pintValorAD > 2 Then
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS1AnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanS1AnaCorrenteAD.Text = pintValorAD

            Case 13 'sensor 2 ganho
                txtSpanS2AnaTensao.Text = pintValor / 100
                If pintValorAD < 58000 Or pintValorAD > 65000 Then
                    txtSpanS2AnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanS2AnaTensaoAD.Text = pintValorAD
            Case 14 'sensor 2 ganho
                txtSpanS2AnaCorrente.Text = pintValor
                ' Sensor 2 current accepts AD counts 1 to 3. Sensor 1, in case 12, accepts 0 to 2.
                If pintValorAD < 1 Or pintValorAD > 3 Then
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanS2AnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanS2AnaCorrenteAD.Text = pintValorAD

            Case 30 'pt100 e 4-20mA  - ZERO (versao 323 com placa auxiliar de 0-10V 0.25% ou 4-20mA 0.05%)
                ' The count is read as a signed 16-bit number. Values from 32768 upward become
                ' negative, so 65526 gives (65536 - 65526) * -1 = -10. This lets a zero reading
                ' that is slightly below zero be judged by its size.
                If pintValorAD >= 32768 Then 'série 2
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                ' After the sign conversion, a zero is accepted within ±100 counts. For example,
                ' -10 is green, while 65400, which becomes -136, is red.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100_75mA.Text = pintValorAD
            Case 31 'pt100 (versao 323 com pl aux. de 0-10V 0.25% ou 4-20mA 0.05%)
                ' The PT100 span here targets 70, even though the box names mention 75 mV. For
                ' example, 7004 shows as 70.04 and is green.
                lfltDivergencia = 70 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpanPT100_75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_75mV.Text = pintValor / 100

                If pintValorAD < 43171 Or pintValorAD > 43334 Then
                    txtSpanPT100_AD75mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD75mV.Text = pintValorAD
            ' This is the same signed zero check as case 30, but the result goes to
            ' txtZeroPT100AD_75mA. That field is one of the twenty that passDataADLogger requires
            ' and checks for colour.
            Case 32 'pt100 BAIXA E (4-20mA)- ZERO (versao 323 com pl aux. de 0-10V 0.25% ou 4-20mA 0.05%)
                If pintValorAD >= 32768 Then 'série 2
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_75mA.BackColor = DefColorError
                Else
                    txtZeroPT100AD_75mA.BackColor = DefColorOK
                End If
                txtZeroPT100AD_75mA.Text = pintValorAD
            Case 33 'pt100 baixa e (versao 323)
                lfltDivergencia = 35 - (pintValor / 100)
                If lfltDivergencia > 0.05F Or lfltDivergencia < -0.05F Then
                    txtSpanPT100_35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_35mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD35mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD35mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD35mV.Text = pintValorAD
        End Select

        ' No Select branch handles index 50 or 51, so lfltDivergencia is still 0 here. For those
        ' two indices the display box is always set to DefColorOK, and only the AD count can turn
        ' anything red.
        If pintIndex = 50 Then
            If lfltDivergencia > 0.05 Or lfltDivergencia < -0.05 Then
                txtZeroPT100_75mA.BackColor = DefColorError
            Else
                txtZeroPT100_75mA.BackColor = DefColorOK
            End If
            txtZeroPT100_75mA.Text = pintValor / 100

            ' Index 50 uses a narrow absolute window of 2862 to 2883 on the same AD box that cases
            ' 32 and 66 fill with a signed zero.
            If pintValorAD < 2862 Or pintValorAD > 2883 Then
                txtZeroPT100AD_75mA.BackColor = DefColorError
            Else
                txtZeroPT100AD_75mA.BackColor = DefColorOK
            End If
            txtZeroPT100AD_75mA.Text = pintValorAD
        ElseIf pintIndex = 51 Then
            If lfltDivergencia > 0.05 Or lfltDivergencia < -0.05 Then
                txtZeroPT100_35mA.BackColor = DefColorError
            Else
                txtZeroPT100_35mA.BackColor = DefColorOK
            End If
            txtZeroPT100_35mA.Text = pintValor / 100

            If pintValorAD < 29000 Or pintValorAD > 32700 Then
                txtZeroPT100_AD35mA.BackColor = DefColorError
            Else
                txtZeroPT100_AD35mA.BackColor = DefColorOK
            End If
            txtZeroPT100_AD35mA.Text = pintValorAD
        ElseIf pintIndex = 66 Then
            ' Index 66 repeats case 32 exactly: a signed 16-bit conversion, then ±100 counts,
            ' written to txtZeroPT100AD_75mA.
            If pintValorAD >= 32768 Then 'série 2
                pintValorAD = (65536 - pintValorAD) * -1
            End If
            If pintValorAD < -100 Or pintValorAD > 100 Then
                txtZeroPT100AD_75mA.BackColor = DefColorError
            Else
                txtZeroPT100AD_75mA.BackColor = DefColorOK
            End If
            txtZeroPT100AD_75mA.Text = pintValorAD
        End If

    End Sub

    ''' <summary>
    ''' Queues the calibration "zero" command. Nothing is queued while the online status bit is
    ''' clear, and the click then has no visible effect.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click
        Dim llngQtdeDados As Long
        Dim strtempBuffer As String
        llngQtdeDados = 0
        strtempBuffer = ""

        ' The command is queued only when the gcstOnlineState bit is set in gintOnLineStatus.
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then '1 = CLP online e conectado
            'dimensiona a matriz de valores de resposta
            llngQtdeDados = UBound(gAsyncCmmdSend) + 1
            ' Grows the shared queue by one slot and keeps earlier entries. The new command is
            ' written to that last index, so entries stay in the order they were clicked.
            ReDim Preserve gAsyncCmmdSend(llngQtdeDados)


            ' The frame is built as one character each: the device ID, "@", the high and low bytes
            ' of gintSenhaCalibXM101, a command byte (1 for zero), then three zero bytes. For
            ' example, a password of 1000 splits into 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            strtempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(&H1) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(llngQtdeDados).Buffer = strtempBuffer
            ' Each queued calibration command carries a TimeOut of 1000 and a CommandIndex, which
            ' tells the response handling which calibration step this entry is.
            gAsyncCmmdSend(llngQtdeDados).TimeOut = 1000
            gAsyncCmmdSend(llngQtdeDados).CommandIndex = gcstAsyncOLSendCalibXM101Zero
        End If
    End Sub


    ''' <summary>
    ''' Queues the 10 V span command. It uses the same online check, queue growth and frame layout
    ''' as cmdZero_Click, with command byte 7.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim llngQtdeDados As Long
        Dim strtempBuffer As String
        llngQtdeDados = 0
        strtempBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then '1 = CLP online e conectado
            'dimensiona a matriz de valores de resposta
            llngQtdeDados = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(llngQtdeDados)


            strtempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(&H7) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(llngQtdeDados).Buffer = strtempBuffer
            gAsyncCmmdSend(llngQtdeDados).TimeOut = 1000
            gAsyncCmmdSend(llngQtdeDados).CommandIndex = gcstAsyncOLSendCalibXM101Span10V
        End If
    End Sub

    ''' <summary>
    ''' Queues the 5 V span command with command byte 8. The rest is as in cmdZero_Click.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click
        Dim llngQtdeDados As Long
        Dim strtempBuffer As String
        llngQtdeDados = 0
        strtempBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then '1 = CLP online e conectado
            'dimensiona a matriz de valores de resposta
            llngQtdeDados = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(llngQtdeDados)


            strtempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM101 \ 256) & Chr(gintSenhaCalibXM101 Mod 256) & Chr(&H8) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(llngQtdeDados).Buffer = strtempBuffer
            gAsyncCmmdSend(llngQtdeDados).TimeOut = 1000
            gAsyncCmmdSend(llngQtdeDados).CommandIndex = gcstAsyncOLSendCalibXM101Span5V
        End If
    End Sub

End Class
