' Handlers that react when the user edits a channel's limits, decimal precision and retransmission
' options on the DM310 configuration form. Each handler finds the channel from the selected
' tabConfig tab and compares the control with that channel's entry in gStrParamCanal. When they
' differ, it calls AtualizaArrayDMSemAlarme and, if a file is open or saved, raises the change
' indicator through frmMain.Sub_IndicarMudanca. While fblnVemClickEvent is True, the numeric limit
' handlers store nothing. A right-click on the channel tabs builds a copy/paste menu, and the copy
' and paste handlers share the copied channel and alarm through fintCanalCopiado and
' fintAlarmeCopiado.
Option Strict Off
Option Explicit On

Partial Friend Class frmConfigDM310
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the seven numeric boxes to the precision chosen in cmbPontoDecimal, giving all of
    ''' them the same range, step and number of decimals and resetting each to zero. It then stores
    ''' the new precision only if it differs from the channel's saved PDecimal.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim inti As Integer


        Dim shoTabCliked As Short 'Guarda o canal que foi clicado
        Dim shoCanal As Short
        Dim shoAlarme As Short 'Guarda o alarme que foi clicado
        Dim intTemp As Integer
        Dim intIdEqui As Integer
        Dim strNomeEqui As String
        intTemp = 0
        shoCanal = 0
        shoAlarme = 0
        intIdEqui = 0
        strNomeEqui = ""
        ' The -200 lower bound further down depends on intIdEqui, which is read through this call
        ' together with the equipment name.
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        ' The selected tab's index is used directly as the index into gStrParamCanal for this
        ' channel.
        shoCanal = tabConfig.SelectedItem.Index
        shoAlarme = tabAlarm.SelectedItem.Index


        ' Each index n scales the same pattern: Maximum 9999 / 10^n, Minimum -999 / 10^n,
        ' Increment 10^-n and DecimalPlaces n. For example, index 2 gives -9.99 to 99.99 in steps
        ' of 0.01.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0 ' 0 casas decimais

                ' Value is set to 0 before the bounds change, and 0 lies inside every range set
                ' below, so each box starts from zero under the new precision instead of from a
                ' clamped leftover. Any assignment that changes Value also raises that box's
                ' ValueChanged handler.
                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 9999
                nUpDowOffSet.Minimum = -999
                nUpDowOffSet.Increment = 1
                nUpDowOffSet.DecimalPlaces = 0


                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 9999
                nUpDowIndMax.Minimum = -999
                nUpDowIndMax.Increment = 1
                nUpDowIndMax.DecimalPlaces = 0

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 9999
                nUpDowIndMin.Minimum = -999
                nUpDowIndMin.Minimum = -999
                nUpDowIndMin.Increment = 1
                nUpDowIndMin.DecimalPlaces = 0

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 9999
                nUpDwnLHigh.Minimum = -999
                nUpDwnLHigh.Increment = 1
                nUpDwnLHigh.DecimalPlaces = 0

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 9999
                nUpDwnLLow.Minimum = -999
                nUpDwnLLow.Increment = 1
                nUpDwnLLow.DecimalPlaces = 0

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 9999
                nUpDowHisterese.Minimum = -999
                nUpDowHisterese.Increment = 1
                nUpDowHisterese.DecimalPlaces = 0

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 9999
                nUpDowSetPoint.Minimum = -999
                nUpDowSetPoint.Increment = 1
                nUpDowSetPoint.DecimalPlaces = 0

            ' One decimal: range -99.9 to 999.9, step 0.1, which is the integer pattern divided by
            ' ten.
            Case 1 ' 1 casa decimal

                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 999.9#
                If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
                    nUpDowOffSet.Minimum = -200
                Else
                    nUpDowOffSet.Minimum = -99.9#
                End If
                nUpDowOffSet.Minimum = -99.9#
                nUpDowOffSet.Increment = 0.1
                nUpDowOffSet.DecimalPlaces = 1


                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 999.9#
                nUpDowIndMax.Minimum = -99.9#
                nUpDowIndMax.Increment = 0.1
                nUpDowIndMax.DecimalPlaces = 1

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 999.9#
                ' For sensor type 8 on equipment whose ID is above 1, the indicator minimum may go
                ' down to -200 instead of -99.9. VB's And evaluates both sides here.
                If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
                    nUpDowIndMin.Minimum = -200
                Else
                    nUpDowIndMin.Minimum = -99.9#
                End If
                nUpDowIndMin.Increment = 0.1
                nUpDowIndMin.DecimalPlaces = 1

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 999.9#
                nUpDwnLHigh.Minimum = -99.9#
                nUpDwnLHigh.Increment = 0.1
                nUpDwnLHigh.DecimalPlaces = 1

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 999.9#
                If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
                    nUpDwnLLow.Minimum = -200
                Else
                    nUpDwnLLow.Minimum = -99.9#
                End If
                nUpDwnLLow.Minimum = -99.9#
                nUpDwnLLow.Increment = 0.1
                nUpDwnLLow.DecimalPlaces = 1

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 999.9#
                nUpDowHisterese.Minimum = -99.9#
                nUpDowHisterese.Increment = 0.1
                nUpDowHisterese.DecimalPlaces = 1

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 999.9#
                nUpDowSetPoint.Minimum = -99.9#
                nUpDowSetPoint.Increment = 0.1
                nUpDowSetPoint.DecimalPlaces = 1

            ' Two decimals: range -9.99 to 99.99, step 0.01.
            Case 2 ' 2 casas decimais

                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 99.99#
                nUpDowOffSet.Minimum = -9.99#
                nUpDowOffSet.Increment = 0.01
                nUpDowOffSet.DecimalPlaces = 2


                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 99.99#
                nUpDowIndMax.Minimum = -9.99#
                nUpDowIndMax.Increment = 0.01
                nUpDowIndMax.DecimalPlaces = 2

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 99.99#
                nUpDowIndMin.Minimum = -9.99#
                nUpDowIndMin.Increment = 0.01
                nUpDowIndMin.DecimalPlaces = 2

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 99.99#
                nUpDwnLHigh.Minimum = -9.99#
                nUpDwnLHigh.Increment = 0.01
                nUpDwnLHigh.DecimalPlaces = 2

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 99.99#
                nUpDwnLLow.Minimum = -9.99#
                nUpDwnLLow.Increment = 0.01
                nUpDwnLLow.DecimalPlaces = 2

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 99.99#
                nUpDowHisterese.Minimum = -9.99#
                nUpDowHisterese.Increment = 0.01
                nUpDowHisterese.DecimalPlaces = 2

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 99.99#
                nUpDowSetPoint.Minimum = -9.99#
                nUpDowSetPoint.Increment = 0.01
                nUpDowSetPoint.DecimalPlaces = 2
            ' Three decimals: range -0.999 to 9.999, step 0.001.
            Case 3 ' 3 casas decimais

                nUpDowOffSet.Value = 0
                nUpDowOffSet.Maximum = 9.999#
                nUpDowOffSet.Minimum = -0.999#
                nUpDowOffSet.Increment = 0.001
                nUpDowOffSet.DecimalPlaces = 3


                nUpDowIndMax.Value = 0
                nUpDowIndMax.Maximum = 9.999#
                nUpDowIndMax.Minimum = -0.999#
                nUpDowIndMax.Increment = 0.001
                nUpDowIndMax.DecimalPlaces = 3

                nUpDowIndMin.Value = 0
                nUpDowIndMin.Maximum = 9.999#
                nUpDowIndMin.Minimum = -0.999#
                nUpDowIndMin.Increment = 0.001
                nUpDowIndMin.DecimalPlaces = 3

                nUpDwnLHigh.Value = 0
                nUpDwnLHigh.Maximum = 9.999#
                nUpDwnLHigh.Minimum = -0.999#
                nUpDwnLHigh.Increment = 0.001
                nUpDwnLHigh.DecimalPlaces = 3

                nUpDwnLLow.Value = 0
                nUpDwnLLow.Maximum = 9.999#
                nUpDwnLLow.Minimum = -0.999#
                nUpDwnLLow.Increment = 0.001
                nUpDwnLLow.DecimalPlaces = 3

                nUpDowHisterese.Value = 0
                nUpDowHisterese.Maximum = 9.999#
                nUpDowHisterese.Minimum = -0.999#
                nUpDowHisterese.Increment = 0.001
                nUpDowHisterese.DecimalPlaces = 3

                nUpDowSetPoint.Value = 0
                nUpDowSetPoint.Maximum = 9.999#
                nUpDowSetPoint.Minimum = -0.999#
                nUpDowSetPoint.Increment = 0.001
                nUpDowSetPoint.DecimalPlaces = 3
        End Select


        ' The boxes are zeroed whatever happens, but the array is rebuilt and the change flagged
        ' only when the chosen index differs from the stored PDecimal. Reselecting the saved
        ' precision therefore does not mark the file as modified.
        If cmbPontoDecimal.SelectedIndex <> gStrParamCanal(shoCanal).PDecimal Then
            Call AtualizaArrayDMSemAlarme()
            ' The modified indicator is raised only while a file is open or has been saved.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Replacing every typed character with Chr(0) blocks typing, so this combo can be changed only
    ''' by picking an item.
    ''' </summary>
    Private Sub cmbTRReferencia_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRReferencia.KeyPress
        eventArgs.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Reference index 1 enables the retransmission high and low limit boxes; any other index
    ''' disables both. The stored value is then checked against the two combos.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If
        Dim shoCanal As Integer 'Guarda o canal que foi clicado
        Dim shoTipo_Retrans_PV As Integer
        Dim shoTipo_Retrans_PV_Ref As Integer


        shoTipo_Retrans_PV = 0
        shoTipo_Retrans_PV_Ref = 0
        shoCanal = tabConfig.SelectedItem.Index


        ' Only a change made while the combo has focus, which means the user picked it, is
        ' compared and stored. Changes set in code while the form is being filled are ignored.
        If cmbTRReferencia.Focused = True Then

            ' The stored Tipo_Retrans_PV packs two choices: range = value \ 2 and reference =
            ' value And 1. For example, 2 gives range 1 and reference 0, and 3 gives 1 and 1.
            ' Values outside 0 to 3 leave both at 0.
            If gStrParamCanal(shoCanal).Tipo_Retrans_PV = 0 Then
                shoTipo_Retrans_PV = 0
                shoTipo_Retrans_PV_Ref = 0
            ElseIf gStrParamCanal(shoCanal).Tipo_Retrans_PV = 1 Then
                shoTipo_Retrans_PV = 0
                shoTipo_Retrans_PV_Ref = 1
            ElseIf gStrParamCanal(shoCanal).Tipo_Retrans_PV = 2 Then
                shoTipo_Retrans_PV = 1
                shoTipo_Retrans_PV_Ref = 0
            ElseIf gStrParamCanal(shoCanal).Tipo_Retrans_PV = 3 Then
                shoTipo_Retrans_PV = 1
                shoTipo_Retrans_PV_Ref = 1
            End If

            ' A mismatch in either combo against the decoded pair counts as a change.
            If shoTipo_Retrans_PV <> cmbTRFaixa.SelectedIndex Or shoTipo_Retrans_PV_Ref <> cmbTRReferencia.SelectedIndex Then
                gStrParamCanal(shoCanal).Tipo_Retrans_PV = 0
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets only backspace (8) and the digits 0 to 9 (codes 48 to 57) through. Any other key is
    ''' replaced with Chr(0), so it never reaches the box, and a beep sounds.
    ''' </summary>
    Private Sub txtTRHigh_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If

        End If

    End Sub
    Private Sub txtTRHigh_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same filter as the high limit, except the minus sign (45) is also accepted so a negative low
    ''' limit can be typed.
    ''' </summary>
    Private Sub txtTRLow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) And Not KeyAscii = 45 Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If

        End If
    End Sub
    Private Sub txtTRLow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Stores a change to the indicator maximum. The saved value is held as an unsigned 16-bit
    ''' number, so values with bit 15 set are read as negative before the comparison.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        Dim shoCanal As Integer 'Guarda o canal que foi clicado
        Dim inti As Integer

        shoCanal = tabConfig.SelectedItem.Index

        inti = 0
        If fblnVemClickEvent = False Then
            ' Stored values above 65535 are clamped so the bit test below works on a 16-bit
            ' pattern.
            If gStrParamCanal(shoCanal).IndicMax > 65535 Then
                inti = 65535
            Else
                inti = CInt(gStrParamCanal(shoCanal).IndicMax)
            End If
            ' With Option Strict Off, the masked integer is used as a condition: any non-zero
            ' result, meaning bit 15 is set, counts as True.
            If (inti And 32768) Then
                ' Two's-complement reading: a stored 65436 becomes -(65536 - 65436) = -100, so a
                ' box showing -100 matches and nothing is rebuilt.
                If nUpDowIndMax.Value <> -(65536 - gStrParamCanal(shoCanal).IndicMax) Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDowIndMax.Value <> gStrParamCanal(shoCanal).IndicMax Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same stored-value comparison as the indicator maximum, applied to IndicMin. For sensor type
    ''' 8 on equipment with ID above 1, it also reapplies the -200 lower bound before comparing.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        Dim shoCanal As Integer 'Guarda o canal que foi clicado
        Dim inti As Integer
        Dim intIdEqui As Integer
        Dim strNomeEqui As String
        shoCanal = tabConfig.SelectedItem.Index
        inti = 0
        intIdEqui = 0
        strNomeEqui = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)
        If fblnVemClickEvent = False Then
            If gStrParamCanal(shoCanal).IndicMin > 65535 Then
                inti = 65535
            Else
                inti = CInt(gStrParamCanal(shoCanal).IndicMin)
            End If
            If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
                nUpDowIndMin.Minimum = -200
            End If
            If (inti And 32768) Then
                If nUpDowIndMin.Value <> -(65536 - gStrParamCanal(shoCanal).IndicMin) Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDowIndMin.Value <> gStrParamCanal(shoCanal).IndicMin Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the retransmission high limit against the indicator range and then stores it with
    ''' the 16-bit signed comparison. For example, with IndMin 0 and IndMax 100, entering 150 shows
    ''' message 225 (shifted by gintLanguage) and snaps the box back to 100. That assignment raises
    ''' this handler again, and the nested call sees 100 as in range.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDwnLHigh.ValueChanged

        Dim sinLHigh As Single
        Dim sinIndicMin As Single
        Dim sinIndicMax As Single

        ' The three values are captured before the error trap and before validation, so the checks
        ' below use the values as they were when the event fired.
        sinLHigh = CSng(nUpDwnLHigh.Value)
        sinIndicMin = CSng(nUpDowIndMin.Value)
        sinIndicMax = CSng(nUpDowIndMax.Value)

        ' From here on, any runtime error jumps to the label at the end, shows a generic critical
        ' message and leaves the handler without storing.
        On Error GoTo Erro_nUpDwnLHigh_Change

        Dim inti As Integer
        Dim shoCanal As Short 'Guarda o canal que foi clicado

        If fblnVemClickEvent = False Then

            ' The empty Then branch means a value inside [IndMin, IndMax] passes silently. Values
            ' above the maximum and values below the minimum are both snapped to the maximum.
            If sinLHigh <= sinIndicMax Then
                If sinLHigh >= sinIndicMin Then
                Else
                    MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
                    nUpDwnLHigh.Value = nUpDowIndMax.Value
                End If

            Else
                MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
                nUpDwnLHigh.Value = nUpDowIndMax.Value
            End If
            ' The channel is read after validation, so the comparison below sees the value after
            ' any snap.
            shoCanal = tabConfig.SelectedItem.Index
            inti = 0
            If gStrParamCanal(shoCanal).Tipo_Retrans_LHigh > 65535 Then
                inti = 65535
            Else
                inti = CInt(gStrParamCanal(shoCanal).Tipo_Retrans_LHigh)
            End If
            ' The same bit-15 test as in the other handlers, written as an explicit comparison
            ' with 32768.
            If (inti And 32768) = 32768 Then
                If nUpDwnLHigh.Value <> -(65536 - gStrParamCanal(shoCanal).Tipo_Retrans_LHigh) Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDwnLHigh.Value <> gStrParamCanal(shoCanal).Tipo_Retrans_LHigh Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If

        End If



        Exit Sub

Erro_nUpDwnLHigh_Change:
        MsgBox("Erro inesperado.", MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Validates the retransmission low limit so that it lies between the indicator minimum and the
    ''' current high limit, not the indicator maximum. Out-of-range values show message 226 (shifted
    ''' by gintLanguage) and snap to IndMin, which raises this handler again. The value is then
    ''' stored with the 16-bit signed comparison.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDwnLLow.ValueChanged

        Dim sinLLow As Single
        Dim sinIndicMin As Single
        Dim sinLHigh As Single

        sinLLow = CSng(nUpDwnLLow.Value)
        sinIndicMin = CSng(nUpDowIndMin.Value)
        sinLHigh = CSng(nUpDwnLHigh.Value)

        Dim inti As Integer
        Dim shoCanal As Short 'Guarda o canal que foi clicado
        Dim intIdEqui As Integer
        Dim strNomeEqui As String


        shoCanal = tabConfig.SelectedItem.Index
        intIdEqui = 0
        strNomeEqui = ""

        On Error GoTo Erro_nUpDwnLLow_Change
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        If fblnVemClickEvent = False Then

            ' The -200 lower bound is reapplied before validation on each change, for sensor type
            ' 8 on equipment with ID above 1.
            If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
                nUpDwnLLow.Minimum = -200
            End If

            ' Values above the high limit and values below the indicator minimum are both reset to
            ' the indicator minimum.
            If sinLLow <= sinLHigh Then
                If sinLLow >= sinIndicMin Then
                Else
                    MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
                    nUpDwnLLow.Value = nUpDowIndMin.Value
                End If
            Else
                MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
                nUpDwnLLow.Value = nUpDowIndMin.Value
            End If


            inti = 0
            If gStrParamCanal(shoCanal).Tipo_Retrans_LLow > 65535 Then
                inti = 65535
            Else
                inti = CInt(gStrParamCanal(shoCanal).Tipo_Retrans_LLow)
            End If
            ' A stored value with bit 15 set is compared as a negative number, for example 65535
            ' as -1.
            If (inti And 32768) = 32768 Then
                If nUpDwnLLow.Value <> -(65536 - gStrParamCanal(shoCanal).Tipo_Retrans_LLow) Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            Else
                If nUpDwnLLow.Value <> gStrParamCanal(shoCanal).Tipo_Retrans_LLow Then
                    Call AtualizaArrayDMSemAlarme()
                    If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                        frmMain.Sub_IndicarMudanca(True)
                    End If
                End If
            End If

        End If

        Exit Sub

Erro_nUpDwnLLow_Change:
        MsgBox("Erro inesperado.", MsgBoxStyle.Critical)

    End Sub


    ''' <summary>
    ''' Opens the calibration form without blocking this one.
    ''' </summary>
    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        frmGeneralCalibration.Show()

    End Sub

    Private Sub gbCmds_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbCmds.Enter


    End Sub

    Private Sub gbSaida_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbSaida.Enter


    End Sub

    ''' <summary>
    ''' Stores a change to the channel offset, using the same signed 16-bit comparison as the limit
    ''' boxes. Unlike the other handlers, it reads and clamps the stored offset before checking
    ''' fblnVemClickEvent.
    ''' </summary>
    Private Sub nUpDowOffSet_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDowOffSet.ValueChanged
        Dim shoCanal As Integer
        Dim inti As Integer


        shoCanal = tabConfig.SelectedItem.Index
        inti = 0
        ' For example, a stored offset of 65526 has bit 15 set and is compared as -(65536 - 65526)
        ' = -10.
        If gStrParamCanal(shoCanal).Offset > 65535 Then
            inti = 65535
        Else
            inti = CInt(gStrParamCanal(shoCanal).Offset)
        End If
        Dim intIdEqui As Integer
        Dim strNomeEqui As String
        intIdEqui = 0
        strNomeEqui = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        ' The -200 lower limit is reapplied on every change for sensor type 8 when the device ID
        ' is above 1. As in the other limit handlers, loading a channel (fblnVemClickEvent) stores nothing.
        If fblnVemClickEvent Then Exit Sub
        If gStrParamCanal(shoCanal).TipoSensor = 8 And intIdEqui > 1 Then
            nUpDowOffSet.Minimum = -200
        End If

        If (inti And 32768) Then
            If nUpDowOffSet.Value <> -(65536 - gStrParamCanal(shoCanal).Offset) Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Else
            If nUpDowOffSet.Value <> gStrParamCanal(shoCanal).Offset Then
                Call AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Blocks typing so the auto/local choice can be changed only by selecting an item.
    ''' </summary>
    Private Sub cmbRALAutoLocal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbRALAutoLocal.KeyPress
        eventArgs.KeyChar = Chr(0)

    End Sub

    Private Sub cmbRALAutoLocal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRALAutoLocal.SelectedIndexChanged

        ' The auto/local setting is compared with the entry at index 1 of gStrParamCanal,
        ' whichever tab is selected.
        If Me.cmbRALAutoLocal.SelectedIndex <> gStrParamCanal(1).Retrans_AutoOuLocal Then
            Call AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' On a right-click (button 2) over the channel tabs, fills in the copy/paste menu captions and
    ''' enabled states from the current tab and fintCanalCopiado, then attaches that menu to the
    ''' form.
    ''' </summary>
    Private Sub tabConfig_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComctlLib.ITabStripEvents_MouseDownEvent) Handles tabConfig.MouseDownEvent

        If eventArgs.button = 2 Then
            Dim shoCanal As Short 'Guarda o canal que foi clicado
            Dim shoAlarme As Short 'Guarda o alarme que foi clicado

            shoCanal = 0
            shoAlarme = 0

            shoCanal = tabConfig.SelectedItem.Index
            shoAlarme = tabAlarm.SelectedItem.Index

            ' The copy caption is string 227 (shifted by gintLanguage) followed by the current
            ' channel number.
            Me.CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & shoCanal

            ' fintCanalCopiado = 0 means nothing has been copied yet. In that case both paste
            ' entries are disabled and their captions carry no source channel.
            If fintCanalCopiado <> 0 Then
                Call AtualizaArrayDMSemAlarme()
                Me.ColarToolStripMenuItem.Enabled = True
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
                Me.ColarTodosToolStripMenuItem.Enabled = True
                Me.ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)

            Else
                Me.ColarToolStripMenuItem.Enabled = False
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": "
                Me.ColarTodosToolStripMenuItem.Enabled = False
                Me.ColarTodosToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado & " " & GetStrings(229 + gintLanguage)
            End If

            ' Pasting a channel onto itself is blocked by disabling the single-paste entry, while
            ' paste-to-all keeps the state set above.
            If fintCanalCopiado = shoCanal Then
                Me.ColarToolStripMenuItem.Enabled = False
                Me.ColarToolStripMenuItem.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiado
            End If

            ' Assigning the strip to the form makes it the menu that opens on right-click.
            Me.ContextMenuStrip = Me.ContextMenuStrip_CopyPaste

            AddHandler CopiarToolStripMenuItem.Click, AddressOf CopiarToolStripMenuItem_Click
            AddHandler ColarToolStripMenuItem.Click, AddressOf ColarToolStripMenuItem_Click
            AddHandler ColarTodosToolStripMenuItem.Click, AddressOf ColarTodosToolStripMenuItem_Click


        End If

    End Sub

    ''' <summary>
    ''' Paste delegates all of its work to AtualizaControlesCanaisDM.
    ''' </summary>
    Private Sub ColarToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColarToolStripMenuItem.Click
        Call AtualizaControlesCanaisDM()
    End Sub

    ''' <summary>
    ''' Records the current tab as the copy source for the paste entries built in the right-click
    ''' handler. A tab index of 0 is not recorded; it only disables paste and leaves
    ''' fintCanalCopiado unchanged.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        Dim shoCanal As Short 'Guarda o canal que foi clicado
        Dim shoAlarme As Short 'Guarda o alarme que foi clicado
        Dim intIdEqui As Integer
        Dim strNomeEqui As String

        shoCanal = 0
        shoAlarme = 0

        shoCanal = tabConfig.SelectedItem.Index
        shoAlarme = tabAlarm.SelectedItem.Index

        intIdEqui = 0
        strNomeEqui = ""
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        If shoCanal = 0 Then
            Me.ColarToolStripMenuItem.Enabled = False
        Else
            Me.ColarToolStripMenuItem.Enabled = True
            Me.CopiarToolStripMenuItem.Text = GetStrings(227 + gintLanguage) & ": " & shoCanal
            ' The copied channel and alarm indices are kept in form fields so that a later
            ' right-click or paste can read them.
            fintCanalCopiado = shoCanal
            fintAlarmeCopiado = shoAlarme
            Call AtualizaArrayDMSemAlarme()
        End If


    End Sub

End Class
