' Sets up the input-scale controls of the configuration form from sensor rows read through DAO
' from the Equip_Detail table, and keeps their ranges consistent as the user edits.
' Sub_HabilitaIndMinEIndMax and Sub_AjustaContador pick the decimal count by sensor type. Changing
' cmbPontoDecimal rescales the offset, indication, limit, alarm and root-function controls to that
' count. Sub_HabilitaIndMinEIndMax, the decimal rescale and the max/min value handlers all end in
' Sub_AjustaMaxMinLin, which forces the linearization grid back inside range. fintPDecimal holds
' the decimal count the controls were last scaled for and is shared by the rescale and the grid
' check. The decimal and TR combos compare the selection with values stored in the equipment's
' _Config table and call frmMain.Sub_IndicarMudanca when they differ.
Imports DAO

Imports VB = Microsoft.VisualBasic

Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

#Region "Configurações"

    ''' <summary>
    ''' Loads the Equip_Detail row that matches the equipment index from Sub_GetIDandNomeEqui and
    ''' the selected sensor type. It then sets the decimal choice, the indication max/min ranges and
    ''' values, and which scale, offset and alarm controls are enabled. Values are loaded from the
    ''' row only when Alterar is False; when it is True the current values are kept and the controls
    ''' are opened for editing.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim i As Integer
        Dim Index As Integer
        Dim rs As DAO.Recordset
        Dim nome As String
        Dim strsql As String

        Index = 0
        nome = ""
        strsql = ""

        i = fintCanal
        Sub_GetIDandNomeEqui(Index, nome)
        ' The sensor type is matched by the combo's SelectedIndex, so the combo's order must equal
        ' the stored TipoSensor codes.
        strsql = "SELECT * FROM [" & "Equip_Detail" & "] WHERE Index = " & Index & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rs = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF <> True Then

            ' Type 8 selects one decimal; types 0 to 7, 14 and 16 select none; 17 and any other
            ' code leave the current choice. Assigning SelectedIndex raises
            ' cmbPontoDecimal_SelectedIndexChanged when the index changes, and that handler
            ' rescales the dependent controls before the ranges below are set.
            If rs.Fields("TipoSensor").Value = 8 Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf rs.Fields("TipoSensor").Value >= 0 And rs.Fields("TipoSensor").Value <= 7 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rs.Fields("TipoSensor").Value = 17 Then
            End If

            Dim IndiceAdequado As Integer
            IndiceAdequado = 0
            Dim PontoDecimal As Integer
            PontoDecimal = 0
            Dim MultiplicadorPontoDecimal As Single

            ' Each extra decimal divides the ±30000 range by ten. IndiceAdequado is the divisor
            ' that turns stored raw counts into displayed units: 1500 at two decimals becomes
            ' 15.00. With no selection the ranges stay as they were.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000
                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000
                    PontoDecimal = 0
                    IndiceAdequado = 1
                Case 1
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000
                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000
                    PontoDecimal = 1
                    IndiceAdequado = 10
                Case 2
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300
                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300
                    PontoDecimal = 2
                    IndiceAdequado = 100
                Case 3
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30
                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30
                    PontoDecimal = 3
                    IndiceAdequado = 1000
                Case Else
                    IndiceAdequado = 1
            End Select

            MultiplicadorPontoDecimal = 0
            ' Type 8 keeps its stored values undivided, even though one decimal was chosen above,
            ' so 2500 is shown as 2500.0.
            If rs.Fields("TipoSensor").Value = 8 Then
                IndiceAdequado = 1
            End If

            ' A stored ValorMaximo takes precedence over the device reading. A quotient above the
            ' range maximum is capped at that maximum.
            If rs.Fields("Alterar").Value = False Then
                If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then
                    MultiplicadorPontoDecimal = rs.Fields("ValorMaximo").Value / IndiceAdequado
                    If MultiplicadorPontoDecimal > nUpDowIndMax.Maximum Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = MultiplicadorPontoDecimal
                    End If
                ElseIf (sObjBussinesI200.GetIndMax(fintCanal) And 32768) = 32768 Then
                    ' Bit 15 set means the device returned a 16-bit two's-complement negative
                    ' number, so 65535 becomes -1 and 32768 becomes -32768.
                    nUpDowIndMax.Value = -1 * (65536 - sObjBussinesI200.GetIndMax(fintCanal))
                Else
                    nUpDowIndMax.Value = sObjBussinesI200.GetIndMax(fintCanal)
                End If

                nUpDowIndMax.DecimalPlaces = PontoDecimal

                'Min
                If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then
                    MultiplicadorPontoDecimal = rs.Fields("ValorMinimo").Value / IndiceAdequado
                    ' The minimum is capped only at the lower end, mirroring the one-sided cap on
                    ' the maximum.
                    If MultiplicadorPontoDecimal < nUpDowIndMin.Minimum Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = MultiplicadorPontoDecimal
                    End If
                ElseIf (sObjBussinesI200.GetIndMin(fintCanal) And 32768) = 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sObjBussinesI200.GetIndMin(fintCanal))
                Else
                    nUpDowIndMin.Value = sObjBussinesI200.GetIndMin(fintCanal)
                End If

                nUpDowIndMin.DecimalPlaces = PontoDecimal
            End If
            ' Editable types enable every scale control, including the offset. Fixed types lock
            ' them, and types 14 and 15 also lock the offset.
            If rs.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                If (rs.Fields("TipoSensor").Value = 14 Or rs.Fields("TipoSensor").Value = 15) Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If

            End If
            ' Types 15 and 17 have both alarm groups disabled.
            If rs.Fields("TipoSensor").Value = 15 Or rs.Fields("TipoSensor").Value = 17 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

            ' Linearization rows are pulled inside the new scale once both indication values are
            ' final.
            Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)
        Else
            ' When no row matches, the controls are left untouched and the localized message 224,
            ' offset by the language index, is shown; the recordset is closed on both paths.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Uses the same lookup as Sub_HabilitaIndMinEIndMax, but resets the scale to 0 with no
    ''' decimals instead of loading stored values. When no row matches, nothing is changed and no
    ''' message appears.
    ''' </summary>
    Private Sub Sub_AjustaContador()
        Dim i As Integer
        Dim j As Integer
        Dim rs As DAO.Recordset
        Dim nome As String
        Dim Index As Integer
        Dim strsql As String

        nome = ""
        Index = 0
        Sub_GetIDandNomeEqui(Index, nome)
        strsql = ""
        i = fintCanal
        strsql = "SELECT * FROM [" & "Equip_Detail" & "] WHERE Index = " & Index & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rs = gdbConst.OpenRecordset(strsql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF <> True Then
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0
            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0
            ' Selecting index 0 here can raise cmbPontoDecimal_SelectedIndexChanged, which
            ' rescales the dependent controls to whole counts.
            cmbPontoDecimal.SelectedIndex = 0

            'min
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
            If (rs.Fields("TipoSensor").Value = 17) Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Overwrites each typed character so that keystrokes do not become text in the combo box; the
    ''' choice is made from the list.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Walks every linearization row, forces column 2 into a permitted range and writes that range
    ''' to columns 3 and 4. Odd-numbered rows (first, third, ...) are bounded by the scale max/min
    ''' passed in. Even-numbered rows are bounded by the fixed limit for the current decimal count.
    ''' An out-of-range value is replaced by the lower bound, not moved to the nearer bound.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        Dim Cont As Integer
        Dim Res As Boolean
        Dim VMax As Single
        Dim VMin As Single
        Dim vLin As Single
        Dim MaxPerm As Single
        Dim MinPerm As Single
        Dim DescPH As String
        Res = False

        ' Math.Round with digits needs fintPDecimal between 0 and 15. With two decimals, 12.3456
        ' becomes 12.35.
        psngMax = Math.Round(CDbl(psngMax), fintPDecimal)
        psngMin = Math.Round(CDbl(psngMin), fintPDecimal)

        For Cont = 1 To dgViewLin.Rows.Count
            vLin = dgViewLin.Rows(Cont - 1).Cells(2).Value
            VMin = nUpDowIndMin.Value
            VMax = nUpDowIndMax.Value
            ' Example with a scale of 0 to 100 and no decimals: a first row holding 150 becomes 0
            ' and sets Res, while a second row holding 150 stays, because its limit is ±30000.
            If Cont Mod 2 <> 0 Then
                If vLin > psngMax Or vLin < psngMin Then
                    Res = True
                    vLin = psngMin
                End If
                ' The flag is raised before each row's cell writes and is cleared only after an
                ' adjustment, so it stays True when every value was already in range.
                fblnCameFromAjustaMaxMinLin = True
                dgViewLin.Rows(Cont - 1).Cells(3).Value = psngMin
                dgViewLin.Rows(Cont - 1).Cells(4).Value = psngMax
                dgViewLin.Refresh()
                dgViewLin.Rows(Cont - 1).Cells(2).Value = vLin
            Else
                MinPerm = dgViewLin.Rows(Cont - 1).Cells(3).Value
                MaxPerm = dgViewLin.Rows(Cont - 1).Cells(4).Value
                DescPH = ""
                ' When fintPDecimal is outside 0 to 3, the bounds already in columns 3 and 4 are
                ' kept.
                Select Case fintPDecimal
                    Case 0
                        MinPerm = -30000
                        MaxPerm = 30000
                        DescPH = ""
                    Case 1
                        MinPerm = -3000
                        MaxPerm = 3000
                        DescPH = ".0"
                    Case 2
                        MinPerm = -300
                        MaxPerm = 300
                        DescPH = ".00"
                    Case 3
                        MinPerm = -30
                        MaxPerm = 30
                        DescPH = ".000"
                End Select
                If vLin > MaxPerm Or vLin < MinPerm Then
                    Res = True
                    vLin = MinPerm
                End If
                fblnCameFromAjustaMaxMinLin = True
                dgViewLin.Rows(Cont - 1).Cells(3).Value = MinPerm
                dgViewLin.Rows(Cont - 1).Cells(4).Value = MaxPerm
                dgViewLin.Refresh()
                dgViewLin.Rows(Cont - 1).Cells(2).Value = vLin
            End If
        Next
        ' One warning covers all the rows changed in the pass.
        If Res = True Then
            fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Rescales every value control tied to the input scale when the decimal count changes. It
    ''' reads the raw IndMax/IndMin counts, divides them by 10 to the power of the decimal count,
    ''' moves out-of-range values, and then sets the new bounds, step and displayed decimals.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim i As Integer
        Dim j As Integer
        Dim VMax As Integer
        Dim VMin As Integer
        Dim tSQL As String

        i = 0
        VMax = 0
        VMin = 0

        Dim Rst As Recordset
        Dim mdouble As Single
        Dim PontoDec As Integer
        Dim PontoDecAnt As Integer
        Dim decValor As Decimal
        Dim mindex As Integer
        Dim name As String

        mdouble = 0
        PontoDec = 0
        j = 0
        mindex = 0
        name = ""
        ' Any exception ends the handler with a message, leaving the controls after the failing
        ' step unchanged.
        Try
            Sub_GetIDandNomeEqui(mindex, name)
            ' Returning on an unchanged index keeps a reselection from rescaling the values twice.
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then
                Exit Sub
            End If

            ' This is the factor for the previous decimal count, kept to rescale the limit
            ' controls below. A negative stored count is treated as zero, giving 1.
            PontoDecAnt = CInt(10 ^ Math.Max(fintPDecimal, 0))
            ' fintPDecimal is updated before the database read, so an early exit below still
            ' leaves it at the new choice.
            fintPDecimal = cmbPontoDecimal.SelectedIndex

            i = cmbTipoSensor.SelectedIndex

            tSQL = "SELECT * FROM Equip_Detail WHERE Index = " & mindex & " AND TipoSensor = " & i & ";"
            Rst = gdbConst.OpenRecordset(tSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' When no row matches, VMax and VMin stay 0 and every range below becomes 0 to 0.
            If Rst.EOF <> True Then
                'max
                If IsDBNull(Rst.Fields("IndMax").Value) Then
                    Rst.Close()
                    Exit Sub
                Else
                    VMax = Rst.Fields("IndMax").Value
                End If
                'min
                If IsDBNull(Rst.Fields("IndMin").Value) Then
                    Rst.Close()
                    Exit Sub
                Else
                    VMin = Rst.Fields("IndMin").Value
                End If
            End If
            Rst.Close()
            ' VMax and VMin are Integer, so the quotient is rounded: IndMax 30000 at index 1 gives
            ' 3000, and 32767 at index 3 gives 33. mdouble is the step of one last digit (0.1 at
            ' index 1), and j is the number of displayed decimals.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    PontoDec = 1
                    VMax = VMax / PontoDec
                    VMin = VMin / PontoDec
                    mdouble = 1 / PontoDec
                    j = 0
                Case 1
                    PontoDec = 10
                    VMax = VMax / PontoDec
                    VMin = VMin / PontoDec
                    mdouble = 1 / PontoDec
                    j = 1
                Case 2
                    PontoDec = 100
                    VMax = VMax / PontoDec
                    VMin = VMin / PontoDec
                    mdouble = 1 / PontoDec
                    j = 2
                Case 3
                    PontoDec = 1000
                    VMax = VMax / PontoDec
                    VMin = VMin / PontoDec
                    mdouble = 1 / PontoDec
                    j = 3
            End Select
            ''''offset
            If nUpDowOffSet.Value > VMax Or nUpDowOffSet.Value < VMin Then
                nUpDowOffSet.Value = VMax
            End If
            nUpDowOffSet.Maximum = VMax
            nUpDowOffSet.Minimum = VMin
            nUpDowOffSet.Increment = mdouble
            nUpDowOffSet.DecimalPlaces = j
            'max
            If nUpDowIndMax.Value > VMax Or nUpDowIndMax.Value < VMin Then
                nUpDowIndMax.Value = VMax
            End If
            nUpDowIndMax.Maximum = VMax
            nUpDowIndMax.Minimum = VMin
            nUpDowIndMax.Increment = mdouble
            nUpDowIndMax.DecimalPlaces = j
            'min
            If nUpDowIndMin.Value > VMax Or nUpDowIndMin.Value < VMin Then
                nUpDowIndMin.Value = VMax
            End If
            nUpDowIndMin.Maximum = VMax
            nUpDowIndMin.Minimum = VMin
            nUpDowIndMin.Increment = mdouble
            nUpDowIndMin.DecimalPlaces = j
            'maxmin lin
            If nUpDwnLHigh.Value > VMax Or nUpDwnLHigh.Value < VMin Then
                nUpDwnLHigh.Value = VMax
            End If
            nUpDwnLHigh.Maximum = VMax
            nUpDwnLHigh.Minimum = VMin
            nUpDwnLHigh.Increment = mdouble
            nUpDwnLHigh.DecimalPlaces = j
            If nUpDwnLLow.Value > VMax Or nUpDwnLLow.Value < VMin Then
                nUpDwnLLow.Value = VMax
            End If
            nUpDwnLLow.Maximum = VMax
            nUpDwnLLow.Minimum = VMin
            nUpDwnLLow.Increment = mdouble
            nUpDwnLLow.DecimalPlaces = j
            ''''''''''''alarmes
            For i = 1 To 2
                'histerese
                If fUpDowHisterese(i).Value > VMax Or fUpDowHisterese(i).Value < VMin Then
                    fUpDowHisterese(i).Value = VMax
                End If
                fUpDowHisterese(i).Maximum = VMax
                fUpDowHisterese(i).Minimum = VMin
                fUpDowHisterese(i).Increment = mdouble
                fUpDowHisterese(i).DecimalPlaces = j
                'setpoint
                fUpDowSetPoint(i).Maximum = nUpDowIndMax.Value
                fUpDowSetPoint(i).Minimum = nUpDowIndMin.Value
                fUpDowSetPoint(i).Increment = mdouble
                fUpDowSetPoint(i).DecimalPlaces = j
                If fUpDowSetPoint(i).Value > nUpDowIndMax.Value Or fUpDowSetPoint(i).Value < nUpDowIndMin.Value Then
                    fUpDowSetPoint(i).Value = nUpDowIndMin.Value
                End If
            Next

            ''' linearização
            Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)


            'mod raiz
            ' The value is rescaled from the old decimals to the new before Maximum is set, because
            ' NumericUpDown pulls a value above a new Maximum down to it. 500 at none becomes 5.00
            ' at two decimals, and a result above VMax is set to VMax. The range always starts at 0.
            decValor = nUDLimiteHi.Value * PontoDecAnt / PontoDec
            nUDLimiteHi.Maximum = VMax
            nUDLimiteHi.Minimum = 0
            nUDLimiteHi.Value = Math.Min(decValor, VMax)
            nUDLimiteHi.Increment = mdouble
            nUDLimiteHi.DecimalPlaces = j

            decValor = nUDLimiteLow.Value * PontoDecAnt / PontoDec
            nUDLimiteLow.Maximum = VMax
            nUDLimiteLow.Minimum = 0
            nUDLimiteLow.Value = Math.Min(decValor, VMax)
            nUDLimiteLow.Increment = mdouble
            nUDLimiteLow.DecimalPlaces = j

            decValor = nUD_SQR_Fator.Value * PontoDecAnt / PontoDec
            nUD_SQR_Fator.Maximum = VMax
            ' The factor's minimum is one step (0.01 at two decimals), so the factor cannot be set
            ' to zero.
            nUD_SQR_Fator.Minimum = 1 / PontoDec
            nUD_SQR_Fator.Value = Math.Min(decValor, VMax)
            nUD_SQR_Fator.Increment = mdouble
            nUD_SQR_Fator.DecimalPlaces = j



            ' Marks the project changed only when a file is open or saved and the new index
            ' differs from the stored decimal setting (PD01).
            tSQL = "SELECT * FROM [" & name & "_Config] WHERE Mnemonico = 'PD01' ;"
            If cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", tSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps both setpoint ranges between the indication max and min, using whichever is smaller as
    ''' the lower bound, so an inverted scale still gives a valid range. The linearization rows are
    ''' then realigned.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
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

    ''' <summary>
    ''' Runs the same setpoint and linearization update as the max handler. The first grid row's
    ''' value is then overwritten with the new minimum, so the curve starts at the scale minimum
    ''' even when the old value was in range.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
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

        If dgViewLin.Rows.Count > 0 Then
            dgViewLin.Rows(0).Cells("ColValor").Value = nUpDowIndMin.Value
        End If
    End Sub

#End Region

#Region "Alarm's"

    ''' <summary>
    ''' Suppresses typed characters, as on the decimal combo.
    ''' </summary>
    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Suppresses typed characters, as on the decimal combo.
    ''' </summary>
    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

#End Region

#Region "Linearizar"

    Private Sub dgViewLin_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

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

    ''' <summary>
    ''' Static keeps dgLinCont across clicks, so each click selects column 2 of the next row,
    ''' starting from row 0; the counter is never reset.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static dgLinCont As Integer = 0
        dgViewLin.Rows(dgLinCont).Cells(2).Selected = True
        dgLinCont += 1
    End Sub

    ''' <summary>
    ''' Enables the reference combo and the high/low limits for the selected range. For a change
    ''' made while the combo has focus, it flags the project as changed when the range/reference
    ''' pair differs from the stored TR01.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged

        Dim temp As Integer
        Dim temp2 As Integer
        Dim TR01 As Integer
        Dim mtabela As Integer
        mtabela = 0

        Dim name As String
        name = ""
        Dim StrSQLTR As String
        Sub_GetIDandNomeEqui(mtabela, name)
        ' TR01 is read from the equipment's _Config table in Trab.mdb.
        StrSQLTR = "SELECT * FROM [" & name & "_Config] WHERE Mnemonico = 'TR01' ;"
        TR01 = MDBFunSng_GetValueFromConfig((gstrAppPathDB + "Trab.mdb"), StrSQLTR, "Mnemonico")

        ' Range index 2 disables the reference and both limits. Otherwise the limits are editable
        ' only when reference index 1 is chosen.
        If cmbTRFaixa.SelectedIndex = 2 Then
            cmbTRReferencia.Enabled = False
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        Else
            cmbTRReferencia.Enabled = True

            If cmbTRReferencia.SelectedIndex = 1 Then
                nUpDwnLHigh.Enabled = True
                nUpDwnLLow.Enabled = True
            Else
                nUpDwnLHigh.Enabled = False
                nUpDwnLLow.Enabled = False
            End If
        End If
        ' The Focused check keeps selections made from code from marking the project changed.
        If cmbTRFaixa.Focused = True Then
            ' TR01 packs the pair as 2 × range + reference, so 3 means range 1 with reference 1.
            ' Any other code leaves both expected indexes at 0. Range index 2 never matches, so
            ' choosing it always counts as a difference.
            If TR01 = 0 Then
                temp = 0
                temp2 = 0
            ElseIf TR01 = 1 Then
                temp = 0
                temp2 = 1
            ElseIf TR01 = 2 Then
                temp = 1
                temp2 = 0
            ElseIf TR01 = 3 Then
                temp = 1
                temp2 = 1
            End If
            If cmbTRFaixa.SelectedIndex <> temp Or cmbTRReferencia.SelectedIndex <> temp2 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs the same limit enabling and TR01 comparison as the range handler, triggered from
    ''' the reference combo. Here the limits follow the reference index alone.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        If cmbTRReferencia.SelectedIndex = 1 Then
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If
        Dim temp As Integer
        Dim temp2 As Integer
        Dim TR01 As Integer
        Dim mtabela As Integer
        mtabela = 0

        Dim name As String
        name = ""
        Dim StrSQLTR As String
        Sub_GetIDandNomeEqui(mtabela, name)
        StrSQLTR = "SELECT * FROM [" & name & "_Config] WHERE Mnemonico = 'TR01' ;"
        ' The stored pair is read again on every change, so the comparison is against the saved
        ' setting, not against the previous selection.
        TR01 = MDBFunSng_GetValueFromConfig((gstrAppPathDB + "Trab.mdb"), StrSQLTR, "Mnemonico")

        If cmbTRReferencia.Focused = True Then
            If TR01 = 0 Then
                temp = 0
                temp2 = 0
            ElseIf TR01 = 1 Then
                temp = 0
                temp2 = 1
            ElseIf TR01 = 2 Then
                temp = 1
                temp2 = 0
            ElseIf TR01 = 3 Then
                temp = 1
                temp2 = 1
            End If
            If cmbTRFaixa.SelectedIndex <> temp Or cmbTRReferencia.SelectedIndex <> temp2 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A value outside ±30000 shows the localized message 225 and resets the control to 0. The
    ''' reset can raise this handler again, and 0 passes the check.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged
        Dim MNum As Single
        MNum = nUpDwnLHigh.Value

        If MNum <= 30000 And MNum >= -30000 Then

        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh.Value = 0
        End If

    End Sub

#End Region

End Class
