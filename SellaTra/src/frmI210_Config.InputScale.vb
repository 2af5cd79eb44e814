' Manages the input-scale part of the I210 configuration form: sensor type, decimal point,
' indication range, offset, alarm enabling and a linearization table held in dgViewLin. Choosing a
' sensor type reads that equipment's Equip_Detail row to set the decimal point, the limits and
' which controls can be edited. Choosing a decimal point rescales every numeric control from the
' stored IndMax and IndMin. Scale changes re-clamp the grid points, and the grid is later written
' as 16-bit config values. fintPDecimal and fintCanal are shared across these handlers, and a
' selection that differs from the stored one flags the open document as changed.
Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form

    '- Declarações das variáveis

    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean
        ' Starts True and only ever turns False, so one failed write marks the whole save as
        ' failed while the remaining rows are still written.
        Dim blnRetorno As Boolean = True
        Dim singData As Single
        Dim strEquipName As String
        Dim intEquipId As Integer
        Dim intLin As Byte
        Dim fltLin As Single
        Dim strMnem As String
        Dim strMnemOut As String
        Dim strSQL As String = ""

        singData = 0
        intEquipId = 0
        strEquipName = ""

        Call Sub_GetIDandNomeEqui(intEquipId, strEquipName)

        ' Rows are counted from 1 here, so every grid access uses intLin - 1 as the zero-based
        ' index.
        For intLin = 1 To dgViewLin.Rows.Count
            strMnem = ""
            strMnemOut = ""
            ' The zero pad depends on the row position, not on the value in column 0: the third
            ' row with 3 in column 0 gives LIN_IN_03 and LIN_OUT_03, and the twelfth row with 12
            ' gives LIN_IN_12.
            If intLin < 10 Then
                strMnem = "LIN_IN_0" & dgViewLin.Rows(intLin - 1).Cells(0).Value
                strMnemOut = "LIN_OUT_0" & dgViewLin.Rows(intLin - 1).Cells(0).Value
            Else
                strMnem = "LIN_IN_" & dgViewLin.Rows(intLin - 1).Cells(0).Value
                strMnemOut = "LIN_OUT_" & dgViewLin.Rows(intLin - 1).Cells(0).Value

            End If
            ' Column 1 holds the input point and column 2 the output point of each linearization
            ' pair.
            fltLin = CType(dgViewLin.Rows(intLin - 1).Cells(1).Value, Single)
            singData = CType(dgViewLin.Rows(intLin - 1).Cells(2).Value, Single)

            ' Negative values are stored as their 16-bit two's-complement equivalent, e.g. -5
            ' becomes 65536 - 5 = 65531; non-negative values pass through unchanged.
            If fltLin < 0 Then fltLin = 65536.0F - (fltLin * -1)
            ' A return of zero or less from the update helper counts as a failed write.
            If MDBFunInt_UpdateConfigSD3000(strMnem, fltLin) <= 0 Then
                blnRetorno = False
            End If
            ' Same 16-bit mapping for the output point.
            If singData < 0 Then singData = 65536.0F - (singData * -1)
            If MDBFunInt_UpdateConfigSD3000(strMnemOut, singData) <= 0 Then
                blnRetorno = False
            End If
        Next

        ' The enable checkbox is saved as 1 or 0 under LINON, through the I210 config writer
        ' rather than the SD3000 one used for the points.
        If chkHabilitaLin.Checked = True Then
            singData = 1
        Else
            singData = 0
        End If
        If MDBFunInt_UpdateConfigI210("LINON", singData) <= 0 Then
            blnRetorno = False
        End If

        Return blnRetorno

    End Function

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click

        ' The save runs before Close, while the form's controls still hold the values being
        ' written.
        Call FunBlnSalvarConfigDB_I210()
        Me.Close()

    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress

        '- Inibe alteração de ComboBox
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Dim intPrevSensor As Integer

        ' Holds the newly selected index, read after the change.
        intPrevSensor = cmbTipoSensor.SelectedIndex

        ' Refreshes the decimal point, limits and control enabling for the new sensor type.
        Call Sub_HabilitaIndMinEIndMax()

        ' Only sensor type 16 uses the maximum-frequency group.
        If intPrevSensor = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False
        End If

        ' The document is marked changed only when the new type differs from the one held in
        ' sObjBussinesI210 and a file is open or has been saved.
        If intPrevSensor <> sObjBussinesI210.GetTipoSensor Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    Private Sub Sub_HabilitaIndMinEIndMax()

        Dim intCanal As Integer
        Dim intIDEqui As Integer = 0
        Dim RstEquipDetail As DAO.Recordset
        Dim strEquipName As String = ""
        Dim strSQL As String = ""
        Dim intMultFactor As Integer
        Dim intQtdeCasa As Integer
        Dim sngValor As Single

        intCanal = fintCanal

        Call Sub_GetIDandNomeEqui(intIDEqui, strEquipName)

        ' One Equip_Detail row per equipment ID and sensor type holds the scale rules; the ID and
        ' selected index are concatenated straight into the query text.
        strSQL = "SELECT * " & _
                "FROM [Equip_Detail] " & _
                "WHERE Index = " & intIDEqui & " " & _
                    "AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        RstEquipDetail = gdbConst.OpenRecordset(strSQL)

        If RstEquipDetail.EOF = False Then

            ' verifica se esta ligado a um tensor, pois o tensor tem capacidade de ajustar o ponto decimal //
            If RstEquipDetail.Fields("TipoSensor").Value = 8 Then   ' tipo sensor corrente tensor
                ' Setting SelectedIndex raises cmbPontoDecimal_SelectedIndexChanged when the index
                ' actually changes, which rescales every control from IndMax and IndMin; the
                ' Select Case below then overrides the indication limits again.
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf RstEquipDetail.Fields("TipoSensor").Value >= 0 And RstEquipDetail.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf RstEquipDetail.Fields("TipoSensor").Value = 14 Then ' LIN3UNI User Program acumulador linearizado 3 casas unidade
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf RstEquipDetail.Fields("TipoSensor").Value = 16 Then ' LIN3UNI User Program acumulador frequência
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf RstEquipDetail.Fields("TipoSensor").Value = 17 Then ' LIN3UNI User Program acumulador frequência
            End If


            ' Type 17 and any type not listed above keep whatever decimal point is already
            ' selected.
            intQtdeCasa = 0
            intMultFactor = 0

            ' Limits shrink tenfold per decimal place so the raw value stays within ±30000, and
            ' the same factor converts the stored ValorMaximo and ValorMinimo into display units.
            Select Case cmbPontoDecimal.SelectedIndex
                '- Sem casas decimais
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    intQtdeCasa = 0
                    intMultFactor = 1
                    '- 1 casa decimal
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    intQtdeCasa = 1
                    intMultFactor = 10
                    '- 2 casas decimais
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    intQtdeCasa = 2
                    intMultFactor = 100
                    '- 3 casas decimais
                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    intQtdeCasa = 3
                    intMultFactor = 1000
                    '- 4 casas decimais
                Case 4
                    nUpDowIndMax.Maximum = 3
                    nUpDowIndMax.Minimum = -3
                    nUpDowIndMin.Maximum = 3
                    nUpDowIndMin.Minimum = -3
                    intQtdeCasa = 4
                    intMultFactor = 10000
                ' Any other index leaves the limits untouched and uses no decimals with factor 1.
                Case Else
                    intMultFactor = 1
            End Select

            sngValor = 0

            ' Type 8 selects one decimal place above, yet its stored limits are used without
            ' division.
            If RstEquipDetail.Fields("TipoSensor").Value = 8 Then
                intMultFactor = 1
            End If

            ' When the row forbids editing (Alterar False) the limits come from the database, or
            ' from the device values when the field is null; editable rows keep the values already
            ' on screen.
            If RstEquipDetail.Fields("Alterar").Value = False Then

                If Not IsDBNull(RstEquipDetail.Fields("ValorMaximo").Value) Then

                    ' With 2 decimals a ValorMaximo of 25000 shows as 250; 40000 would give 400,
                    ' above the 300 limit, so the maximum is clamped to 300.
                    sngValor = RstEquipDetail.Fields("ValorMaximo").Value / intMultFactor


                    If sngValor > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = sngValor
                    End If
                ElseIf (sObjBussinesI210.GetIndMax(fintCanal) And &H8000) = &H8000 Then
                    nUpDowIndMax.Value = -1 * (65536 - sObjBussinesI210.GetIndMax(fintCanal))

                Else
                    nUpDowIndMax.Value = sObjBussinesI210.GetIndMax(fintCanal)
                End If
                nUpDowIndMax.DecimalPlaces = intQtdeCasa

                If Not IsDBNull(RstEquipDetail.Fields("ValorMinimo").Value) Then

                    sngValor = RstEquipDetail.Fields("ValorMinimo").Value / intMultFactor

                    ' Only the lower bound is checked for the minimum, as only the upper bound is
                    ' checked for the maximum.
                    If sngValor < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = sngValor
                    End If
                ElseIf (sObjBussinesI210.GetIndMin(fintCanal) And &H8000) = &H8000 Then
                    nUpDowIndMin.Value = -1 * (65536 - sObjBussinesI210.GetIndMin(fintCanal))
                Else
                    nUpDowIndMin.Value = sObjBussinesI210.GetIndMin(fintCanal)
                End If
                nUpDowIndMin.DecimalPlaces = intQtdeCasa

            End If

            ' Editable rows unlock the scale, decimal point and offset; locked rows lock the scale
            ' and decimal point, and also the offset for types 14 and 15.
            If RstEquipDetail.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

                If RstEquipDetail.Fields("TipoSensor").Value = 14 Or RstEquipDetail.Fields("TipoSensor").Value = 15 Then

                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True

                End If

            End If


            ' Alarm groups are disabled for types 15 and 17 and enabled for every other type.
            If RstEquipDetail.Fields("TipoSensor").Value = 15 Or RstEquipDetail.Fields("TipoSensor").Value = 17 Then ' LIN3UNI User Program frequencia
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

        Else
            ' No row for this equipment and sensor type: a language-indexed message is shown and
            ' the controls keep their previous state.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical, gstrDLGware)
            RstEquipDetail.Close()
            Exit Sub
        End If
        RstEquipDetail.Close()

    End Sub

    ''' <summary>
    ''' Resets the scale for a counter-style setup: same Equip_Detail lookup as
    ''' Sub_HabilitaIndMinEIndMax, but the indication limits are zeroed with no decimals instead of
    ''' loaded from the row.
    ''' </summary>
    Private Sub Sub_AjustaContador()
        Dim intCanal As Integer
        Dim RstEquipDetail As DAO.Recordset
        Dim strEquipName As String = ""
        Dim intIDEqui As Integer = 0
        Dim strSQL As String = ""

        intCanal = fintCanal


        Call Sub_GetIDandNomeEqui(intIDEqui, strEquipName)


        strSQL = "SELECT * " & _
                       "FROM [Equip_Detail] " & _
                       "WHERE Index = " & intIDEqui & " " & _
                           "AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        RstEquipDetail = gdbConst.OpenRecordset(strSQL)

        ' Unlike Sub_HabilitaIndMinEIndMax, a missing row is silent and leaves every control
        ' unchanged.
        If RstEquipDetail.EOF = False Then


            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            ' Selecting index 0 can raise the decimal-point handler, which rescales the controls
            ' from the stored IndMax and IndMin.
            cmbPontoDecimal.SelectedIndex = 0

            If RstEquipDetail.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True

            Else
                ' Here the offset keeps its current enabled state when the row is locked.
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False

            End If

            ' Only type 17 disables the alarm groups in this path.
            If RstEquipDetail.Fields("TipoSensor").Value = 17 Then ' LIN3UNI User Program acumulador frequência
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

        End If
        RstEquipDetail.Close()

    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress

        '-Inibe mudança de valor do ComboBox com teclas
        e.KeyChar = String.Empty

    End Sub

    ''' <summary>
    ''' Clamps every linearization point to the scale; the two ValueChanged handlers below call it
    ''' with the current indication maximum and minimum.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)

        Dim intRowCount As Integer
        Dim blnflagMsg As Boolean = False
        Dim sngIndMin As Single
        Dim sngIndMax As Single
        Dim sngLimMin As Single
        Dim sngLimMax As Single
        Dim sngVlrInMax As Single
        Dim sngVlrInMin As Single
        Dim strFormat As String

        ' Rounded to the active precision, e.g. 12.3456 with 2 decimals becomes 12.35, before
        ' being compared with the grid inputs.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)

        For intRowCount = 1 To dgViewLin.Rows.Count

            sngVlrInMax = CType(dgViewLin.Rows(intRowCount - 1).Cells(1).Value, Single)
            sngVlrInMin = CType(dgViewLin.Rows(intRowCount - 1).Cells(2).Value, Single)
            sngIndMin = nUpDowIndMin.Value
            sngIndMax = nUpDowIndMax.Value

            ' An input outside [min, max] is replaced by the minimum, not the nearest bound: with
            ' a scale of 0 to 100, an input of 120 becomes 0.
            If sngVlrInMax > psngMax Or sngVlrInMax < psngMin Then
                blnflagMsg = True
                sngVlrInMax = psngMin
            End If

            ' The flag is raised before each programmatic cell write and is cleared only when the
            ' adjustment message is shown.
            fblnCameFromAjustaMaxMinLin = True

            '- testando o atualizar a celula
            dgViewLin.Refresh()
            ' The cell is written back on every pass, even when its value did not change.
            dgViewLin.Rows(intRowCount - 1).Cells(1).Value = sngVlrInMax

            strFormat = ""
            ' Outputs (column 2) are checked against fixed limits that depend only on the
            ' precision: 0 → ±30000, 1 → ±3000, 2 → ±300, 3 → ±30, 4 → ±3. An out-of-range output
            ' is set to the lower limit, so with 1 decimal an output of 3500 becomes -3000.
            Select Case fintPDecimal
                Case 0
                    sngLimMin = -30000
                    sngLimMax = 30000
                    strFormat = ""
                Case 1
                    sngLimMin = -3000
                    sngLimMax = 3000
                    strFormat = ".0"
                Case 2
                    sngLimMin = -300
                    sngLimMax = 300
                    strFormat = ".00"
                Case 3
                    sngLimMin = -30
                    sngLimMax = 30
                    strFormat = ".000"
                Case 4
                    sngLimMin = -3
                    sngLimMax = 3
                    strFormat = ".0000"
            End Select

            If sngVlrInMin > sngLimMax Or sngVlrInMin < sngLimMin Then
                blnflagMsg = True
                sngVlrInMin = sngLimMin
            End If

            fblnCameFromAjustaMaxMinLin = True

            '- testando o atualizar a celula
            dgViewLin.Refresh()
            dgViewLin.Rows(intRowCount - 1).Cells(2).Value = sngVlrInMin

        Next

        ' One message covers all rows adjusted in this pass.
        If blnflagMsg = True Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.",
                   MsgBoxStyle.Exclamation)


        End If

    End Sub

    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim intCanal As Integer = 0
        Dim intIndMax As Integer
        Dim intIndMin As Integer
        Dim blndefDir As Boolean

        Dim intMultFactor As Integer = 0
        Dim intIndEqui As Integer
        Dim intMultip As Integer
        Dim RstEquipDetail As DAO.Recordset = Nothing
        Dim fltIncrement As Single
        Dim strEquipName As String
        Dim strSQL As String = ""
        Dim intIndTipSensor As Integer
        intIndMax = 0
        intIndMin = 0
        fltIncrement = 0
        intIndEqui = 0
        intMultip = 0
        intMultFactor = 0
        strEquipName = ""

        Try
            Call Sub_GetIDandNomeEqui(intIndEqui, strEquipName)

            ' Leaves at once when the precision has not changed, so setting the same index again
            ' does nothing.
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then Exit Sub

            ' fintPDecimal is updated before the lookup, so it holds the new precision even if a
            ' null IndMax or IndMin ends the handler below with no control changed.
            fintPDecimal = cmbPontoDecimal.SelectedIndex
            intIndTipSensor = cmbTipoSensor.SelectedIndex
            strSQL = "SELECT * FROM Equip_Detail " & _
            "WHERE Index = " & CType(intIndEqui, String) & _
            " AND TipoSensor = " & CType(intIndTipSensor, String) & ";"

            RstEquipDetail = gdbConst.OpenRecordset(strSQL)

            ' If no row matches, IndMax and IndMin stay 0 and every control below gets a range of
            ' 0 to 0.
            If RstEquipDetail.EOF = False Then

                If IsDBNull(RstEquipDetail.Fields("IndMax").Value) Then
                    RstEquipDetail.Close()
                    Exit Sub
                Else
                    intIndMax = RstEquipDetail.Fields("IndMax").Value
                End If
                If IsDBNull(RstEquipDetail.Fields("IndMin").Value) Then
                    RstEquipDetail.Close()
                    Exit Sub
                Else
                    intIndMin = RstEquipDetail.Fields("IndMin").Value
                End If
            End If

            RstEquipDetail.Close()
            ' Cleared so the Catch block does not close this recordset a second time.
            RstEquipDetail = Nothing

            ' IndMax and IndMin are raw counts; dividing by 10^n and storing the result in an
            ' Integer rounds to a whole number, e.g. 32767 with 1 decimal gives 3276.7, stored as
            ' 3277, and with 4 decimals 3.2767, stored as 3.
            Select Case cmbPontoDecimal.SelectedIndex

                Case 0  'SEM CASAS DECIMAIS
                    intMultFactor = 1
                    intIndMax = intIndMax / intMultFactor
                    intIndMin = intIndMin / intMultFactor

                    ' The increment is one step of the last shown digit: 1, 0.1, 0.01, 0.001 or
                    ' 0.0001.
                    fltIncrement = 1 / intMultFactor
                    intMultip = 0
                Case 1  '1 CASA DECIMAL
                    intMultFactor = 10
                    intIndMax = intIndMax / intMultFactor
                    intIndMin = intIndMin / intMultFactor
                    fltIncrement = 1 / intMultFactor
                    intMultip = 1
                Case 2 ' 2 CASAS DECIMAIS
                    intMultFactor = 100
                    intIndMax = intIndMax / intMultFactor
                    intIndMin = intIndMin / intMultFactor
                    fltIncrement = 1 / intMultFactor
                    intMultip = 2
                Case 3 '3 CASAS DECIMAIS
                    intMultFactor = 1000
                    intIndMax = intIndMax / intMultFactor
                    intIndMin = intIndMin / intMultFactor
                    fltIncrement = 1 / intMultFactor
                    intMultip = 3
                Case 4 '4 CASAS DECIMAIS
                    intMultFactor = 10000
                    intIndMax = intIndMax / intMultFactor
                    intIndMin = intIndMin / intMultFactor
                    fltIncrement = 1 / intMultFactor
                    intMultip = 4

            End Select

            ' A value outside the new range is moved to the new maximum before Maximum and Minimum
            ' are replaced, e.g. 500 under a new range of -300 to 300 becomes 300; the same
            ' pattern repeats for the controls below, setpoints excepted.
            If nUpDowOffSet.Value > intIndMax Or nUpDowOffSet.Value < intIndMin Then
                nUpDowOffSet.Value = CType(intIndMax, Decimal)
            End If

            nUpDowOffSet.Maximum = CType(intIndMax, Decimal)
            nUpDowOffSet.Minimum = CType(intIndMin, Decimal)
            nUpDowOffSet.Increment = CType(fltIncrement, Decimal)
            nUpDowOffSet.DecimalPlaces = intMultip

            If nUpDwnVSeg.Value > intIndMax Or nUpDwnVSeg.Value < intIndMin Then
                nUpDwnVSeg.Value = CType(intIndMax, Decimal)
            End If

            nUpDwnVSeg.Maximum = CType(intIndMax, Decimal)
            nUpDwnVSeg.Minimum = CType(intIndMin, Decimal)
            nUpDwnVSeg.Increment = CType(fltIncrement, Decimal)
            nUpDwnVSeg.DecimalPlaces = intMultip

            If nUpDowIndMax.Value > intIndMax Or nUpDowIndMax.Value < intIndMin Then
                nUpDowIndMax.Value = CType(intIndMax, Decimal)
            End If

            nUpDowIndMax.Maximum = CType(intIndMax, Decimal)
            nUpDowIndMax.Minimum = CType(intIndMin, Decimal)
            nUpDowIndMax.Increment = CType(fltIncrement, Decimal)
            nUpDowIndMax.DecimalPlaces = intMultip

            If nUpDowIndMin.Value > intIndMax Or nUpDowIndMin.Value < intIndMin Then
                nUpDowIndMin.Value = CType(intIndMax, Decimal)
            End If

            nUpDowIndMin.Maximum = CType(intIndMax, Decimal)
            nUpDowIndMin.Minimum = CType(intIndMin, Decimal)
            nUpDowIndMin.Increment = CType(fltIncrement, Decimal)
            nUpDowIndMin.DecimalPlaces = intMultip

            If nUpDwnLHigh.Value > intIndMax Or nUpDwnLHigh.Value < intIndMin Then
                nUpDwnLHigh.Value = CType(intIndMax, Decimal)
            End If

            nUpDwnLHigh.Maximum = CType(intIndMax, Decimal)
            nUpDwnLHigh.Minimum = CType(intIndMin, Decimal)
            nUpDwnLHigh.Increment = CType(fltIncrement, Decimal)
            nUpDwnLHigh.DecimalPlaces = intMultip

            If nUpDwnLLow.Value > intIndMax Or nUpDwnLLow.Value < intIndMin Then
                nUpDwnLLow.Value = CType(intIndMax, Decimal)
            End If

            nUpDwnLLow.Maximum = CType(intIndMax, Decimal)
            nUpDwnLLow.Minimum = CType(intIndMin, Decimal)
            nUpDwnLLow.Increment = CType(fltIncrement, Decimal)
            nUpDwnLLow.DecimalPlaces = intMultip

            ' The hysteresis and setpoint arrays are indexed by channel, 1 and 2.
            For intCanal = 1 To 2

                If fUpDowHisterese(intCanal).Value > intIndMax Or fUpDowHisterese(intCanal).Value < intIndMin Then
                    fUpDowHisterese(intCanal).Value = CType(intIndMax, Decimal)
                End If

                fUpDowHisterese(intCanal).Maximum = CType(intIndMax, Decimal)
                fUpDowHisterese(intCanal).Minimum = CType(intIndMin, Decimal)
                fUpDowHisterese(intCanal).Increment = CType(fltIncrement, Decimal)
                fUpDowHisterese(intCanal).DecimalPlaces = intMultip

                fUpDowSetPoint(intCanal).Maximum = CType(intIndMax, Decimal)
                fUpDowSetPoint(intCanal).Minimum = CType(intIndMin, Decimal)
                fUpDowSetPoint(intCanal).Increment = CType(fltIncrement, Decimal)
                fUpDowSetPoint(intCanal).DecimalPlaces = intMultip

                ' Setpoints are checked against the indication range just set, not IndMax and
                ' IndMin, and an out-of-range setpoint falls to the indication minimum.
                If fUpDowSetPoint(intCanal).Value > nUpDowIndMax.Value Or fUpDowSetPoint(intCanal).Value < nUpDowIndMin.Value Then
                    fUpDowSetPoint(intCanal).Value = nUpDowIndMin.Value
                End If

            Next

            ' ENGDP in the equipment's _Config table in Trab.mdb holds the saved precision; a
            ' different selection marks the document changed.
            strSQL = "SELECT * FROM [" & strEquipName & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            If cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
            End If

        Catch Ex As Exception
            ' RstEquipDetail is Nothing once closed on the normal path, so only a recordset still
            ' held when the error occurred is closed here.
            If RstEquipDetail IsNot Nothing Then RstEquipDetail.Close()
            MsgBox(Ex.Message, MsgBoxStyle.Critical, gstrDLGware)
        End Try


    End Sub

    ''' <summary>
    ''' Revalidates the linearization grid against the new maximum.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '- chamando a funçao que verifica os valores das celulas
        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

    End Sub


    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)


        If dgViewLin.Rows.Count > 0 Then
            ' Keeps the first linearization point's ColValor cell equal to the scale minimum.
            dgViewLin.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress

        '- Inibe alteração de ComboBox
        e.KeyChar = String.Empty

    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged


    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress

        '- Inibe alteração de ComboBox
        e.KeyChar = String.Empty

    End Sub
    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)


    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)


    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)


    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Static keeps i between clicks, so each click selects the output cell of the next row,
        ' starting at row 0.
        Static i As Int32 = 0

        dgViewLin.Rows(i).Cells(2).Selected = True
        i = i + 1
    End Sub

    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged


        Dim intEnderecoFaixa As Integer = 0
        Dim intEnderecoFaixaReferenciada As Integer = 0
        Dim intEnderecoRefMode As Integer
        Dim intIDEqui As Integer
        Dim strEquipName As String


        strEquipName = ""
        intIDEqui = 0

        ' buscando na base de dados division | temperature no formato  0 ou 1


        Call Sub_GetIDandNomeEqui(intIDEqui, strEquipName)

        ' Any ] is removed from the equipment name so it cannot close the bracketed table name
        ' early.
        Dim strSQLConfig As String = "SELECT * " & _
         "FROM [" & Replace(strEquipName, "]", "") & "_Config] " & _
         "WHERE Mnemonico = 'RTTYP' ;"
        ' fazendo leitura na base de dados
        intEnderecoRefMode = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQLConfig, "Mnemonico")

        cmbTRReferencia.Enabled = True

        ' The high and low limits can be edited only with reference option 1.
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If

        ' The change check runs only while this combo has focus, so selections made while it is
        ' not focused never mark the document changed.
        If cmbTRFaixa.Focused = True Then

            ' RTTYP encodes range and reference as two bits: 2 means range 1 with reference 0, 3
            ' means both 1; values outside 0 to 3 leave both at 0.
            If intEnderecoRefMode = 0 Then
                intEnderecoFaixa = 0
                intEnderecoFaixaReferenciada = 0
            ElseIf intEnderecoRefMode = 1 Then
                intEnderecoFaixa = 0
                intEnderecoFaixaReferenciada = 1
            ElseIf intEnderecoRefMode = 2 Then
                intEnderecoFaixa = 1
                intEnderecoFaixaReferenciada = 0
            ElseIf intEnderecoRefMode = 3 Then
                intEnderecoFaixa = 1
                intEnderecoFaixaReferenciada = 1
            End If


            ' quer dizer que o combo mudou
            If cmbTRFaixa.SelectedIndex <> intEnderecoFaixa Or
               cmbTRReferencia.SelectedIndex <> intEnderecoFaixaReferenciada Then
                ' A difference in either combo from the stored pair marks the document changed
                ' when a file is open or has been saved.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If


    End Sub

End Class
