' Event handlers for this configuration form that check numeric input in grids and up-down
' controls, keep the two setpoint controls bounded by the indicator minimum and maximum, filter
' keystrokes in the totalizer setpoint text boxes, and queue a totalizer control write for the
' device. Many handlers correct bad input by writing a replacement into the same control. That
' write raises the same event again, so each replacement value is chosen to pass the check on the
' second pass. The clear command works through shared module state: the online status flags,
' gbytID and the gAsyncCmmdSend queue.
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Convert

Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged
        Dim vUBx As Single
        Dim lValor As Single
        ' NumericUpDown.Value is a Decimal, so it is converted to Single before the range test.
        vUBx = CSng(Convert.ToSingle(nUpDwnLLow.Value))
        '***** Verifica se é Strain Gauge e se está dentro da faixa
        If cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow.Minimum = -200
        End If
        lValor = vUBx
        ' The empty Then branch lets values from -30000 to 30000 through unchanged; only values
        ' outside that range reach the Else branch.
        If (lValor <= 30000 And lValor >= -30000) Then
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            ' The rejected value is replaced with the indicator minimum, and this assignment
            ' raises ValueChanged again for that value.
            nUpDwnLLow.Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTot.CellContentClick
    End Sub

    Private Sub dgTot_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTot.CellValueChanged
        ' Row -1 is the header, and columns 0 and 1 are never checked, so only parameter value
        ' cells are tested.
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            If Not IsNumeric(dgTot.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor do Parâmetro: " & dgTot.Rows(e.RowIndex).Cells("colPrmTot").Value & " não é válido.", MsgBoxStyle.Critical)
                ' Writing 1 raises CellValueChanged again; 1 is numeric, so the second pass ends
                ' without a message.
                dgTot.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1
                dgTot.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
        End If

    End Sub


    Private Sub frmI200_Config_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

        ' The setpoint range follows the indicator limits in either order, so min 100 and max 0
        ' still give setpoints a range of 0 to 100. NumericUpDown clamps each setpoint value into
        ' its new range.
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then ' inversão
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If

        ' The current max and min are passed as set, even when inverted.
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

        If dgViewLin.Rows.Count > 0 Then
            ' Row 0 of the linearization grid always takes the indicator minimum, which raises
            ' dgViewLin's CellValueChanged handler for that cell.
            dgViewLin.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If



    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        ' Same bound update as the minimum handler, but the first linearization row is left
        ' unchanged here.
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then ' inversão
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If

        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

    End Sub

    Private Sub dgViewLin_CellValueChanged1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        Dim intDec As Integer
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()
            intDec = cmbPontoDecimal.SelectedIndex
            Dim maxx As Single
            Dim minn As Single
            ' A non-numeric entry becomes 0 and stays selected so the user sees which cell was
            ' rejected.
            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            Dim data As Single
            data = dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            ' Columns 3 and 4 hold the allowed minimum and maximum for the row being edited.
            minn = dgViewLin.Rows(e.RowIndex).Cells.Item(3).Value
            maxx = CSng(dgViewLin.Rows(e.RowIndex).Cells.Item(4).Value)
            If data > maxx Or data < minn Then
                ' When fblnCameFromAjustaMaxMinLin is set, the message is skipped but the value is
                ' still reset below.
                If Not fblnCameFromAjustaMaxMinLin Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                End If

                ' The write is skipped when the cell already holds 0. Otherwise a row whose range
                ' excludes 0 would loop: with min 10, max 50, typing 60 writes 0; the rerun finds
                ' 0 out of range, sees it already stored, and stops.
                If Not Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 0) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else

                ' The decimal places come from the decimal point combo index, so index 2 turns
                ' 12.347 into 12.35. A combo with no selection gives -1, which Math.Round rejects.
                ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                If Not Object.Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(CDbl(data), intDec)) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(CDbl(data), intDec)
            End If
        End If
    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEntradaFreq.ValueChanged





    End Sub

    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al1.KeyPress
        Dim sepDec As Short, key As Short
        Dim nBits As String

        ' Only the first character of the culture's currency decimal separator is compared, since
        ' Asc reads one character.
        nBits = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        sepDec = Asc(nBits)
        key = Asc(e.KeyChar)
        ' Backspace (8), the decimal separator and the digits 0 to 9 pass; any other key is
        ' replaced with Chr(0) and a beep sounds.
        If (key <> 8) And (key <> sepDec) Then
            If key < Asc("0") Or key > Asc("9") Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotSP_Al1.TextChanged
    End Sub

    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotSP_Al2.KeyPress
        Dim sepDec As Short, key As Short
        Dim nBits As String

        ' Same key filter as the first alarm setpoint box.
        nBits = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        sepDec = Asc(nBits)
        key = Asc(e.KeyChar)
        If (key <> 8) And (key <> sepDec) Then
            If key < Asc("0") Or key > Asc("9") Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotSP_Al2.TextChanged
    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdLimparTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimparTot.Click
        Dim vLng As Integer
        Dim vInt As Integer
        Dim vInt2 As Integer
        Dim UBx As Integer
        Dim lint As Integer
        Dim lint_param As Integer
        Dim intDato As Integer

        ' Both values are combined with a bitwise And, so the command is queued only when they
        ' share a set bit.
        If gintOnLineStatus And gcstOnlineState Then
            lint = 0
            If optLigaTot.Checked Then
                lint = 1
            Else
                lint = 0
            End If

            lint_param = 0

            ' Bit 1 is always set, whatever the controls show.
            lint_param = 2

            UBx = 0
            If optAtuaTecDesab.Checked Then
                UBx = 4
            Else
                UBx = 0
            End If

            vInt2 = 0

            If optEnDigDesab.Checked Then
                vInt2 = 8
            Else
                vInt2 = 0
            End If


            ' Each option adds one bit: optLigaTot bit 0, optAtuaTecDesab bit 2, optEnDigDesab bit
            ' 3. With all three checked, 1 Or 2 Or 4 Or 8 gives 15; with none checked, the result
            ' is 2.
            intDato = lint Or (lint_param * 1.0) Or UBx Or vInt2

            ' The new TOT_CTRL value is stored in the configuration first, and then its offset is
            ' looked up to address the device write.
            vLng = MDBFunInt_UpdateConfigI200("TOT_CTRL", intDato)

            If vLng <= 0 Then
            End If
            vInt = MDBFunInt_GetOffsetI200("TOT_CTRL")

            Dim NextData As Long = 0
            Dim Bufftmp As String = ""
            ' The queue grows by one slot, and the command goes at the new last index.
            NextData = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(NextData)

            ' The frame is the device ID, the byte 6, then the offset and the data, each split
            ' into high and low bytes. For example, offset 300 gives bytes 1 and 44.
            Bufftmp = Chr(gbytID) & Chr(6) & Chr(vInt \ 256) & Chr(vInt Mod 256) & Chr(intDato \ 256) & Chr(intDato Mod 256)
            gAsyncCmmdSend(NextData).Buffer = Bufftmp
            gAsyncCmmdSend(NextData).Buffer = Bufftmp
            gAsyncCmmdSend(NextData).TimeOut = 1000
            ' CommandIndex marks this queued entry as the clear-totalizer command.
            gAsyncCmmdSend(NextData).CommandIndex = gcstAsyncOLSendCmdLimpaTot
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the DataGridView from showing its default
    ''' error dialog for this grid.
    ''' </summary>
    Private Sub dgViewSaida_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError
    End Sub
End Class
