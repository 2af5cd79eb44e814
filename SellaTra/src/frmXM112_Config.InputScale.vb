' Sets up the input-scale controls of a channel configuration form. For the equipment from
' Mod_Comm.Sub_GetIDandNomeEqui and the sensor type in cmbTipoSensor, it reads the matching
' Equip_Detail row from gdbConst and sets the decimal point, the min/max indicator spinners, their
' limits and which controls can be edited. Changing cmbPontoDecimal stores the new index in
' fintPDecimal and rescales the offset, indicator, alarm, hysteresis and setpoint spinners from
' the row's IndMax and IndMin. Sub_AjustaMaxMinLin keeps dgViewLin rows inside the indicator
' range. The decimal-point and temperature-reference combos compare the user's choice with the
' value saved in Trab.mdb and tell frmMain when it differs.
Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

    ''' <summary>
    ''' Função para habilitar os controles dos indicadores min e max  
    ''' em função do Tipo de Sensor escolhido.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim i, intPDecimal, intFatorConv As Integer
        Dim intIDEquipamento As Integer = 0
        Dim rs As DAO.Recordset
        Dim strIDEquipamento As String = ""
        Dim strQuery As String = ""
        i = fintCanal

        ' Supplies the equipment index that, together with the sensor-type combo index, selects
        ' the single Equip_Detail row this method works from.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEquipamento, strIDEquipamento)

        ' The sensor type is the combo's SelectedIndex, so the combo item order must match the
        ' TipoSensor codes stored in Equip_Detail.
        strQuery = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIDEquipamento & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rs = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' When no row matches, nothing on the form changes and only the language-dependent message
        ' from GetStrings (224 offset by gintLanguage) is shown.
        If Not rs.EOF Then

            ' Picks the decimal point from the sensor code. Code 8 gets one decimal, and codes 0
            ' to 7, 14 and 16 get none. Code 17 and any other code keep the current selection.
            ' Changing SelectedIndex raises cmbPontoDecimal_SelectedIndexChanged, which may
            ' rescale the spinners before the fixed limits below are applied.
            If rs.Fields("TipoSensor").Value = 8 Then
                Me.cmbPontoDecimal.SelectedIndex = 1
            ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
                Me.cmbPontoDecimal.SelectedIndex = 0

            ElseIf rs.Fields("TipoSensor").Value = 14 Then
                Me.cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 16 Then
                Me.cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 17 Then
            End If

            intFatorConv = 0
            intPDecimal = 0
            ' Sets the indicator limits to ±30000 divided by 10 to the power of the decimal index,
            ' and sets the factor that stored raw values are divided by. Example: index 2 gives
            ' limits of ±300 and a factor of 100, so a stored 25000 is shown as 250.00. These
            ' fixed limits replace any range the decimal-point handler set.
            Select Case Me.cmbPontoDecimal.SelectedIndex
                Case (0)
                    Me.nUpDowIndMax.Maximum = 30000
                    Me.nUpDowIndMax.Minimum = -30000
                    Me.nUpDowIndMin.Maximum = 30000
                    Me.nUpDowIndMin.Minimum = -30000
                    intPDecimal = 0
                    intFatorConv = 1
                Case (1)
                    Me.nUpDowIndMax.Maximum = 3000
                    Me.nUpDowIndMax.Minimum = -3000
                    Me.nUpDowIndMin.Maximum = 3000
                    Me.nUpDowIndMin.Minimum = -3000
                    intPDecimal = 1
                    intFatorConv = 10
                Case (2)
                    Me.nUpDowIndMax.Maximum = 300
                    Me.nUpDowIndMax.Minimum = -300
                    Me.nUpDowIndMin.Maximum = 300
                    Me.nUpDowIndMin.Minimum = -300
                    intPDecimal = 2
                    intFatorConv = 100
                Case (3)
                    Me.nUpDowIndMax.Maximum = 30
                    Me.nUpDowIndMax.Minimum = -30
                    Me.nUpDowIndMin.Maximum = 30
                    Me.nUpDowIndMin.Minimum = -30
                    intPDecimal = 3
                    intFatorConv = 1000
                ' An index outside 0 to 3 leaves the limits unchanged, keeps zero decimal places
                ' and uses the stored values unscaled.
                Case Else
                    intFatorConv = 1
            End Select

            Dim sngValorConv As Single = 0

            ' For sensor code 8 the stored values are used as they are, even though the display
            ' shows one decimal place.
            If rs.Fields("TipoSensor").Value = 8 Then
                intFatorConv = 1
            End If

            ' Values are loaded only for rows that are not editable. Editable rows keep whatever
            ' the spinners already hold.
            If rs.Fields("Alterar").Value = False Then

                If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then
                    ' Only the upper limit is clamped for the maximum. For example, 40000 with
                    ' factor 1 becomes 30000.
                    sngValorConv = rs.Fields("ValorMaximo").Value / intFatorConv
                    If sngValorConv > Convert.ToSingle(Me.nUpDowIndMax.Maximum) Then
                        Me.nUpDowIndMax.Value = (Me.nUpDowIndMax.Maximum)
                    Else
                        Me.nUpDowIndMax.Value = sngValorConv
                    End If
                Else

                    ' With no value in the database, the raw channel value is read as a 16-bit
                    ' two's-complement number. If bit 15 is set, the value is negative: 65436
                    ' becomes -(65536 - 65436) = -100. This raw value is not divided by the
                    ' conversion factor.
                    If (sObjBussinesXM112.GetIndMax(fintCanal) And 32768) = 32768 Then
                        Me.nUpDowIndMax.Value = -1 * (65536 - sObjBussinesXM112.GetIndMax(fintCanal))
                    Else

                        Me.nUpDowIndMax.Value = sObjBussinesXM112.GetIndMax(fintCanal)
                    End If
                End If
                ' DecimalPlaces is set after Value, so it changes only how the value is displayed,
                ' not the value itself.
                Me.nUpDowIndMax.DecimalPlaces = intPDecimal

                If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then
                    sngValorConv = rs.Fields("ValorMinimo").Value / intFatorConv
                    ' Mirrors the maximum case, but only the lower limit is clamped for the
                    ' minimum.
                    If sngValorConv < Convert.ToSingle(Me.nUpDowIndMin.Minimum) Then
                        Me.nUpDowIndMin.Value = (Me.nUpDowIndMin.Minimum)
                    Else
                        Me.nUpDowIndMin.Value = sngValorConv
                    End If
                Else

                    ' Same 16-bit sign conversion as for the maximum. For example, 32768 becomes
                    ' -32768.
                    If (sObjBussinesXM112.GetIndMin(fintCanal) And 32768) = 32768 Then
                        Me.nUpDowIndMin.Value = -1 * (65536 - sObjBussinesXM112.GetIndMin(fintCanal))
                    Else

                        Me.nUpDowIndMin.Value = sObjBussinesXM112.GetIndMin(fintCanal)
                    End If

                End If
                Me.nUpDowIndMin.DecimalPlaces = intPDecimal
            End If

            ' Editable rows unlock the scale controls and the offset. Locked rows disable the
            ' scale controls, and also the offset for sensor codes 14 and 15 only.
            If rs.Fields("Alterar").Value = True Then
                Me.nUpDowIndMin.Enabled = True
                Me.nUpDowIndMax.Enabled = True
                Me.cmbPontoDecimal.Enabled = True
                Me.nUpDowOffSet.Enabled = True
            Else
                Me.nUpDowIndMin.Enabled = False
                Me.nUpDowIndMax.Enabled = False
                Me.cmbPontoDecimal.Enabled = False
                If rs.Fields("TipoSensor").Value = 14 Or rs.Fields("TipoSensor").Value = 15 Then
                    Me.nUpDowOffSet.Enabled = False
                Else
                    Me.nUpDowOffSet.Enabled = True
                End If
            End If
            ' Codes 15 and 17 disable alarm group 1 whether or not the row is editable.
            If rs.Fields("TipoSensor").Value = 15 Or rs.Fields("TipoSensor").Value = 17 Then
                Me.gbAlarme1.Enabled = False
            Else
                Me.gbAlarme1.Enabled = True
            End If
        Else

            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If

        ' Runs on both branches, so the recordset is closed whether or not a row was found.
        rs.Close()


    End Sub

    ''' <summary>
    ''' Função para habilitar os controles de indicadores Min e Max deixando sem dados.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Sub_AjustaContador()
        Dim i As Integer
        Dim intIDEquipamento As Integer
        Dim rs As DAO.Recordset
        Dim strIDEquipamento As String = ""

        intIDEquipamento = 0
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEquipamento, strIDEquipamento)

        Dim strQuery As String = ""
        i = fintCanal

        ' Uses the same equipment/sensor lookup as Sub_HabilitaIndMinEIndMax. Here an empty result
        ' does nothing and shows no message.
        strQuery = "SELECT * FROM [Equip_Detail] WHERE Index = " & intIDEquipamento & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        rs = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then

            ' Clears both indicators to 0 with no decimals before the decimal index is reset to 0,
            ' which in turn may run the decimal-point handler.
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0

            nUpDowIndMin.Value = 0

            nUpDowIndMin.DecimalPlaces = 0

            cmbPontoDecimal.SelectedIndex = 0

            ' Uses the same edit rule as Sub_HabilitaIndMinEIndMax. On a locked row the offset
            ' spinner keeps its current enabled state instead of being set by sensor code.
            If rs.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
            End If

            If rs.Fields("TipoSensor").Value = 15 Or rs.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
            Else
                gbAlarme1.Enabled = True
            End If
        End If
        rs.Close()
    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        ' prevent using keyboard to change value in locked combo
        e.KeyChar = String.Empty
    End Sub

    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)

        Dim blnAjustouIndDisog As Boolean = False

        ' Rounds the limits to the current decimal count before comparing. For example, with
        ' fintPDecimal 1 a maximum of 12.345 becomes 12.3.
        psngMax = System.Math.Round(psngMax, fintPDecimal)
        psngMin = System.Math.Round(psngMin, fintPDecimal)

        ' Row indexes start at 0, hence Index - 1. Column 1 is checked against the indicator range
        ' and column 2 against the fixed range for the decimal count.
        For Index As Integer = 1 To Me.dgViewLin.Rows.Count

            Dim sngMin, sngMax As Single
            Dim sngValor As Single = CSng(Me.dgViewLin.Rows(Index - 1).Cells(1).Value)
            Dim sngNew As Single = CSng(Me.dgViewLin.Rows(Index - 1).Cells(2).Value)

            Dim sngIndMin As Single = Convert.ToSingle(Me.nUpDowIndMin.Value)
            Dim sngIndMax As Single = Convert.ToSingle(Me.nUpDowIndMax.Value)


            ' Check valor High
            If sngValor > psngMax Or sngValor < psngMin Then
                blnAjustouIndDisog = True
                sngValor = psngMin
            End If
            ' The flag is raised before every cell write. It is lowered again only when an
            ' adjustment message is shown; otherwise it stays True.
            Me.fblnCameFromAjustaMaxMinLin = True
            Me.dgViewLin.Refresh()
            Me.dgViewLin.Rows(Index - 1).Cells(1).Value = sngValor

            'Check valor Low
            Dim strFormat As String = ""
            ' The fixed range for column 2 is ±30000 scaled by the decimal count, like the
            ' indicator limits in Sub_HabilitaIndMinEIndMax. The format string is built but not
            ' used further.
            Select Case fintPDecimal
                Case 0
                    sngMin = -30000.0
                    sngMax = 30000.0
                    strFormat = ""
                Case 1
                    sngMin = -3000.0
                    sngMax = 3000.0
                    strFormat = ".0"
                Case 2
                    sngMin = -300.0
                    sngMax = 300.0
                    strFormat = ".00"
                Case 3
                    sngMin = -30.0
                    sngMax = 30.0
                    strFormat = ".000"
            End Select

            ' An out-of-range column-2 value becomes the lower fixed limit. For example, 5000 with
            ' one decimal becomes -3000. When fintPDecimal is outside 0 to 3 the limits stay at 0,
            ' so any nonzero value is set to 0.
            If sngNew > sngMax Or sngNew < sngMin Then
                blnAjustouIndDisog = True
                sngNew = sngMin
            End If
            Me.fblnCameFromAjustaMaxMinLin = True
            Me.dgViewLin.Refresh()
            Me.dgViewLin.Rows(Index - 1).Cells(2).Value = sngNew

        Next

        ' The warning is shown once after the whole grid has been checked, no matter how many rows
        ' were changed.
        If blnAjustouIndDisog Then
            Me.fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim rs As DAO.Recordset
        Dim i As Integer = 0
        Dim intPDecimal, intFatorConv As Integer
        Dim intIndex As Integer = 0
        Dim intIDEquipamento As Integer
        Dim intIndMax, intIndMin As Integer
        Dim sngIncremento As Single = 0
        Dim strQuery As String = ""

        Dim strIDEquipamento As String = ""


        Try

            intIndMax = 0
            intIndMin = 0
            sngIncremento = 0
            intPDecimal = 0
            intFatorConv = 0
            intIDEquipamento = 0
            strIDEquipamento = ""

            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEquipamento, strIDEquipamento)

            ' Returns when the index matches fintPDecimal, so selecting the same value again does
            ' nothing. fintPDecimal is updated before the query, so it keeps the new index even if
            ' the method later returns early.
            If fintPDecimal = Me.cmbPontoDecimal.SelectedIndex Then
                Exit Sub
            Else
                fintPDecimal = Me.cmbPontoDecimal.SelectedIndex
            End If

            intIndex = cmbTipoSensor.SelectedIndex

            ' Looks up the same equipment/sensor row as the other methods, but here only the
            ' IndMax and IndMin fields are used.
            strQuery = "SELECT * FROM Equip_Detail WHERE Index = " & intIDEquipamento & " AND TipoSensor = " & intIndex & ";"

            rs = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                ' A null IndMax or IndMin stops the rescaling completely, leaving every spinner as
                ' it was. With no matching row both stay 0, so every range below becomes 0 to 0.
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    intIndMax = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                End If

                intIndMin = rs.Fields("IndMin").Value

            End If


            rs.Close()

            ' Divides the raw limits by 10 to the power of the decimal count and sets the step to
            ' one unit of the last decimal. The division result is stored in an Integer, so it is
            ' rounded. Example: IndMax 1234 with index 2 gives 12.34, stored as 12, with a step of
            ' 0.01.
            Select Case Me.cmbPontoDecimal.SelectedIndex
                Case (0)
                    intFatorConv = 1
                    intIndMax = intIndMax / intFatorConv
                    intIndMin = intIndMin / intFatorConv
                    sngIncremento = 1 / intFatorConv
                    intPDecimal = 0
                Case (1)
                    intFatorConv = 10
                    intIndMax = intIndMax / intFatorConv
                    intIndMin = intIndMin / intFatorConv
                    sngIncremento = 1 / intFatorConv
                    intPDecimal = 1
                Case (2)
                    intFatorConv = 100
                    intIndMax = intIndMax / intFatorConv
                    intIndMin = intIndMin / intFatorConv
                    sngIncremento = 1 / intFatorConv
                    intPDecimal = 2
                Case (3)
                    intFatorConv = 1000
                    intIndMax = intIndMax / intFatorConv
                    intIndMin = intIndMin / intFatorConv
                    sngIncremento = 1 / intFatorConv
                    intPDecimal = 3
                ' Index 4 leaves the limits raw, the step at 0 and the decimal places at 0.
                Case (4) ' para prensa
            End Select

            '''''''''''''''''''''''''''
            ' seta os valores do offset
            '''''''''''''''''''''''''''
            If Me.nUpDowOffSet.Value > intIndMax Or Me.nUpDowOffSet.Value < intIndMin Then

                Me.nUpDowOffSet.Value = intIndMax
            End If

            Me.nUpDowOffSet.Maximum = intIndMax
            Me.nUpDowOffSet.Minimum = intIndMin
            Me.nUpDowOffSet.Increment = sngIncremento
            Me.nUpDowOffSet.DecimalPlaces = intPDecimal


            '''''''''''''''''''''''''
            ' seta os valores do indmax
            '''''''''''''''''''''''''
            If Me.nUpDowIndMax.Value > intIndMax Or Me.nUpDowIndMax.Value < intIndMin Then

                Me.nUpDowIndMax.Value = intIndMax
            End If

            Me.nUpDowIndMax.Maximum = intIndMax
            Me.nUpDowIndMax.Minimum = intIndMin
            Me.nUpDowIndMax.Increment = sngIncremento
            Me.nUpDowIndMax.DecimalPlaces = intPDecimal

            '''''''''''''''''''''''''
            ' seta os valores do indmin
            '''''''''''''''''''''''''
            If Me.nUpDowIndMin.Value > intIndMax Or Me.nUpDowIndMin.Value < intIndMin Then
                Me.nUpDowIndMin.Value = intIndMax
            End If

            Me.nUpDowIndMin.Maximum = intIndMax
            Me.nUpDowIndMin.Minimum = intIndMin
            Me.nUpDowIndMin.Increment = sngIncremento
            Me.nUpDowIndMin.DecimalPlaces = intPDecimal


            '''''''''''''''''''''''
            ' seta os valores Alarme1
            ' seta os valores Alarme2
            '''''''''''''''''''''''
            ' alarme 1 high
            If Me.nUpDwnLHigh1.Value > intIndMax Or Me.nUpDwnLHigh1.Value < intIndMin Then
                Me.nUpDwnLHigh1.Value = intIndMax
            End If

            Me.nUpDwnLHigh1.Maximum = intIndMax
            Me.nUpDwnLHigh1.Minimum = intIndMin
            Me.nUpDwnLHigh1.Increment = sngIncremento
            Me.nUpDwnLHigh1.DecimalPlaces = intPDecimal

            ' alarme 1 low
            If Me.nUpDwnLLow1.Value > intIndMax Or Me.nUpDwnLLow1.Value < intIndMin Then
                Me.nUpDwnLLow1.Value = intIndMax
            End If

            Me.nUpDwnLLow1.Maximum = intIndMax
            Me.nUpDwnLLow1.Minimum = intIndMin
            Me.nUpDwnLLow1.Increment = sngIncremento
            Me.nUpDwnLLow1.DecimalPlaces = intPDecimal

            ' Alarme 2
            ' alarme 2 high
            If Me.nUpDwnLHigh2.Value > intIndMax Or Me.nUpDwnLHigh2.Value < intIndMin Then
                Me.nUpDwnLHigh2.Value = intIndMax
            End If

            Me.nUpDwnLHigh2.Maximum = intIndMax
            Me.nUpDwnLHigh2.Minimum = intIndMin
            Me.nUpDwnLHigh2.Increment = sngIncremento
            Me.nUpDwnLHigh2.DecimalPlaces = intPDecimal

            ' alarme 2 low
            If Me.nUpDwnLLow2.Value > intIndMax Or Me.nUpDwnLLow2.Value < intIndMin Then
                Me.nUpDwnLLow2.Value = intIndMax
            End If

            Me.nUpDwnLLow2.Maximum = intIndMax
            Me.nUpDwnLLow2.Minimum = intIndMin
            Me.nUpDwnLLow2.Increment = sngIncremento
            Me.nUpDwnLLow2.DecimalPlaces = intPDecimal


            ' Only index 1 of the hysteresis and setpoint arrays is rescaled.
            For i = 1 To 1
                ' Arrays de histerese min e max
                If Me.fUpDowHisterese(i).Value > intIndMax Or Me.fUpDowHisterese(i).Value < intIndMin Then
                    Me.fUpDowHisterese(i).Value = intIndMax
                End If

                Me.fUpDowHisterese(i).Maximum = intIndMax
                Me.fUpDowHisterese(i).Minimum = intIndMin
                Me.fUpDowHisterese(i).Increment = sngIncremento
                Me.fUpDowHisterese(i).DecimalPlaces = intPDecimal

                ' seta os valores do setpoint
                Me.fUpDowSetPoint(i).Maximum = intIndMax
                Me.fUpDowSetPoint(i).Minimum = intIndMin
                Me.fUpDowSetPoint(i).Increment = sngIncremento
                Me.fUpDowSetPoint(i).DecimalPlaces = intPDecimal

                If Me.fUpDowSetPoint(i).Value > Me.nUpDowIndMax.Value _
                    Or Me.fUpDowSetPoint(i).Value < Me.nUpDowIndMin.Value Then
                    Me.fUpDowSetPoint(i).Value = Me.nUpDowIndMin.Value
                End If
            Next

            ' The table name is the equipment name followed by _Config. A change is flagged in
            ' frmMain only when the new index differs from the stored ENGDP value and a file is
            ' open or has been saved.
            strQuery = "SELECT * FROM [" & strIDEquipamento & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            If Me.cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico") Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Re-checks the linearization grid against the current min and max spinner values.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Sub_AjustaMaxMinLin(System.Convert.ToSingle(Me.nUpDowIndMax.Value), System.Convert.ToSingle(Me.nUpDowIndMin.Value))
    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Sub_AjustaMaxMinLin(System.Convert.ToSingle(Me.nUpDowIndMax.Value), System.Convert.ToSingle(Me.nUpDowIndMin.Value))
        ' After the grid is adjusted, the first row's ColValor is forced to the minimum, so the
        ' first linearization point always starts at the indicator minimum.
        If Me.dgViewLin.Rows.Count > 0 Then
            Me.dgViewLin.Rows(0).Cells("ColValor").Value = Me.nUpDowIndMin.Value
        End If
    End Sub

#Region "Combos de Alarmes"
    '-------------------------------------------------------------------------
    '---------- COMBOS DE ALARMES ----------------------------------------
    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        ' prevent using keyboard to change value in locked combo
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' prevent using keyboard to change value in locked combo
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "Linearização"

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Static keeps the row counter between clicks, so each click selects cell 2 of the next
        ' row, starting at row 0.
        Static i As Integer = 0
        dgViewLin.Rows(i).Cells(2).Selected = True

        i += 1


    End Sub

#End Region

#Region "Temperatura de Referencia"


    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged
        Dim intOldTRFaixa, intOldTRReferencia, intNewTRFaixa, intNewTRReferencia As Integer
        intOldTRFaixa = Nothing
        intOldTRReferencia = Nothing
        intNewTRFaixa = Nothing
        intNewTRReferencia = Nothing

        Dim intRef_Faixa_Temp As Integer
        Dim strIDEquipamento As String = ""
        Dim strQuery As String = ""

        ' Only the equipment name is needed here, to build the _Config table name, so 0 is passed
        ' for the index.
        Call Mod_Comm.Sub_GetIDandNomeEqui(0, strIDEquipamento)
        'Le valor da faixa e referencia na base de dados       
        strQuery = "SELECT * FROM [" & strIDEquipamento & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        intRef_Faixa_Temp = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strQuery, "Mnemonico")

        ' Alarm 1 limits can be edited only when reference index 1 is selected.
        Me.cmbTRReferencia1.Enabled = True

        If Me.cmbTRReferencia1.SelectedIndex = 1 Then
            Me.nUpDwnLHigh1.Enabled = True
            Me.nUpDwnLLow1.Enabled = True
        Else
            Me.nUpDwnLHigh1.Enabled = False
            Me.nUpDwnLLow1.Enabled = False
        End If

        ' The Focused check flags a change only when the user edits this combo, not when code sets
        ' its value.
        If Me.cmbTRFaixa1.Focused Then

            ' The stored RTTYP1 value packs both choices as range * 2 + reference. For example, 2
            ' gives range 1 and reference 0. Values outside 0 to 3 leave both old values at 0.
            If intRef_Faixa_Temp = 0 Then
                intOldTRFaixa = 0
                intOldTRReferencia = 0
            ElseIf intRef_Faixa_Temp = 1 Then
                intOldTRFaixa = 0
                intOldTRReferencia = 1
            ElseIf intRef_Faixa_Temp = 2 Then
                intOldTRFaixa = 1
                intOldTRReferencia = 0
            ElseIf intRef_Faixa_Temp = 3 Then
                intOldTRFaixa = 1
                intOldTRReferencia = 1
            End If

            intNewTRFaixa = Me.cmbTRFaixa1.SelectedIndex
            intNewTRReferencia = Me.cmbTRReferencia1.SelectedIndex

            ' A difference in either the range or the reference marks the open or saved file as
            ' modified in frmMain.
            If intNewTRFaixa <> intOldTRFaixa Or intNewTRReferencia <> intOldTRReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRReferencia1.SelectedIndexChanged
        Dim intOldTRFaixa, intOldTRReferencia, intNewTRFaixa, intNewTRReferencia As Integer
        intOldTRFaixa = Nothing
        intOldTRReferencia = Nothing
        intNewTRFaixa = Nothing
        intNewTRReferencia = Nothing
        ' Applies the same alarm 1 enable rule as the range handler, but before reading the
        ' database.
        If Me.cmbTRReferencia1.SelectedIndex = 1 Then
            Me.nUpDwnLHigh1.Enabled = True
            Me.nUpDwnLLow1.Enabled = True
        Else
            Me.nUpDwnLHigh1.Enabled = False
            Me.nUpDwnLLow1.Enabled = False
        End If

        Dim intRef_Faixa_Temp As Integer
        Dim strIDEquipamento As String = ""
        Dim strQuery As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(0, strIDEquipamento)
        'Le valor da faixa e referencia na base de dados       
        strQuery = "SELECT * FROM [" & strIDEquipamento & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
        intRef_Faixa_Temp = MDBFunSng_GetValueFromConfig(gstrAppPathDB + "Trab.mdb", strQuery, "Mnemonico")


        ' Uses the same user-edit check, RTTYP1 decoding and change marking as
        ' cmbTRFaixa_SelectedIndexChanged, but triggered from the reference combo.
        If Me.cmbTRReferencia1.Focused Then

            If intRef_Faixa_Temp = 0 Then
                intOldTRFaixa = 0
                intOldTRReferencia = 0
            ElseIf intRef_Faixa_Temp = 1 Then
                intOldTRFaixa = 0
                intOldTRReferencia = 1
            ElseIf intRef_Faixa_Temp = 2 Then
                intOldTRFaixa = 1
                intOldTRReferencia = 0
            ElseIf intRef_Faixa_Temp = 3 Then
                intOldTRFaixa = 1
                intOldTRReferencia = 1
            End If

            intNewTRFaixa = Me.cmbTRFaixa1.SelectedIndex
            intNewTRReferencia = Me.cmbTRReferencia1.SelectedIndex

            If intNewTRFaixa <> intOldTRFaixa Or intNewTRReferencia <> intOldTRReferencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged
        Dim singlehigh As Single
        singlehigh = Convert.ToSingle(Me.nUpDwnLHigh1.Value)
        ' A value outside ±30000 shows message 225 (offset by gintLanguage) and resets the high
        ' limit to 0.
        If singlehigh <= 30000.0 And singlehigh >= -30000.0 Then
        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            Me.nUpDwnLHigh1.Value = 0
        End If
    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLLow1.ValueChanged
        Dim singlelow As Single
        singlelow = Convert.ToSingle(Me.nUpDwnLLow1.Value)
        ' For sensor index 8 the low limit's minimum is lowered to -200 each time the value
        ' changes.
        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            Me.nUpDwnLLow1.Minimum = -200
        End If
        ' A value outside ±30000 shows message 226 and resets the low limit to the current
        ' indicator minimum.
        If singlelow <= 30000.0 And singlelow >= -30000.0 Then
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            Me.nUpDwnLLow1.Value = Me.nUpDowIndMin.Value
        End If
    End Sub
#End Region

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    Private Sub frmXM112_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub
End Class
