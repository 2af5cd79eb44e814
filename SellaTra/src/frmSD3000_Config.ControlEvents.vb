' Handles control events on the configuration form: the indicator min/max pair bounds the two
' alarm setpoints, and the reference and variable choices either unlock the retransmission
' low/high fields or fill them from the indicator. The same handlers check, round and bulk-adjust
' the two linearization grids, shift grid rows and queue a password command for the device. The
' controls themselves carry the state between handlers, together with globals such as
' gAsyncCmmdSend, gintLanguage and gobjFileStatus. Many handlers write into controls whose own
' events then fire. Setting a reference index re-enters the reference handler, and writing a grid
' cell re-enters the cell handler, so those handlers must settle when they are run a second time.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the setpoint ranges ordered even when the indicator pair is inverted, but only when
    ''' alarm 1's variable index is 5. For example, max 10 and min 50 give both setpoints the range
    ''' 10..50, and max 50 and min 10 give the same range.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                ' Inverted branch: the larger value (min) becomes Maximum and the smaller (max)
                ' becomes Minimum. NumericUpDown clamps any setpoint Value that falls outside the
                ' new range.
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If
            ' Passes the indicator values unswapped, max first and min second, so
            ' Sub_AjustaMaxMinLin gets them in raw order even when they are inverted.
            Call Sub_AjustaMaxMinLin(Me.nUpDowIndMax.Value, Me.nUpDowIndMin.Value)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other range handlers, this one does not check any alarm variable. It always
    ''' rebounds both setpoints, always calls Sub_AjustaMaxMinLin, and then copies the minimum into
    ''' the first row of the XS grid.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
            Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
        Else
            Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
            Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
        End If

        Call Sub_AjustaMaxMinLin(Me.nUpDowIndMax.Value, Me.nUpDowIndMin.Value)
        ' Guards against an empty grid; without this check, Rows(0) would throw.
        If Me.dgViewLinXS.Rows.Count > 0 Then
            ' This write raises dgViewLinXS.CellValueChanged, so the copied minimum goes through
            ' the range check and rounding unless ColValor is the first column.
            Me.dgViewLinXS.Rows(0).Cells("ColValor").Value = Me.nUpDowIndMin.Value
        End If
    End Sub
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Reference index 1 lets the user type the retransmission low/high values. Any other index
    ''' locks them, and when variable index 5 is chosen it mirrors them from the indicator min/max.
    ''' After that, the stored TRET setting is compared with the current selection to decide whether
    ''' the document counts as changed.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        If Me.cmbTRReferencia1.SelectedIndex = 1 Then
            Me.nUDLowR1.Enabled = True
            Me.nUDHighR1.Enabled = True
        Else
            Me.nUDLowR1.Enabled = False
            Me.nUDHighR1.Enabled = False
            If Me.cmbVarRetr1.SelectedIndex = 5 Then
                ' Maximum, Minimum and DecimalPlaces are copied before Value, because assigning a
                ' Value outside the current range throws ArgumentOutOfRangeException.
                Me.nUDLowR1.Maximum = Me.nUpDowIndMin.Maximum
                Me.nUDLowR1.Minimum = Me.nUpDowIndMin.Minimum
                Me.nUDLowR1.DecimalPlaces = Me.nUpDowIndMin.DecimalPlaces
                ' Setting Value raises nUDLowR1.ValueChanged, so the copied value is checked
                ' against ±30000 by nUpDwnLHigh_ValueChanged.
                Me.nUDLowR1.Value = Me.nUpDowIndMin.Value
                Me.nUDHighR1.Maximum = Me.nUpDowIndMax.Maximum
                Me.nUDHighR1.Minimum = Me.nUpDowIndMax.Minimum
                Me.nUDHighR1.DecimalPlaces = Me.nUpDowIndMax.DecimalPlaces
                Me.nUDHighR1.Value = Me.nUpDowIndMax.Value
            End If
        End If
        Dim intSelecFaixa As Integer = 0
        Dim intSelecRef As Integer = 0
        Dim lngIDEquip As Integer = 0
        Dim sngValConfig As Integer
        Dim strAuxEquipName As String = ""
        ' Only the equipment name is used afterwards, to build the table name; lngIDEquip is not
        ' read again.
        Call Sub_GetIDandNomeEqui(lngIDEquip, strAuxEquipName)
        ' Removes any "]" from the name so it cannot close the bracketed identifier early. For
        ' example, the name "AB]C" queries [ABC_Config], reading the row whose Mnemonico is
        ' 'TRET'.
        Dim strCommand As String = "SELECT * FROM [" & Replace(strAuxEquipName, "]", "") & "_Config] WHERE Mnemonico = " & "'TRET' ;"
        ' The stored value is read from Trab.mdb under gstrAppPathDB and placed in an Integer.
        sngValConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")

        ' Only a change made while this combo has focus can flag the document. Programmatic
        ' changes, such as those made by cmbVarRetr1_SelectedIndexChanged, skip the comparison
        ' unless the combo happens to be focused.
        If Me.cmbTRReferencia1.Focused = True Then
            ' The stored value packs two choices: range = value \ 2 and reference = value Mod 2.
            ' So 0→(0,0), 1→(0,1), 2→(1,0), 3→(1,1), and any other value leaves both at 0.
            If sngValConfig = 0 Then
                intSelecFaixa = 0
                intSelecRef = 0
            ElseIf sngValConfig = 1 Then
                intSelecFaixa = 0
                intSelecRef = 1
            ElseIf sngValConfig = 2 Then
                intSelecFaixa = 1
                intSelecRef = 0
            ElseIf sngValConfig = 3 Then
                intSelecFaixa = 1
                intSelecRef = 1
            End If


            ' Flags a change only when either combo differs from the stored setting and a file has
            ' been opened or saved. For example, stored 2 with range 1 and reference 1 selected
            ' differs in the reference, so frmMain is told a change exists.
            If (Me.cmbTRFaixa1.SelectedIndex <> intSelecFaixa Or Me.cmbTRReferencia1.SelectedIndex <> intSelecRef) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Limits the low retransmission value to ±30000. Out-of-range input shows a localized message
    ''' (GetStrings index shifted by gintLanguage) and resets the value to 0. That reset raises this
    ''' event again, but 0 passes the check.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDLowR1.ValueChanged
        Dim sngAux1 As Single = Me.nUDLowR1.Value
        If sngAux1 <= 30000 And sngAux1 >= -30000 Then
        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            Me.nUDLowR1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Same ±30000 rule for the high field, but an out-of-range value is replaced by the indicator
    ''' minimum instead of 0.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHighR1.ValueChanged
        Dim sngAux1 As Single = Me.nUDHighR1.Value
        If sngAux1 <= 30000 And sngAux1 >= -30000 Then
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            Me.nUDHighR1.Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub frmSD3000_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    ''' <summary>
    ''' This is the handler actually wired to the indicator minimum. Each alarm is handled on its
    ''' own: only a setpoint whose alarm variable index is 5 is rebounded to the ordered min/max
    ''' pair, and the others keep their range.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            End If

        End If
        If Me.cmbVarAlarm2.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirror of the minimum handler for the indicator maximum. Both handlers must stay identical
    ''' so the setpoint bounds follow whichever side was edited last.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            End If

        End If
        If Me.cmbVarAlarm2.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If

        End If
    End Sub

    Private Sub dgViewLinXS_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewLinXS.CellMouseDown

    End Sub

    ''' <summary>
    ''' Checks each edited XS data cell. It skips row -1 and column 0, which holds the point label
    ''' shown in messages. A non-numeric entry is reset to 0, values beyond ±30000 are reset to 0,
    ''' and anything else is rounded to the decimals chosen in cmbPontoDecimal.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged

        Dim sngValor As Single
        Dim sngMIN As Single
        Dim sngMAX As Single
        Dim intPontoD As Integer


        If e.RowIndex > -1 And e.ColumnIndex > 0 Then

            dgViewLinXS.Refresh()

            ' The combo index is used directly as the digit count. Index 1 turns 7.26 into 7.3,
            ' and index 0 yields whole numbers.
            intPontoD = cmbPontoDecimal.SelectedIndex
            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                ' Writing 0 re-enters this handler, which then accepts the value. Exit Sub keeps
                ' the non-numeric text from reaching the Single conversion below.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            ' The cell object is converted implicitly to Single, which is safe here only because
            ' IsNumeric passed just above.
            sngValor = dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value


            ' Both data columns currently share the same ±30000 limits; the split exists so each
            ' column could get its own limits.
            If e.ColumnIndex = 1 Then
                sngMIN = -30000
                sngMAX = 30000
            Else
                sngMIN = -30000
                sngMAX = 30000

            End If

            If sngValor > sngMAX Or sngValor < sngMIN Then

                ' The message wraps the row's label from column 0 with the same localized text on
                ' both sides.
                MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0


            Else


                ' Object.Equals also compares types, so a typed String never equals the rounded
                ' Double and is replaced once. That write re-enters the handler, which now finds
                ' the Double already rounded and writes nothing, ending the recursion.
                If Not Object.Equals(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(sngValor, intPontoD)) Then dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValor, intPontoD)

            End If

        End If
    End Sub


    ''' <summary>
    ''' Same validation and rounding as the XS grid, applied to the RS grid. Keep the two handlers
    ''' in step when changing limits or rounding.
    ''' </summary>
    Private Sub dgViewLinRS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged

        Dim sngValor As Single
        Dim sngMIN As Single
        Dim sngMAX As Single
        Dim intPontoD As Integer


        If e.RowIndex > -1 And e.ColumnIndex > 0 Then

            dgViewLinRS.Refresh()

            intPontoD = cmbPontoDecimal.SelectedIndex
            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If
            sngValor = dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value


            If e.ColumnIndex = 1 Then
                sngMIN = -30000
                sngMAX = 30000
            Else
                sngMIN = -30000
                sngMAX = 30000

            End If

            If sngValor > sngMAX Or sngValor < sngMIN Then

                MsgBox(GetStrings(524 + gintLanguage) & " " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " " & GetStrings(524 + gintLanguage), MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0


            Else


                If Not Object.Equals(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(sngValor, intPontoD)) Then dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngValor, intPontoD)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Channel 2 copy of the reference handler. It uses cmbVarRetr2, the R2 low/high fields and
    ''' cmbTRFaixa2, but reads the same TRET row and decodes it the same way.
    ''' </summary>
    Private Sub cmbTRReferencia2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged
        If Me.cmbTRReferencia2.SelectedIndex = 1 Then
            Me.nUDLowR2.Enabled = True
            Me.nUDHighR2.Enabled = True
        Else
            Me.nUDLowR2.Enabled = False
            Me.nUDHighR2.Enabled = False
            If Me.cmbVarRetr2.SelectedIndex = 5 Then
                Me.nUDLowR2.Maximum = Me.nUpDowIndMin.Maximum
                Me.nUDLowR2.Minimum = Me.nUpDowIndMin.Minimum
                Me.nUDLowR2.DecimalPlaces = Me.nUpDowIndMin.DecimalPlaces
                Me.nUDLowR2.Value = Me.nUpDowIndMin.Value
                Me.nUDHighR2.Maximum = Me.nUpDowIndMax.Maximum
                Me.nUDHighR2.Minimum = Me.nUpDowIndMax.Minimum
                Me.nUDHighR2.DecimalPlaces = Me.nUpDowIndMax.DecimalPlaces
                Me.nUDHighR2.Value = Me.nUpDowIndMax.Value
            End If
        End If

        Dim intSelecFaixa As Integer = 0
        Dim intSelecRef As Integer = 0
        Dim lngIDEquip As Integer = 0
        Dim sngValConfig As Integer
        Dim strAuxEquipName As String = ""
        Call Sub_GetIDandNomeEqui(lngIDEquip, strAuxEquipName)
        Dim strCommand As String = "SELECT * FROM [" & Replace(strAuxEquipName, "]", "") & "_Config] WHERE Mnemonico = " & "'TRET' ;"
        ' Both channels compare against this one TRET value, so a single stored setting decides
        ' the change flag for either channel.
        sngValConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")

        If Me.cmbTRReferencia2.Focused = True Then
            If sngValConfig = 0 Then
                intSelecFaixa = 0
                intSelecRef = 0
            ElseIf sngValConfig = 1 Then
                intSelecFaixa = 0
                intSelecRef = 1
            ElseIf sngValConfig = 2 Then
                intSelecFaixa = 1
                intSelecRef = 0
            ElseIf sngValConfig = 3 Then
                intSelecFaixa = 1
                intSelecRef = 1
            End If


            If (Me.cmbTRFaixa2.SelectedIndex <> intSelecFaixa Or Me.cmbTRReferencia2.SelectedIndex <> intSelecRef) AndAlso (gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub cmbTRFaixa2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged
    End Sub

    Private Sub nUpDwnLHigh2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub nUpDwnLLow2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tabRetrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabRetrans.Click

    End Sub
    ''' <summary>
    ''' Runs only while the online bit is set in gintOnLineStatus. It asks for a password, compares
    ''' it case-insensitively against a fixed value, and on a match stores it in
    ''' gintSenhaCalibSD3000 before queuing a send.
    ''' </summary>
    Private Sub cmdPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassword.Click
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Return
        Dim lngIndex As Long
        Dim strTermino As String
        Dim strComando As String
        Dim strEntrada As String = InputBox("Please entry with a valid password:", "Password", "")

        If StrComp(strEntrada, "9999", vbTextCompare) = 0 Then
            gintSenhaCalibSD3000 = strEntrada
        Else
            MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A command is queued only for a real event call with both sender and e set. A call with
        ' Nothing arguments stops after storing the password.
        If sender IsNot Nothing Then
            If e Is Nothing Then
                Exit Sub
            End If
            lngIndex = 0
            strComando = ""
            strTermino = ""
            strTermino = Chr(0) & Chr(0) & Chr(0) & Chr(0)
            ' Grows the shared send queue by one slot. UBound needs gAsyncCmmdSend to be
            ' dimensioned already, and ReDim Preserve keeps the earlier entries.
            lngIndex = UBound(gAsyncCmmdSend, 1) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            ' The frame is the device ID byte, "@", the password's high byte and low byte, "7",
            ' then four NUL characters. For example, 1234 gives Chr(4) and Chr(210), because 1234
            ' = 4*256 + 210. Chr accepts only 0..255, so the high byte limits the password to
            ' values below 65536.
            strComando = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & "7" & strTermino
            gAsyncCmmdSend(lngIndex).Buffer = strComando
            ' Each queued entry carries a 1000 timeout and a CommandIndex constant that identifies
            ' which kind of command it is.
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibSD3000SenhaLibReg
        End If
    End Sub

    Private Sub optMassaA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMassaA.CheckedChanged

    End Sub

    ''' <summary>
    ''' Every listed variable forces reference index 1. Indices 0 to 4 then lock the reference
    ''' combo, while 5 and 6 leave it editable. When the index actually changes, this raises
    ''' cmbTRReferencia_SelectedIndexChanged, which enables the low/high fields.
    ''' </summary>
    Private Sub cmbVarRetr1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr1.SelectedIndexChanged
        Select Case Me.cmbVarRetr1.SelectedIndex
            Case 0 'VAZÃO
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = False

            Case 1 'CORRENTE
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = False

            Case 2 'TENSÃO
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = False

            Case 3 'N. SENSOR DE LIQUIDO
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = False

            Case 4 'N. SENSOR DE IMERSÃO
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = False

            Case 5
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = True
            Case 6
                Me.cmbTRReferencia1.SelectedIndex = 1
                Me.cmbTRReferencia1.Enabled = True
        End Select
        ' The gbRetVal group depends on both channels, so it is recomputed here and in the channel
        ' 2 handler. It stays enabled while either channel selects index 6.
        If Me.cmbVarRetr1.SelectedIndex = 6 Or Me.cmbVarRetr2.SelectedIndex = 6 Then
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Variable index 5 ties setpoint 1's range to the ordered indicator pair. Any other index
    ''' restores the fixed ±30000 range, and NumericUpDown clamps a current value that lies outside
    ''' the new range.
    ''' </summary>
    Private Sub cmbVarAlarm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm1.SelectedIndexChanged
        If Me.cmbVarAlarm1.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint1.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint1.Minimum = Me.nUpDowIndMin.Value
            End If

        Else
            Me.nUpDowSetPoint1.Maximum = 30000
            Me.nUpDowSetPoint1.Minimum = -30000
        End If

    End Sub

    ''' <summary>
    ''' Channel 2 copy of the retransmission variable handler. It updates only cmbTRReferencia2 but
    ''' recomputes gbRetVal from both channels.
    ''' </summary>
    Private Sub cmbVarRetr2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarRetr2.SelectedIndexChanged
        Select Case Me.cmbVarRetr2.SelectedIndex
            Case 0 'VAZÃO
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = False

            Case 1 'CORRENTE
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = False

            Case 2 'TENSÃO
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = False

            Case 3 'N. SENSOR DE LIQUIDO
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = False

            Case 4 'N. SENSOR DE IMERSÃO
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = False

            Case 5
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = True
            Case 6
                Me.cmbTRReferencia2.SelectedIndex = 1
                Me.cmbTRReferencia2.Enabled = True
        End Select
        If Me.cmbVarRetr1.SelectedIndex = 6 Or Me.cmbVarRetr2.SelectedIndex = 6 Then
            gbRetVal.Enabled = True
        Else
            gbRetVal.Enabled = False

        End If

    End Sub

    Private Sub nUpDowSetPoint1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowSetPoint1.ValueChanged

    End Sub

    ''' <summary>
    ''' Alarm 2 counterpart of the alarm 1 handler, working on nUpDowSetPoint2 only.
    ''' </summary>
    Private Sub cmbVarAlarm2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVarAlarm2.SelectedIndexChanged
        If Me.cmbVarAlarm2.SelectedIndex = 5 Then
            If Me.nUpDowIndMax.Value < Me.nUpDowIndMin.Value Then
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMin.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMax.Value
            Else
                Me.nUpDowSetPoint2.Maximum = Me.nUpDowIndMax.Value
                Me.nUpDowSetPoint2.Minimum = Me.nUpDowIndMin.Value
            End If

        Else
            Me.nUpDowSetPoint2.Maximum = 30000
            Me.nUpDowSetPoint2.Minimum = -30000
        End If

    End Sub

    Private Sub optCtlrXSHabilita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtlrXSHabilita.CheckedChanged

    End Sub

    Private Sub nUpDowOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowOffSet.ValueChanged

    End Sub

    ''' <summary>
    ''' Applies the factor in txtFatorMulRS to column 2 of every RS row, using the operation of the
    ''' checked radio button. Multiply affects all rows, while add and subtract affect only rows
    ''' whose column 1 is above 0. For example, factor 2 on a row (10, 5) gives 10 for multiply, 7
    ''' for add and 3 for subtract.
    ''' </summary>
    Private Sub cmdFatorMul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulRS.Click
        If IsNumeric(txtFatorMulRS.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulRS.Text = 1
            Exit Sub
        End If
        Dim i As Byte
        Dim sngindice As Single
        Try
            For i = 1 To dgViewLinRS.Rows.Count
                sngindice = dgViewLinRS.Rows(i - 1).Cells(2).Value
                ' Each write raises CellValueChanged, so every result is range-checked and rounded
                ' as it is stored.
                If Me.radioFatorMulRS.Checked = True Then dgViewLinRS.Rows(i - 1).Cells(2).Value = sngindice * Val(Me.txtFatorMulRS.Text)
                If Me.radioFatorAdiRS.Checked = True And dgViewLinRS.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLinRS.Rows(i - 1).Cells(2).Value = sngindice + Val(Me.txtFatorMulRS.Text)
                End If
                If Me.radioFatorSubRS.Checked = True And dgViewLinRS.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLinRS.Rows(i - 1).Cells(2).Value = sngindice - Val(Me.txtFatorMulRS.Text)
                End If


            Next

        Catch ex As Exception
            ' An exception stops the loop at the row where it happened, and rows already processed
            ' keep their new values.
            MessageBox.Show(ex.Message)
        End Try
        dgViewLinRS.Update()
        ' Resetting the text to 1 means a repeated multiply leaves the values unchanged.
        Me.txtFatorMulRS.Text = 1
    End Sub

    ''' <summary>
    ''' XS counterpart of the RS factor button, with the same column rules and the same reset to 1.
    ''' </summary>
    Private Sub cmdFatorMulXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulXS.Click
        If IsNumeric(txtFatorMulXS.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulXS.Text = 1
            Exit Sub
        End If
        Dim i As Byte
        Dim sngindice As Single
        Try
            For i = 1 To dgViewLinXS.Rows.Count
                sngindice = dgViewLinXS.Rows(i - 1).Cells(2).Value
                If Me.radioFatorMulXS.Checked = True Then dgViewLinXS.Rows(i - 1).Cells(2).Value = sngindice * Val(Me.txtFatorMulXS.Text)
                If Me.radioFatorAdiXS.Checked = True And dgViewLinXS.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLinXS.Rows(i - 1).Cells(2).Value = sngindice + Val(Me.txtFatorMulXS.Text)
                End If
                If Me.radioFatorSubXS.Checked = True And dgViewLinXS.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLinXS.Rows(i - 1).Cells(2).Value = sngindice - Val(Me.txtFatorMulXS.Text)
                End If


            Next


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgViewLinXS.Update()
        Me.txtFatorMulXS.Text = 1
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, inserts a blank point at the current row by shifting the rows
    ''' above it up one place. The top row's values are dropped, and the rows below stay as they
    ''' are. For example, rows A,B,C,D with the current row at 2 become B,C,0,D.
    ''' </summary>
    Private Sub MnuAddLineUpXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineUpXS.Click
        Dim LineOff As Integer
        Dim ColOff As Integer

        LineOff = dgViewLinXS.CurrentCellAddress.Y
        ColOff = dgViewLinXS.CurrentCellAddress.X

        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbNo Then
            Exit Sub
        End If
        Dim dgvAuxiliar As New DataGridView
        Dim index As Integer
        ' The row values are copied into fdgvAuxLin first, so the shift reads the original data
        ' and not rows it has already overwritten. fdgvAuxLin must therefore hold at least
        ' Rows.Count entries.
        For index = 0 To (dgViewLinXS.Rows.Count - 1)
            fdgvAuxLin(index).sintLinIn = dgViewLinXS.Rows(index).Cells(1).Value
            fdgvAuxLin(index).sintLinOut = dgViewLinXS.Rows(index).Cells(2).Value
        Next
        Dim i As Integer
        For i = 0 To (dgViewLinXS.Rows.Count - 1)
            If i < LineOff Then
                ' For i below LineOff, i + 1 is at most LineOff, so the read always stays inside
                ' the copied range.
                dgViewLinXS.Rows(i).Cells(1).Value = fdgvAuxLin(i + 1).sintLinIn
                dgViewLinXS.Rows(i).Cells(2).Value = fdgvAuxLin(i + 1).sintLinOut
            ElseIf i = LineOff Then
                dgViewLinXS.Rows(i).Cells(1).Value = 0
                dgViewLinXS.Rows(i).Cells(2).Value = 0
            ElseIf i > LineOff Then

            End If
        Next
    End Sub

    Private Sub dgViewLinRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgViewLinRS.Click


    End Sub

    ''' <summary>
    ''' On a right click, enables the RS popup items and attaches MnuSD3000_AddLineRS as the grid's
    ''' context menu.
    ''' </summary>
    Private Sub dgViewLinRS_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinRS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Sub_HabilitaDesabilitaMenuPopUpRS(True)
            Me.dgViewLinRS.ContextMenuStrip = Me.MnuSD3000_AddLineRS
        End If

    End Sub

    ''' <summary>
    ''' XS counterpart: enables the XS popup items and attaches MnuSD3000_AddLineXS.
    ''' </summary>
    Private Sub dgViewLinXS_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinXS.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call Sub_HabilitaDesabilitaMenuPopUpXS(True)
            Me.dgViewLinXS.ContextMenuStrip = Me.MnuSD3000_AddLineXS

        End If
    End Sub

    Private Sub dgViewLinXS_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgViewLinXS.DragOver

    End Sub

    ''' <summary>
    ''' Writes the current cell's row and column to the console on every selection change.
    ''' CurrentCellAddress reports -1,-1 when there is no current cell.
    ''' </summary>
    Private Sub dgViewLinXS_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinXS.SelectionChanged
        Dim LineOff As Integer
        Dim ColOff As Integer

        LineOff = dgViewLinXS.CurrentCellAddress.Y
        ColOff = dgViewLinXS.CurrentCellAddress.X
        Console.WriteLine(LineOff.ToString & " " & ColOff.ToString)
    End Sub

    Private Sub dgViewLinXS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinXS.MouseLeave

    End Sub
End Class
