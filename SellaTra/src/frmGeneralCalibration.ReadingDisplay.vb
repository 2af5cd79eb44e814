' Displays calibration readings on this form, one measurement point at a time.
' SubAtualizaValorCalib takes a point index, a reading in hundredths and a raw converter count,
' writes them into that point's pair of text boxes, and colors each box DefColorOK or
' DefColorError. The scaled reading is checked against a fixed nominal value with a ±0.05 band,
' while the raw count is checked against an integer window that differs between groups of points.
' For three points the nominal depends on the equipment number from Sub_GetIDandNomeEqui, so that
' call comes first on every update. Points with a signed raw count first reinterpret it as a
' 16-bit two's-complement value.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pintIndex selects the point, pintValor is the reading multiplied by 100, and pintValorAD is
    ''' the raw count. Each branch writes Text and BackColor of its own boxes only. Calls for
    ''' different points therefore do not disturb each other, and a repeated call for the same point
    ''' simply overwrites the previous result and color.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        ' Holds nominal minus reading. It keeps its initial 0 when a branch assigns no nominal,
        ' and 0 counts as within tolerance.
        Dim pfltDiferenca As Single = 0
        Dim pintEqui As Integer = 0
        Dim pstrTag As String = ""

        ' Runs before the Select so that pintEqui is known to cases 2 to 4. Of the two outputs,
        ' only pintEqui is read afterwards.
        Call Sub_GetIDandNomeEqui(pintEqui, pstrTag)

        ' Index values not listed here, such as 0, negatives or anything above 36, match no Case
        ' and leave the form unchanged.
        Select Case pintIndex
            Case 1
                ' Dividing with / yields a Double, so hundredths become volts. pintValor 1006
                ' gives 10.06 and a difference of -0.06, outside the ±0.05 band, so the box turns
                ' DefColorError; 1003 gives -0.03 and DefColorOK.
                pfltDiferenca = 10# - (pintValor / 100)
                ' The box is flagged only when the difference lies strictly beyond 0.05 in either
                ' direction; the same band is used by every scaled-reading check below.
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                ' The Double is converted to text implicitly, so it appears with as many decimals
                ' as it has, for example 10.03, with no fixed format.
                txtSpan10V.Text = pintValor / 100

                ' The raw count passes when it lies in 29000 to 32700 inclusive. The same window
                ' is reused by most span points below.
                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD
            Case 2
                ' The nominal depends on the equipment number: 176 for equipment 1, 150 for 5 or
                ' 6. For any other number the difference stays 0, and the box shows DefColorOK
                ' whatever the reading.
                If pintEqui = 1 Then
                    pfltDiferenca = 176 - (pintValor / 100)
                ElseIf pintEqui = 5 Or pintEqui = 6 Then
                    pfltDiferenca = 150 - (pintValor / 100)
                End If

                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpan176mV.BackColor = DefColorError
                Else
                    txtSpan176mV.BackColor = DefColorOK
                End If
                ' This box shows the reading whichever of the two nominals was used for the
                ' comparison.
                txtSpan176mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD176mV.BackColor = DefColorError
                Else
                    txtSpanAD176mV.BackColor = DefColorOK
                End If
                txtSpanAD176mV.Text = pintValorAD
            Case 3
                ' Same equipment-based selection as point 2, with nominal 88 for equipment 1 or 75
                ' for 5 and 6. Other numbers again leave the difference at 0.
                If pintEqui = 1 Then
                    pfltDiferenca = 88 - (pintValor / 100)
                ElseIf pintEqui = 5 Or pintEqui = 6 Then
                    pfltDiferenca = 75 - (pintValor / 100)
                End If

                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpan88mV.BackColor = DefColorError
                Else
                    txtSpan88mV.BackColor = DefColorOK
                End If
                txtSpan88mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If
                txtSpanAD88mV.Text = pintValorAD
            Case 4
                ' Nominal 44 for equipment 1, 35 for 5 or 6. Reading 3504 on equipment 5 gives
                ' 35.04, a difference of -0.04, which passes.
                If pintEqui = 1 Then
                    pfltDiferenca = 44 - (pintValor / 100)
                ElseIf pintEqui = 5 Or pintEqui = 6 Then
                    pfltDiferenca = 35 - (pintValor / 100)
                End If

                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpan44mV.BackColor = DefColorError
                Else
                    txtSpan44mV.BackColor = DefColorOK
                End If
                txtSpan44mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If
                txtSpanAD44mV.Text = pintValorAD
            Case 5
                ' Fixed nominal 5 regardless of equipment. Reading 506 gives a difference of -0.06
                ' and is flagged.
                pfltDiferenca = 5 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpan5V.BackColor = DefColorError
                Else
                    txtSpan5V.BackColor = DefColorOK
                End If
                txtSpan5V.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD
            Case 6
                ' Same check around 350: reading 35004 gives 350.04, a difference of -0.04, so the
                ' box turns DefColorOK.
                pfltDiferenca = 350 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanPT100_350mV.BackColor = DefColorError
                Else
                    txtSpanPT100_350mV.BackColor = DefColorOK
                End If
                txtSpanPT100_350mV.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD350mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD350mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD350mV.Text = pintValorAD
            Case 7
                ' Nominal 20 with the ±0.05 band: 2004 gives 20.04 and passes, while 1993 gives a
                ' difference of 0.07 and fails.
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA.Text = pintValor / 100

                ' This point uses a narrower raw window, 31573 to 31897 inclusive, instead of
                ' 29000 to 32700.
                If pintValorAD < 31573 Or pintValorAD > 31897 Then
                    txtSpanCorrenteAD_20mA.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA.Text = pintValorAD
            Case 8
                ' Here only the raw count is judged, and it must equal exactly 4. The scaled
                ' reading is shown without any color change.
                txtZeroSaidaAna.Text = pintValor / 100
                txtZeroSaidaAnaAD.Text = pintValorAD
                If pintValorAD <> 4 Then
                    txtZeroSaidaAnaAD.BackColor = DefColorError
                Else
                    txtZeroSaidaAnaAD.BackColor = DefColorOK
                End If

            Case 9
                ' The scaled reading is shown without any check. Only the raw count is judged,
                ' against 14000 to 15000 inclusive.
                txtSpanSAnaCorrente.Text = pintValor / 100
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If
                txtSpanSAnaCorrenteAD.Text = pintValorAD
            Case 10
                ' Same handling as point 9: unchecked scaled text, and a raw window of 14000 to
                ' 15000.
                txtSpanSAnaTensao.Text = pintValor / 100
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtSpanSAnaTensaoAD.BackColor = DefColorError
                Else
                    txtSpanSAnaTensaoAD.BackColor = DefColorOK
                End If
                txtSpanSAnaTensaoAD.Text = pintValorAD
            Case 11

            Case 12
                ' Only the scaled reading is written, and no color is set for this point.
                txtTensaoRefAD.Text = pintValor / 100
            Case 13
                ' Counts from 32768 up are treated as negative 16-bit two's-complement values.
                ' 65436 becomes (65536 - 65436) * -1 = -100, still inside the inclusive ±100
                ' window, while 65435 becomes -101 and is flagged. The conversion must precede the
                ' range test, or a small negative offset would appear as a large positive count
                ' and fail.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD.BackColor = DefColorError
                Else
                    txtZeroPT100AD.BackColor = DefColorOK
                End If
                txtZeroPT100AD.Text = pintValorAD.ToString
            Case 14
                ' Cases 14 to 29 repeat this check for sixteen channels, suffixes _C1 through
                ' _C16, each against 20 with the 29000 to 32700 raw window. A change to this rule
                ' has to be repeated in every one of those branches.
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C1.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C1.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD
            Case 15
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C2.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C2.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C2.Text = pintValorAD
            Case 16
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C3.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C3.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C3.Text = pintValorAD
            Case 17
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C4.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C4.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C4.Text = pintValorAD
            Case 18
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C5.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C5.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C5.Text = pintValorAD
            Case 19
                ' Reading 2000 gives exactly 20 and a difference of 0, which passes; 1994 gives
                ' 19.94, a difference of 0.06, which is flagged.
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C6.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C6.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C6.Text = pintValorAD
            Case 20
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C7.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C7.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C7.Text = pintValorAD
            Case 21
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C8.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C8.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C8.Text = pintValorAD
            Case 22
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C9.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C9.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C9.Text = pintValorAD
            Case 23
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C10.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C10.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C10.Text = pintValorAD
            Case 24
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C11.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C11.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C11.Text = pintValorAD
            Case 25
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C12.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C12.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C12.Text = pintValorAD
            Case 26
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C13.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C13.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C13.Text = pintValorAD
            Case 27
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C14.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C14.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C14.Text = pintValorAD
            Case 28
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C15.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C15.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C15.Text = pintValorAD
            Case 29
                pfltDiferenca = 20 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCorrente_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrente_20mA_C16.BackColor = DefColorOK
                End If
                txtSpanCorrente_20mA_C16.Text = pintValor / 100

                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C16.Text = pintValorAD
            Case 30
                ' Same signed conversion and inclusive ±100 window as point 13, applied to the _1
                ' box.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_1.Text = pintValorAD
            Case 31

                ' Nominal 620 with the usual ±0.05 band; reading 62003 gives 620.03 and passes.
                pfltDiferenca = 620 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanPT100_620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_620mV.BackColor = DefColorOK
                End If
                txtSpanPT100_620mV.Text = pintValor / 100


                ' The raw window here is 50000 to 51000 inclusive. The count is not sign-converted
                ' for this point, so values above 32767 stay positive and can fall inside that
                ' window.
                If pintValorAD < 50000 Or pintValorAD > 51000 Then
                    txtSpanPT100_AD620mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD620mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD620mV.Text = pintValorAD
            Case 32
                ' The count is sign-converted as in point 13 before the 14000 to 15000 window is
                ' applied.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < 14000 Or pintValorAD > 15000 Then
                    txtZeroPT100AD_1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_1_Linha.Text = pintValorAD
            Case 33


                ' Fixed nominal 75, independent of the equipment number that selects the nominal
                ' in point 3.
                pfltDiferenca = 75 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanPT100_75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_75mV_Linha.BackColor = DefColorOK
                End If
                txtSpanPT100_75mV_Linha.Text = pintValor / 100


                If pintValorAD < 29000 Or pintValorAD > 32700 Then
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorError
                Else
                    txtSpanPT100_AD75mV_Linha.BackColor = DefColorOK
                End If
                txtSpanPT100_AD75mV_Linha.Text = pintValorAD
            Case 34
                ' Signed conversion followed by the inclusive ±100 window, as for the zero points
                ' 13 and 30.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroCu10AD.BackColor = DefColorError
                Else
                    txtZeroCu10AD.BackColor = DefColorOK
                End If
                txtZeroCu10AD.Text = pintValorAD
            Case 35
                ' Same conversion and window as point 34, written to the _Linha box.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroCu10AD_Linha.BackColor = DefColorError
                Else
                    txtZeroCu10AD_Linha.BackColor = DefColorOK
                End If
                txtZeroCu10AD_Linha.Text = pintValorAD
            Case 36
                ' Same 620 nominal and 50000 to 51000 raw window as point 31, applied to the Cu10
                ' span boxes; the raw count is again used unsigned.
                pfltDiferenca = 620 - (pintValor / 100)
                If pfltDiferenca > 0.05F Or pfltDiferenca < -0.05F Then
                    txtSpanCu10.BackColor = DefColorError
                Else
                    txtSpanCu10.BackColor = DefColorOK
                End If
                txtSpanCu10.Text = pintValor / 100


                If pintValorAD < 50000 Or pintValorAD > 51000 Then
                    txtSpanCu10AD.BackColor = DefColorError
                Else
                    txtSpanCu10AD.BackColor = DefColorOK
                End If
                txtSpanCu10AD.Text = pintValorAD

        End Select

    End Sub

End Class
