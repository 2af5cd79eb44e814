' Turns one calibration reading from the instrument into text and a pass or fail colour on the
' XM210 calibration screen. SubAtualizaValorCalib first calls Mod_Comm.Sub_GetIDandNomeEqui and
' Mod_Comm.FunGetFirmwareVersion, then a Select on the step index picks the text boxes to write
' and the nominal or count window to test against. Value fields are judged by their deviation from
' a nominal, and count fields by a fixed or model-dependent inclusive window. Zero counts for the
' PT100 channels are first folded from unsigned to signed. Nothing is kept between calls, so every
' box shows only the latest reading for its index.
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one calibration reading from the instrument in its text boxes and colours each box
    ''' with DefColorError or DefColorOK. pintIndex picks the channel and step. pintValor is the
    ''' measured value in hundredths of its display unit. pintValorAD is the raw converter count. An
    ''' index with no Case, such as 0 or anything above 81, changes no control, but both device
    ''' queries at the top still run first.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim inAnalogicoOk As Boolean
        ' Holds the deviation, nominal minus scaled reading, so a positive value means the
        ' instrument reads below nominal and a negative one means it reads above. It is a Single,
        ' so the Double result of each subtraction is narrowed when it is stored here.
        Dim inValor As Single
        ' Case 33 tests the major and minor parts together. A version with major 1 and minor 2 or
        ' higher, such as 1.2 or 3.5, takes the 150 nominal there, while 2.0 or 2.1 does not,
        ' because the minor part alone fails the test.
        Dim inVersaoFw_Maior As Integer
        Dim inVersaoFw_Menor As Integer
        Dim inVersaoFw_Patch As Integer
        ' Inclusive count window for the 20 mA zero channels 2 to 16. A count passes when MinValor
        ' <= count <= MaxValor. For example, on a 26-input model both 165 and 175 pass and 176
        ' fails.
        Dim MinValor As Integer
        Dim MaxValor As Integer
        ' Receives the model value from Sub_GetIDandNomeEqui. The cases compare it only with 1, 5
        ' and 6 (the nominals of cases 2 to 4) and with 2 and 26 (the windows of cases 14 to 49),
        ' so any other value, such as 16, follows the Else branches.
        Dim inNumEntradas As Integer = 0
        Dim stNomeEqui As String = ""
        ' This runs on every call before the Select, whatever the index. inNumEntradas chooses the
        ' nominal value in cases 2 to 4 and the model branch in cases 14 to 49. If it stays at 0,
        ' the branches for unlisted models apply.
        Call Mod_Comm.Sub_GetIDandNomeEqui(inNumEntradas, stNomeEqui)
        ' Any case that never assigns inValor keeps this 0.0. That value lies inside every ±
        ' tolerance test, so such a value box comes out OK.
        inValor = 0.0
        'Atualiza as mensagens com os Schars lidos da calibração
        inVersaoFw_Maior = 0
        inVersaoFw_Menor = 0
        inVersaoFw_Patch = 0
        ' Only case 33 reads the firmware version. The three parts start at 0, so if they are not
        ' filled, case 33 compares against the nominal of 35.
        inAnalogicoOk = Mod_Comm.FunGetFirmwareVersion(inVersaoFw_Maior, inVersaoFw_Menor, inVersaoFw_Patch)
        ' Only cases 35 to 49 read these limits in a comparison, and each of those sets both
        ' limits before comparing.
        MinValor = 0
        MaxValor = 0
        ' The indices fall into groups. 1 to 10 are single checks with their own limits. 14 to 29
        ' are the 20 mA span for channels 1 to 16. 30 to 33 are PT100 channel 1. 34 to 49 are the
        ' 20 mA zero for channels 1 to 16. 50 to 81 are the PT100 zeros, plain and Linha.
        Select Case pintIndex
            ' Index 1 fills txtSpan10V and txtSpanAD10V. Both boxes are written and coloured on
            ' every call with this index, each by its own test.
            Case 1 'READ_Analog_10V
                ' This is the deviation from the 10 V nominal. pintValor 1003 reads as 10.03, so
                ' inValor = 10 - 10.03 = -0.03, which is inside ±0.05 and shown as OK.
                inValor = 10 - pintValor / 100
                ' This is a two-sided test, so the box turns Error when the reading is more than
                ' 0.05 above or below nominal. pintValor 994 gives 10 - 9.94 = 0.06 and fails,
                ' while 996 gives 0.04 and passes.
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpan10V.BackColor = DefColorError
                Else
                    Me.txtSpan10V.BackColor = DefColorOK
                End If
                ' In Visual Basic, Integer / Integer gives a Double, so 1003 is shown as 10.03
                ' rather than 10. The Double is turned into text using the current culture's
                ' decimal separator, so a comma-decimal culture shows 10,03.
                Me.txtSpan10V.Text = pintValor / 100
                ' The count has its own fixed window and is judged separately from the value. One
                ' reading can show OK in one box and Error in the other.
                If (pintValorAD < 30909) Or (pintValorAD > 31177) Then
                    ' Count example: 31000 lies inside 30909..31177 and is OK. 31178 is one above
                    ' the top, so it turns this box Error even when the value box is OK.
                    Me.txtSpanAD10V.BackColor = DefColorError
                Else
                    Me.txtSpanAD10V.BackColor = DefColorOK
                End If
                ' The count is shown as the raw integer, with no scaling and no sign folding, so a
                ' count of 65000 appears as 65000.
                Me.txtSpanAD10V.Text = pintValorAD
            Case 2 'READ_Analog_0A
                If inNumEntradas = 1 Then
                    inValor = 176 - pintValor / 100
                ElseIf (inNumEntradas = 5) Or (inNumEntradas = 6) Then
                    inValor = 150 - pintValor / 100
                End If
            ' Index 3 fills txtSpan88mV and txtSpanAD88mV. For a single-input model, pintValor
            ' 8803 gives 88 - 88.03 = -0.03, which is outside ±0.02, so the value box turns Error.
            Case 3 'READ_Analog_40mV
                If inNumEntradas = 1 Then
                    ' Only a single-input model (inNumEntradas = 1) uses 88. The ElseIf and the
                    ' Else both give 75, so every other model, including an unread 0, is compared
                    ' with 75. For example, pintValor 7501 gives 75 - 75.01 = -0.01, which is
                    ' inside ±0.02.
                    inValor = 88 - pintValor / 100
                ElseIf (inNumEntradas = 5) Or (inNumEntradas = 6) Then
                    inValor = 75 - pintValor / 100
                Else
                    inValor = 75 - pintValor / 100
                End If
                ' The tolerance here is ±0.02, tighter than the ±0.05 used for the 10 V, 5 V and
                ' 20 mA value fields.
                If (inValor > 0.02) Or (inValor < -0.02) Then
                    Me.txtSpan88mV.BackColor = DefColorError
                Else
                    Me.txtSpan88mV.BackColor = DefColorOK
                End If
                ' The box shows the reading itself and not the deviation. For example, 7501
                ' appears as 75.01 even though its colour came from -0.01.
                Me.txtSpan88mV.Text = pintValor / 100
                ' The count window 31623..31756 is the same for every model, even though the
                ' nominal above depends on the model.
                If (pintValorAD < 31623) Or (pintValorAD > 31756) Then
                    ' Example: a count of 31700 is inside 31623..31756 and OK, while 31800 is
                    ' above it and turns the box Error.
                    Me.txtSpanAD88mV.BackColor = DefColorError
                Else
                    Me.txtSpanAD88mV.BackColor = DefColorOK
                End If
                Me.txtSpanAD88mV.Text = pintValorAD
            ' Index 4 fills txtSpan44mV and txtSpanAD44mV and has the same shape as case 3: a
            ' model-dependent nominal, a ±0.02 value tolerance and a fixed count window. For a
            ' single-input model, pintValor 4405 gives about -0.05 and is an Error.
            Case 4 'READ_Analog_300mV
                If inNumEntradas = 1 Then
                    ' As in case 3, only inNumEntradas = 1 changes the nominal, here to 44 instead
                    ' of 35. Example: pintValor 3502 gives -0.02, which is still OK because the
                    ' limit is inclusive.
                    inValor = 44 - pintValor / 100
                ElseIf (inNumEntradas = 5) Or (inNumEntradas = 6) Then
                    inValor = 35 - pintValor / 100
                Else
                    inValor = 35 - pintValor / 100
                End If
                ' These limits are Double literals, unlike the Single literals of the 10 V, 5 V
                ' and 20 mA tests, so the Single deviation is widened to Double for the
                ' comparison.
                If (inValor > 0.02) Or (inValor < -0.02) Then
                    Me.txtSpan44mV.BackColor = DefColorError
                Else
                    Me.txtSpan44mV.BackColor = DefColorOK
                End If
                Me.txtSpan44mV.Text = pintValor / 100
                ' The count window 29512..29694 is fixed for all models.
                If (pintValorAD < 29512) Or (pintValorAD > 29694) Then
                    ' Example: a count of 29600 passes, while 29511 is one below the bottom and
                    ' fails.
                    Me.txtSpanAD44mV.BackColor = DefColorError
                Else
                    Me.txtSpanAD44mV.BackColor = DefColorOK
                End If
                Me.txtSpanAD44mV.Text = pintValorAD
            ' Index 5 fills txtSpan5V and txtSpanAD5V. The value and the count are tested and
            ' coloured independently, so one reply can leave the two boxes in different colours.
            Case 5 'READ_Analog_2A
                ' The nominal is 5 with a tolerance of ±0.05. pintValor 496 gives 0.04 and passes,
                ' while 494 gives 0.06 and fails.
                inValor = 5 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpan5V.BackColor = DefColorError
                Else
                    Me.txtSpan5V.BackColor = DefColorOK
                End If
                Me.txtSpan5V.Text = pintValor / 100
                ' The count window is 30902..31162, and both ends count as OK.
                If (pintValorAD < 30902) Or (pintValorAD > 31162) Then
                    ' Example: a count of 31000 passes, while 30900 is two below the bottom and
                    ' fails.
                    Me.txtSpanAD5V.BackColor = DefColorError
                Else
                    Me.txtSpanAD5V.BackColor = DefColorOK
                End If
                Me.txtSpanAD5V.Text = pintValorAD
            Case 6 'CAL_Analog_3A
                inValor = 350 - pintValor / 100
            Case 7 'CAL_Analog_10V
                ' This uses the same nominal of 20 and ±0.05 tolerance as the per-channel 20 mA
                ' spans. Its count window, 29000..32700, is wider than their 31573..31897.
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA.BackColor = DefColorOK
                End If
                ' The box shows the scaled reading. For example, 2003 becomes 20.03, with a
                ' deviation of -0.03 that colours it OK.
                Me.txtSpanCorrente_20mA.Text = pintValor / 100
                If (pintValorAD < 29000) Or (pintValorAD > 32700) Then
                    ' Example: a count of 30000 passes this wide window, although it would fail
                    ' the 31573..31897 window of cases 14 to 29.
                    Me.txtSpanCorrenteAD_20mA.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA.Text = pintValorAD
            ' Index 8 writes both boxes of the output zero before it tests anything, and only the
            ' count box gets a colour. The value box receives pintValor / 100, so 412 is shown as
            ' 4.12.
            Case 8 'CAL_Analog_Out_Corr
                Me.txtZeroSaidaAna.Text = pintValor / 100
                Me.txtZeroSaidaAnaAD.Text = pintValorAD
                ' The output zero passes only on an exact count of 4, so counts of 3 or 5 are
                ' flagged. The value box keeps its colour.
                If pintValorAD <> 4 Then
                    ' There is no tolerance band here, so any count other than exactly 4,
                    ' including 0, is an Error.
                    Me.txtZeroSaidaAnaAD.BackColor = DefColorError
                Else
                    Me.txtZeroSaidaAnaAD.BackColor = DefColorOK
                End If
            ' Index 9 fills txtSpanSAnaCorrente and its count box. The value is shown without a
            ' test, and only the count decides a colour.
            Case 9 'CAL_Analog_Out_Corr_Spam
                Me.txtSpanSAnaCorrente.Text = pintValor / 100
                ' The window 58000..65000 lies above 32767, so this count must stay unsigned.
                ' Folding it to a negative number, as the PT100 zero cases do, would make every
                ' reading fail; for example, 58000 would become -7536.
                If (pintValorAD < 58000) Or (pintValorAD > 65000) Then
                    ' Example: 60000 is inside 58000..65000 and OK, while 57999 and 65001 both
                    ' fail.
                    Me.txtSpanSAnaCorrenteAD.BackColor = DefColorError
                Else
                    Me.txtSpanSAnaCorrenteAD.BackColor = DefColorOK
                End If
                Me.txtSpanSAnaCorrenteAD.Text = pintValorAD
            ' Index 10 mirrors case 9 for txtSpanSAnaTensao and txtSpanSAnaTensaoAD. The value is
            ' shown without a test, and the count is coloured against the same window.
            Case 10 'CAL_Analog_Out_Tens_Spam
                Me.txtSpanSAnaTensao.Text = pintValor / 100
                ' This is the same unsigned 58000..65000 window as case 9, so it must not be
                ' folded to a signed value either.
                If (pintValorAD < 58000) Or (pintValorAD > 65000) Then
                    Me.txtSpanSAnaTensaoAD.BackColor = DefColorError
                Else
                    Me.txtSpanSAnaTensaoAD.BackColor = DefColorOK
                End If
                Me.txtSpanSAnaTensaoAD.Text = pintValorAD
            ' Indices 11 and 13 fall into empty Case blocks and leave the form unchanged.
            Case 11
            ' The box written here is txtTensaoRefAD, the same text box that cmdTensaoRefAD_Click
            ' reads and checks against 1 to 2 V. A reply with index 12 therefore replaces what the
            ' operator typed. For example, pintValor 150 shows as 1.5, which lies inside that
            ' range.
            Case 12
                ' Only the scaled value is written here, with no tolerance check and no colour
                ' change.
                Me.txtTensaoRefAD.Text = pintValor / 100
            Case 13
            Case 14 'CAL_Analog_Span_20mA_CH1
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                ' Indices 14 to 29 are channels 1 to 16 in order (channel = index - 13), and the
                ' cases differ only in the controls they write. Example: pintValor 2004 gives 20 -
                ' 20.04 = -0.04, which is OK.
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C1.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C1.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C1.Text = pintValor / 100
                ' The count window 31573..31897 is used for every model on every channel, whatever
                ' the model branch above chose.
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C1.Text = pintValorAD
            ' Channel 2 writes txtSpanCorrente_20mA_C2 and its count box. Example: pintValor 1996
            ' gives 20 - 19.96 = 0.04 and is OK, while a count of 31572 is one below the window
            ' and is an Error.
            Case 15 'CAL_Analog_Span_20mA_CH2
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C2.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C2.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C2.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C2.Text = pintValorAD
            ' Channel 3. Example: pintValor 2006 gives -0.06 and colours the value box Error,
            ' while a count of 31700 in the same reply still colours the count box OK.
            Case 16 'CAL_Analog_Span_20mA_CH3
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C3.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C3.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C3.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C3.Text = pintValorAD
            ' Channel 4. Example: pintValor 2000 gives a deviation of 0, and a count of 31897 is
            ' the top of the window, so both boxes pass.
            Case 17 'CAL_Analog_Span_20mA_CH4
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C4.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C4.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C4.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C4.Text = pintValorAD
            ' Channel 5. Example: a count of 31898 is one above the top of 31573..31897 and fails,
            ' whatever the model.
            Case 18 'CAL_Analog_Span_20mA_CH5
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C5.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C5.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C5.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C5.Text = pintValorAD
            ' Channel 6. Example: pintValor 1950 gives 0.5, far outside ±0.05. The box still shows
            ' 19.5, so the reading itself stays visible next to the Error colour.
            Case 19 'CAL_Analog_Span_20mA_CH6
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C6.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C6.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C6.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C6.Text = pintValorAD
            ' Channel 7 (index 20 = 13 + 7). Example: any pintValor from 1996 to 2004 gives a
            ' deviation within ±0.04 and is OK, while 2010 gives -0.1 and is an Error.
            Case 20 'CAL_Analog_Span_20mA_CH7
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C7.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C7.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C7.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C7.Text = pintValorAD
            ' Channel 8. The colour of each box is set before its text, and both come from the
            ' same reply. Example: a count of 31573, the bottom of the window, is OK.
            Case 21 'CAL_Analog_Span_20mA_CH8
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C8.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C8.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C8.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C8.Text = pintValorAD
            ' Channel 9. Example: a reply with pintValor 0 gives a deviation of 20 and colours the
            ' value box Error, and a count of 0 colours the count box Error as well.
            Case 22 'CAL_Analog_Span_20mA_CH9
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C9.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C9.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C9.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C9.Text = pintValorAD
            ' Channel 10. pintValor is an Integer and may be negative. For example, -5 gives 20 -
            ' (-0.05) = 20.05 and fails, and the box shows -0.05.
            Case 23 'CAL_Analog_Span_20mA_CH10
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C10.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C10.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C10.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C10.Text = pintValorAD
            ' Channel 11. Counts are compared as plain Integers with no sign folding, so a raw
            ' count of 65000 is far above 31897 and fails.
            Case 24 'CAL_Analog_Span_20mA_CH11
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C11.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C11.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C11.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C11.Text = pintValorAD
            ' Channel 12. Example: pintValor 1997 gives 0.03 and a count of 31600 lies inside the
            ' window, so both boxes turn DefColorOK.
            Case 25 'CAL_Analog_Span_20mA_CH12
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C12.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C12.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C12.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C12.Text = pintValorAD
            ' Channel 13. Example: a count of 31900 is three above the top of 31573..31897 and
            ' fails.
            Case 26 'CAL_Analog_Span_20mA_CH13
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C13.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C13.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C13.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C13.Text = pintValorAD
            ' Channel 14. Example: pintValor 2050 gives -0.5 and fails, and the box shows 20.5.
            Case 27 'CAL_Analog_Span_20mA_CH14
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C14.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C14.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C14.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C14.Text = pintValorAD
            ' Channel 15. Example: pintValor 2001 gives -0.01 and passes.
            Case 28 'CAL_Analog_Span_20mA_CH15
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C15.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C15.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C15.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C15.Text = pintValorAD
            ' Channel 16 is the last span channel, at index 29. Index 30 starts the PT100 group.
            Case 29 'CAL_Analog_Span_20mA_CH16
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 31000
                    MaxValor = 32000
                Else
                    MinValor = 29000
                    MaxValor = 32700
                End If
                inValor = 20 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanCorrente_20mA_C16.BackColor = DefColorError
                Else
                    Me.txtSpanCorrente_20mA_C16.BackColor = DefColorOK
                End If
                Me.txtSpanCorrente_20mA_C16.Text = pintValor / 100
                If (pintValorAD < 31573) Or (pintValorAD > 31897) Then
                    Me.txtSpanCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    Me.txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If
                Me.txtSpanCorrenteAD_20mA_C16.Text = pintValorAD
            Case 30 'CAL_Analog_Zero_Pt100_ch1
                ' The count arrives as an unsigned 16-bit number, so counts of 32768 and above are
                ' turned into negative two's-complement values. For example, 65436 becomes -(65536
                ' - 65436) = -100. Without this step, a zero reading just below 0 would show as
                ' about 65000 and always fail. pintValorAD is passed ByVal, so this changes only
                ' the local copy.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                ' This zero expects an offset of 5177..5211 rather than the ±100 used by the other
                ' PT100 zero channels, so any negative count fails here.
                If (pintValorAD < 5177) Or (pintValorAD > 5211) Then
                    ' Example: a count of 5190 passes. A folded -20 fails here, although it would
                    ' pass the ±100 window of case 32.
                    Me.txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1.Text = pintValorAD
            ' Index 31 fills txtSpanPT100_620mV and txtSpanPT100_AD620mV. Example: pintValor 62003
            ' gives 620 - 620.03 = -0.03, which is OK, and a count of 17850 lies inside
            ' 17837..17891.
            Case 31 'CAL_Analog_Span_Pt100_ch1
                inValor = 620 - pintValor / 100
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanPT100_620mV.BackColor = DefColorError
                Else
                    Me.txtSpanPT100_620mV.BackColor = DefColorOK
                End If
                Me.txtSpanPT100_620mV.Text = pintValor / 100
                ' The count window is 17837..17891, with no sign folding. A count of 32768 or
                ' above therefore fails as a large positive number.
                If (pintValorAD < 17837) Or (pintValorAD > 17891) Then
                    Me.txtSpanPT100_AD620mV.BackColor = DefColorError
                Else
                    Me.txtSpanPT100_AD620mV.BackColor = DefColorOK
                End If
                Me.txtSpanPT100_AD620mV.Text = pintValorAD
            Case 32 'CAL_Analog_Zero_Pt100_ch1_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                ' The zero passes when the signed count is within -100..100, with both ends
                ' counting as OK.
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                ' The signed value is the one shown, so a raw 65500 appears as -36.
                Me.txtZeroPT100AD_C1_Linha.Text = pintValorAD
            Case 33 'CAL_Analog_Span_Pt100_ch1_Linha
                ' The nominal becomes 150 only when the major part is at least 1 and the minor
                ' part is at least 2. Otherwise it is 35, and the ±0.05 tolerance is the same
                ' either way.
                If (inVersaoFw_Maior >= 1) And (inVersaoFw_Menor >= 2) Then
                    ' Example with firmware 1.2: pintValor 15003 gives -0.03 and is OK. With 2.0
                    ' the minor test fails and the nominal is 35, so the same reading gives
                    ' -115.03 and is an Error.
                    inValor = 150 - pintValor / 100
                Else
                    inValor = 35 - pintValor / 100
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtSpanPT100_75mV_Linha.BackColor = DefColorError
                Else
                    Me.txtSpanPT100_75mV_Linha.BackColor = DefColorOK
                End If
                Me.txtSpanPT100_75mV_Linha.Text = pintValor / 100
                ' The count window 29000..32700 applies whichever nominal was chosen above.
                If (pintValorAD < 29000) Or (pintValorAD > 32700) Then
                    Me.txtSpanPT100_AD75mV_Linha.BackColor = DefColorError
                Else
                    Me.txtSpanPT100_AD75mV_Linha.BackColor = DefColorOK
                End If
                Me.txtSpanPT100_AD75mV_Linha.Text = pintValorAD
            Case 34 ' CAL_Analog_Zero_20mA_CH1
                ' For models with 2 or 26 inputs, inValor keeps its initial 0.0. The value box for
                ' those models is then always coloured OK, and only the count is judged. All other
                ' models are compared with a nominal of 20 and a tolerance of ±0.05.
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C1.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C1.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C1.Text = pintValor / 100
                ' Channel 1 checks its count against a fixed 2..24 for every model. Channels 2 to
                ' 16 instead use the MinValor..MaxValor pair set by the model test.
                If (pintValorAD < 2) Or (pintValorAD > 24) Then
                    ' Example: counts of 2 and 24 pass, while 0, 1 and 25 fail, whatever the
                    ' model.
                    Me.txtZeroCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C1.Text = pintValorAD
            Case 35 ' CAL_Analog_Zero_20mA_CH2
                ' Indices 35 to 49 are 20 mA zero channels 2 to 16 (channel = index - 33). Models
                ' with 2 or 26 inputs get a count window of 165..175, and all others get
                ' 29000..32700. As on channel 1, only models other than 2 and 26 get a value
                ' check.
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    ' Example for a model other than 2 or 26: pintValor 2004 gives -0.04, so the
                    ' value box is OK. A count of 31000, inside 29000..32700, makes the count box
                    ' OK too.
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C2.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C2.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C2.Text = pintValor / 100
                ' Both limits are inclusive. A count of 170 passes on a 2-input model but fails on
                ' every other model.
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C2.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C2.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C2.Text = pintValorAD
            ' Channel 3. Example: on a 2-input model, a count of 180 turns the count box Error
            ' while the value box stays OK, because no value check runs for that model.
            Case 36 ' CAL_Analog_Zero_20mA_CH3
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C3.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C3.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C3.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C3.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C3.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C3.Text = pintValorAD
            ' Channel 4. Example on a model with 8 inputs: a count of 28999 is one below 29000 and
            ' is an Error, while 29000 itself is OK.
            Case 37 ' CAL_Analog_Zero_20mA_CH4
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C4.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C4.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C4.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C4.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C4.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C4.Text = pintValorAD
            ' Channel 5. Example on a 26-input model: a count of 165 passes even when pintValor is
            ' 0, because that model gets no value test and the deviation stays 0.0.
            Case 38 ' CAL_Analog_Zero_20mA_CH5
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C5.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C5.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C5.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C5.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C5.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C5.Text = pintValorAD
            ' Channel 6. Example: with inNumEntradas 0 the Else branch applies, so a count of
            ' 31000 and pintValor 2000 both pass.
            Case 39 ' CAL_Analog_Zero_20mA_CH6
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C6.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C6.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C6.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C6.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C6.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C6.Text = pintValorAD
            ' Channel 7. A count that passes on one model can fail on another. For example, 32000
            ' is OK on any model other than 2 and 26, but an Error on a 2-input model.
            Case 40 ' CAL_Analog_Zero_20mA_CH7
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C7.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C7.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C7.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C7.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C7.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C7.Text = pintValorAD
            ' Channel 8. Example: pintValor 1993 on a model other than 2 or 26 gives 0.07, so the
            ' value box is an Error.
            Case 41 ' CAL_Analog_Zero_20mA_CH8
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C8.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C8.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C8.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C8.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C8.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C8.Text = pintValorAD
            ' Channel 9. Example on a model other than 2 or 26: a count of 32701 fails and 32700
            ' passes.
            Case 42 ' CAL_Analog_Zero_20mA_CH9
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C9.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C9.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C9.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C9.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C9.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C9.Text = pintValorAD
            ' Channel 10. No other index writes these two boxes, so a later reply with a different
            ' index never changes their colour or text.
            Case 43 ' CAL_Analog_Zero_20mA_CH10
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C10.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C10.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C10.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C10.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C10.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C10.Text = pintValorAD
            ' Channel 11. Example on a 2-input model: a count of 164 is one below 165 and fails.
            Case 44 ' CAL_Analog_Zero_20mA_CH11
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C11.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C11.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C11.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C11.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C11.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C11.Text = pintValorAD
            ' Channel 12. Example: pintValor 1980 on a model other than 2 or 26 gives 0.2 and
            ' fails, and the box shows 19.8.
            Case 45 ' CAL_Analog_Zero_20mA_CH12
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C12.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C12.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C12.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C12.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C12.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C12.Text = pintValorAD
            ' Channel 13. Example on a 26-input model: a count of 170 passes, and the value box is
            ' OK whatever pintValor holds.
            Case 46 ' CAL_Analog_Zero_20mA_CH13
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C13.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C13.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C13.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C13.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C13.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C13.Text = pintValorAD
            ' Channel 14. Example on a model other than 2 or 26: a count of 170 is far below 29000
            ' and fails, even when the value box is OK.
            Case 47 ' CAL_Analog_Zero_20mA_CH14
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C14.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C14.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C14.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C14.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C14.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C14.Text = pintValorAD
            ' Channel 15. Example: pintValor 2000 with a count of 30000 passes on a model other
            ' than 2 or 26.
            Case 48 ' CAL_Analog_Zero_20mA_CH15
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C15.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C15.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C15.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C15.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C15.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C15.Text = pintValorAD
            ' Channel 16 is the last 20 mA zero channel, at index 49. From index 50 on, the cases
            ' judge counts only.
            Case 49 ' CAL_Analog_Zero_20mA_CH16
                If (inNumEntradas = 2) Or (inNumEntradas = 26) Then
                    MinValor = 165
                    MaxValor = 175
                Else
                    inValor = 20 - pintValor / 100
                    MinValor = 29000
                    MaxValor = 32700
                End If
                If (inValor > 0.05F) Or (inValor < -0.05F) Then
                    Me.txtZeroCorrente_20mA_C16.BackColor = DefColorError
                Else
                    Me.txtZeroCorrente_20mA_C16.BackColor = DefColorOK
                End If
                Me.txtZeroCorrente_20mA_C16.Text = pintValor / 100
                If (pintValorAD < MinValor) Or (pintValorAD > MaxValor) Then
                    Me.txtZeroCorrenteAD_20mA_C16.BackColor = DefColorError
                Else
                    Me.txtZeroCorrenteAD_20mA_C16.BackColor = DefColorOK
                End If
                Me.txtZeroCorrenteAD_20mA_C16.Text = pintValorAD
            ' This writes the same control as case 30 and uses the same 5177..5211 window, so
            ' whichever of the two indices arrives last decides what the box shows.
            Case 50 'CAL_Analog_Zero_PT100_CH1
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < 5177) Or (pintValorAD > 5211) Then
                    Me.txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1.Text = pintValorAD
            Case 51 'CAL_Analog_Zero_PT100_CH2
                ' Indices 51 to 65 are PT100 zero channels 2 to 16 (channel = index - 49). Indices
                ' 66 to 81 are the Linha channels 1 to 16 (channel = index - 65). All of them
                ' share the fold to a signed value and the ±100 window, and differ only in their
                ' target control.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                ' Example: raw 65437 folds to -99 and passes, raw 65435 folds to -101 and fails,
                ' and an unfolded 101 also fails.
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C2.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C2.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C2.Text = pintValorAD
            ' Channel 3 (index 52 = 49 + 3). Example: raw 50 passes as it is, and raw 65486 folds
            ' to -50 and also passes.
            Case 52 'CAL_Analog_Zero_PT100_CH3
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C3.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C3.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C3.Text = pintValorAD
            ' Channel 4. Raw 32768 is the smallest count that gets folded. It becomes -32768 and
            ' is an Error.
            Case 53 'CAL_Analog_Zero_PT100_CH4
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C4.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C4.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C4.Text = pintValorAD
            ' Channel 5. Raw 32767 is not folded, so it is tested as a large positive count and
            ' fails.
            Case 54 'CAL_Analog_Zero_PT100_CH5
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C5.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C5.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C5.Text = pintValorAD
            ' Channel 6. Example: raw 0 passes and is shown as 0.
            Case 55 'CAL_Analog_Zero_PT100_CH6
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C6.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C6.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C6.Text = pintValorAD
            ' Channel 7. Raw 100 is the highest passing positive count. Raw 65436 is the lowest
            ' passing folded count and is shown as -100.
            Case 56 'CAL_Analog_Zero_PT100_CH7
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C7.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C7.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C7.Text = pintValorAD
            ' Channel 8. A count above 65535 also goes through the same formula. For example,
            ' 65536 gives 0 and 65600 gives 64, and both lie inside the window.
            Case 57 'CAL_Analog_Zero_PT100_CH8
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C8.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C8.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C8.Text = pintValorAD
            ' Channel 9. Example: raw 120 fails and is shown as 120, with no folding, since it is
            ' below 32768.
            Case 58 'CAL_Analog_Zero_PT100_CH9
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C9.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C9.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C9.Text = pintValorAD
            Case 59 'CAL_Analog_Zero_PT100_CH10
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C10.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C10.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C10.Text = pintValorAD
            ' Channel 11. Example: raw 65000 folds to -536 and fails.
            Case 60 'CAL_Analog_Zero_PT100_CH11
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C11.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C11.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C11.Text = pintValorAD
            Case 61 'CAL_Analog_Zero_PT100_CH12
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C12.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C12.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C12.Text = pintValorAD
            ' Channel 13. Example: raw 65530 folds to -6 and passes, and the box shows -6.
            Case 62 'CAL_Analog_Zero_PT100_CH13
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C13.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C13.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C13.Text = pintValorAD
            Case 63 'CAL_Analog_Zero_PT100_CH14
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C14.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C14.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C14.Text = pintValorAD
            Case 64 'CAL_Analog_Zero_PT100_CH15
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C15.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C15.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C15.Text = pintValorAD
            ' Channel 16 is the last plain PT100 zero channel, at index 65. Indices 66 to 81
            ' repeat the same test for the Linha boxes.
            Case 65 'CAL_Analog_Zero_PT100_CH16
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C16.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C16.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C16.Text = pintValorAD
            ' This writes the same control and uses the same ±100 window as case 32, so the later
            ' of the two readings is the one displayed.
            Case 66 ' CAL_Analog_Zero_PT100_CH1_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C1_Linha.Text = pintValorAD
            ' Linha channel 2 (index 67 = 65 + 2). Example: raw 65446 folds to -90 and passes.
            Case 67 'CAL_Analog_Zero_PT100_CH2_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C2_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C2_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C2_Linha.Text = pintValorAD
            Case 68 'CAL_Analog_Zero_PT100_CH3_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C3_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C3_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C3_Linha.Text = pintValorAD
            ' Linha channel 4. Example: raw 99 passes, and raw 65400 folds to -136 and fails.
            Case 69 'CAL_Analog_Zero_PT100_CH4_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C4_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C4_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C4_Linha.Text = pintValorAD
            Case 70 'CAL_Analog_Zero_PT100_CH5_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C5_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C5_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C5_Linha.Text = pintValorAD
            Case 71 'CAL_Analog_Zero_PT100_CH6_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C6_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C6_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C6_Linha.Text = pintValorAD
            ' Linha channel 7. Example: raw 32769 folds to -32767 and fails.
            Case 72 'CAL_Analog_Zero_PT100_CH7_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C7_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C7_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C7_Linha.Text = pintValorAD
            Case 73 'CAL_Analog_Zero_PT100_CH8_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C8_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C8_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C8_Linha.Text = pintValorAD
            Case 74 'CAL_Analog_Zero_PT100_CH9_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C9_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C9_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C9_Linha.Text = pintValorAD
            ' Linha channel 10. Example: raw 10 passes, and raw 200 fails without being folded.
            Case 75 'CAL_Analog_Zero_PT100_CH10_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C10_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C10_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C10_Linha.Text = pintValorAD
            Case 76 'CAL_Analog_Zero_PT100_CH11_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C11_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C11_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C11_Linha.Text = pintValorAD
            Case 77 'CAL_Analog_Zero_PT100_CH12_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C12_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C12_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C12_Linha.Text = pintValorAD
            ' Linha channel 13. Example: raw 65535 folds to -1 and passes.
            Case 78 'CAL_Analog_Zero_PT100_CH13_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C13_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C13_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C13_Linha.Text = pintValorAD
            Case 79 'CAL_Analog_Zero_PT100_CH14_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C14_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C14_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C14_Linha.Text = pintValorAD
            Case 80 'CAL_Analog_Zero_PT100_CH15_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C15_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C15_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C15_Linha.Text = pintValorAD
            ' Index 81 (Linha channel 16) is the last index handled. From 82 on, the Select finds
            ' no Case and the call returns once the two device queries at the top have run.
            Case 81 'CAL_Analog_Zero_PT100_CH16_Linha
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If
                If (pintValorAD < -100) Or (pintValorAD > 100) Then
                    Me.txtZeroPT100AD_C16_Linha.BackColor = DefColorError
                Else
                    Me.txtZeroPT100AD_C16_Linha.BackColor = DefColorOK
                End If
                Me.txtZeroPT100AD_C16_Linha.Text = pintValorAD
        End Select
    End Sub

End Class
