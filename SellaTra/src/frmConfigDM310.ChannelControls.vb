' Moves the DM channel and alarm parameters between the global arrays gStrParamCanal and
' gStrParamAlarm and this form's controls. AtualizaControlesCanaisDM loads the controls from the
' arrays. The change handlers compare a control with the stored value and, only when they differ,
' call AtualizaArrayDMSemAlarme to write every control back, then flag the main form as changed if
' a file is open or saved. Numeric parameters are stored as 16-bit unsigned words (0 to 65535) and
' shown as signed values. Relay mode, retransmission auto/local, scan start channel and scan time
' live only in element 1 of gStrParamCanal, whatever channel is selected.
#Region " IMPORTS "
Imports System.Convert
#End Region

Partial Friend Class frmConfigDM310
    Inherits System.Windows.Forms.Form

#Region " METHODS "
    ''' <summary>
    ''' MODULE NAME         : AtualizaControlesCanaisDM
    ''' DESCRIPTION  : Alimenta todos os controles
    ''' dos canais do DM
    ''' </summary>
    Public Sub AtualizaControlesCanaisDM()
        ' The channel and alarm shown come from fintCanalCopiado and fintAlarmeCopiado, not from
        ' the selected tabs, so callers must set those fields first. AtualizaArrayDMSemAlarme
        ' writes back to the tab indices instead.
        Dim intCanalAtual As Short = 0
        Dim intAlarmeAtual As Short = 0

        intCanalAtual = 0
        intAlarmeAtual = 0

        'Captura canal e alarme para funções de copiar e colar
        intCanalAtual = fintCanalCopiado
        intAlarmeAtual = fintAlarmeCopiado

        Dim AuxOffset As Integer
        Dim AuxIndicMax As Integer
        Dim AuxIndicMin As Integer
        Dim AuxLHigh As Integer
        Dim AuxLLow As Integer
        Dim AuxHisterese As Integer
        Dim AuxSetPoint As Integer
        Dim strTag As String = ""
        Dim iNerq As Integer = 0

        ' The iNerq and strTag left by this call are used below: iNerq decides whether sensor type
        ' 8 gets negative limits, and strTag prefixes the window title.
        Call Mod_Comm.Sub_GetIDandNomeEqui(iNerq, strTag)
        tabConfig.Tabs.Item(tabConfig.SelectedItem.Index).HighLighted = True
        Me.Text = strTag & ": " & tabConfig.SelectedItem._ObjectDefault

        ' The stored PDecimal is used directly as the combo index, so it must lie within the
        ' combo's item range.
        cmbPontoDecimal.SelectedIndex = gStrParamCanal(intCanalAtual).PDecimal

        'Adequar OffSet para a variavel de saída em valor Unsigned int
        AuxOffset = 0
        ' The clamp only feeds the sign-bit test below; the displayed value is still computed from
        ' the raw stored Offset.
        If gStrParamCanal(intCanalAtual).Offset > CType(65535, Int64) Then
            AuxOffset = CType(65535, Int32)
        Else
            AuxOffset = CType(gStrParamCanal(intCanalAtual).Offset, Int32)
        End If
        ' Minimum is lowered before Value is assigned because NumericUpDown rejects a Value below
        ' Minimum. This method only lowers it, and only for sensor type 8 with iNerq above 1.
        If gStrParamCanal(intCanalAtual).TipoSensor = 8 And iNerq > 1 Then
            nUpDowOffSet.Minimum = -200
        End If
        ' Bit 15 set means a negative two's-complement word: a stored 65526 is shown as -1 *
        ' (65536 - 65526) = -10, while a stored 100 is shown as 100.
        If (AuxOffset And 32768) <> 0 Then
            nUpDowOffSet.Value = CType(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamCanal(intCanalAtual).Offset), Decimal)
        Else
            nUpDowOffSet.Value = gStrParamCanal(intCanalAtual).Offset
        End If

        'Adequar IndicMin variavel de saída em valor Unsigned int
        AuxIndicMin = 0
        If gStrParamCanal(intCanalAtual).IndicMin > CType(65535, Int64) Then
            AuxIndicMin = CType(65535, Int32)
        Else
            AuxIndicMin = CType(gStrParamCanal(intCanalAtual).IndicMin, Int32)
        End If
        ' Same sensor-type-8 widening as for the offset, done before the negative IndicMin is
        ' assigned.
        If gStrParamCanal(intCanalAtual).TipoSensor = 8 And iNerq > 1 Then
            nUpDowIndMin.Minimum = -200
        End If
        If (AuxIndicMin And 32768) <> 0 Then
            nUpDowIndMin.Value = CType(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamCanal(intCanalAtual).IndicMin), Decimal)
        Else
            nUpDowIndMin.Value = gStrParamCanal(intCanalAtual).IndicMin
        End If


        'Adequar AuxIndicMax variavel de saída em valor Unsigned int
        AuxIndicMax = 0

        If gStrParamCanal(intCanalAtual).IndicMax > CType(65535, Int64) Then
            AuxIndicMax = CType(65535, Int32)
        Else
            AuxIndicMax = CType(gStrParamCanal(intCanalAtual).IndicMax, Int32)
        End If
        ' IndicMax is decoded like IndicMin, but its control's Minimum is not widened here for
        ' sensor type 8.
        If (AuxIndicMax And 32768) <> 0 Then
            nUpDowIndMax.Value = CType(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamCanal(intCanalAtual).IndicMax), Decimal)
        Else
            nUpDowIndMax.Value = gStrParamCanal(intCanalAtual).IndicMax
        End If


        ' The flag is True only while this assignment raises cmbTipoSensor's change event, so that
        ' handler can tell a programmatic load from a user selection.
        fblnVemClickEvent = True
        cmbTipoSensor.SelectedIndex = gStrParamCanal(intCanalAtual).TipoSensor
        fblnVemClickEvent = False

        ' Tipo_Retrans_PV packs two choices: bit 1 selects the cmbTRFaixa item and bit 0 the
        ' cmbTRReferencia item. For example, 2 gives Faixa 1 and Referencia 0. Values outside 0 to
        ' 3 leave both combos unchanged.
        If gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 0 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 1 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 1
        ElseIf gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 2 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 3 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 1
        End If

        'Adequar gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh para a variavel de saída em valor Unsigned int
        AuxLHigh = 0
        If gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh > CType(65535, Int64) Then
            AuxLHigh = CType(65535, Int32)
        Else
            AuxLHigh = CType(gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh, Int32)
        End If

        ' Comparing with 32768 is equivalent to the <> 0 tests used elsewhere, since only bit 15
        ' survives the mask.
        If (AuxLHigh And 32768) = 32768 Then
            nUpDwnLHigh.Value = CType(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh), Decimal)
        Else
            nUpDwnLHigh.Value = gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh
        End If

        'Adequar gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow para a variavel de saída em valor Unsigned int
        AuxLLow = 0
        If gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow > CType(65535, Int64) Then
            AuxLLow = CType(65535, Int32)
        Else
            AuxLLow = CType(gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow, Int32)
        End If
        ' LLow gets the sensor-type-8 widening, but LHigh above does not.
        If gStrParamCanal(intCanalAtual).TipoSensor = 8 And iNerq > 1 Then
            nUpDwnLLow.Minimum = -200
        End If
        If (AuxLLow And 32768) = 32768 Then
            nUpDwnLLow.Value = CType(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow), Decimal)
        Else
            nUpDwnLLow.Value = gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow
        End If


        ' This setting is shared by all channels and is always read from element 1, not from the
        ' current channel.
        cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal        'Ler 1 para o valor neste campo

        ' Modo_Rele packs both relays: bit 0 selects cmdModoRele1 and bit 1 selects cmdModoRele2.
        ' For example, 2 gives relay 1 at index 0 and relay 2 at index 1.
        If gStrParamCanal(1).Modo_Rele = 0 Then
            cmdModoRele1.SelectedIndex = 0
            cmdModoRele2.SelectedIndex = 0
        ElseIf gStrParamCanal(1).Modo_Rele = 1 Then
            cmdModoRele1.SelectedIndex = 1
            cmdModoRele2.SelectedIndex = 0
        ElseIf gStrParamCanal(1).Modo_Rele = 2 Then
            cmdModoRele1.SelectedIndex = 0
            cmdModoRele2.SelectedIndex = 1
        ElseIf gStrParamCanal(1).Modo_Rele = 3 Then
            cmdModoRele1.SelectedIndex = 1
            cmdModoRele2.SelectedIndex = 1
        End If


        'Canal inicial varredura
        cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1


        'Tempo de varredura
        cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1


        'Condição do alarme
        cmbAlarme.SelectedIndex = gStrParamAlarm(intCanalAtual, intAlarmeAtual).CondAlarme


        'TEMPO ESPERA
        If gStrParamAlarm(intCanalAtual, intAlarmeAtual).Espera And 32768 Then
            ' The masked word is used directly as the If condition, so any nonzero result counts
            ' as True. A stored 65506 is shown as -30.
            nUpDowTEspera.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanalAtual, intAlarmeAtual).Espera))
        Else
            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCanalAtual, intAlarmeAtual).Espera)
        End If

        'Adequar gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese para a variavel de saída em valor Unsigned int
        AuxHisterese = 0
        ' Hysteresis uses the same 16-bit decode as the channel values;
        ' nUpDowHisterese_ValueChanged repeats this decode to detect edits.
        If gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese > CType(65535, Int64) Then
            AuxHisterese = CType(65535, Int32)
        Else
            AuxHisterese = CType(gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese, Int32)
        End If

        If (AuxHisterese And 32768) <> 0 Then
            nUpDowHisterese.Value = CStr(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese))
        Else
            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese)
        End If


        'Adequar gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint para a variavel de saída em valor Unsigned int
        AuxSetPoint = 0
        If gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint > CType(65535, Int64) Then
            AuxSetPoint = CType(65535, Int32)
        Else
            AuxSetPoint = CType(gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint, Int32)
        End If


        'PONTO ALARME
        If AuxSetPoint And 32768 Then
            ' The setpoint follows the same rule: a stored 65436 is shown as -100.
            nUpDowSetPoint.Value = CStr(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint))
        Else
            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint)
        End If
    End Sub

    ''' <summary>
    ''' Writes every channel and alarm control back into the arrays, encoding negative numbers as
    ''' 16-bit words. Combos left with no selection get a default in both the array and the combo.
    ''' The change handlers call it only after detecting a real difference.
    ''' </summary>
    Private Sub AtualizaArrayDMSemAlarme()
        Dim intCanalAtual As Short
        Dim intAlarmeAtual As Short


        ' While gblnIsChanged is True, nothing is written and the arrays keep their current
        ' values.
        If gblnIsChanged Then Exit Sub

        ' Unlike AtualizaControlesCanaisDM, the target is the channel and alarm of the selected
        ' tabs.
        intCanalAtual = tabConfig.SelectedItem.Index
        intAlarmeAtual = tabAlarm.SelectedItem.Index

        'TIPO SENSOR
        If cmbTipoSensor.SelectedIndex = -1 Then
            ' The array is set before the combo on purpose. Assigning SelectedIndex raises the
            ' combo's change event, and handlers that compare with the stored value then find a
            ' match and do not write again.
            gStrParamCanal(intCanalAtual).TipoSensor = 15
            cmbTipoSensor.SelectedIndex = 15
        Else
            gStrParamCanal(intCanalAtual).TipoSensor = cmbTipoSensor.SelectedIndex
        End If


        'OFFSET
        If CType(nUpDowOffSet.Value, Decimal) < 0 Then
            ' Encodes a negative value as a 16-bit two's-complement word: -10 becomes 65536 - (-10
            ' * -1) = 65526, which AtualizaControlesCanaisDM decodes back to -10.
            gStrParamCanal(intCanalAtual).Offset = CType(65536, Decimal) - (CType(nUpDowOffSet.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamCanal(intCanalAtual).Offset = CType(nUpDowOffSet.Value, Decimal)
        End If

        'PONTO DECIMAL
        If cmbPontoDecimal.SelectedIndex = -1 Then
            gStrParamCanal(intCanalAtual).PDecimal = 0
            cmbPontoDecimal.SelectedIndex = 0
        Else
            gStrParamCanal(intCanalAtual).PDecimal = cmbPontoDecimal.SelectedIndex
        End If


        'INDICMIN
        If CType(nUpDowIndMin.Value, Decimal) < 0 Then
            gStrParamCanal(intCanalAtual).IndicMin = CType(65536, Decimal) - (CType(nUpDowIndMin.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamCanal(intCanalAtual).IndicMin = CType(nUpDowIndMin.Value, Decimal)
        End If


        'INDICMAX
        If CType(nUpDowIndMax.Value, Decimal) < 0 Then
            gStrParamCanal(intCanalAtual).IndicMax = CType(65536, Decimal) - (CType(nUpDowIndMax.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamCanal(intCanalAtual).IndicMax = CType(nUpDowIndMax.Value, Decimal)
        End If


        'Tipo_Retrans_PV
        If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
            ' This is the inverse of the load mapping: Faixa index times 2 plus Referencia index.
            ' Any other pair, such as an unselected combo, leaves the stored value unchanged.
            gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 0
        ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 1
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
            gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 2
        ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
            gStrParamCanal(intCanalAtual).Tipo_Retrans_PV = 3
        End If


        'Tipo_Retrans_LHigh
        If CType(nUpDwnLHigh.Value, Decimal) < 0 Then
            gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh = CType(65536, Decimal) - (CType(nUpDwnLHigh.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamCanal(intCanalAtual).Tipo_Retrans_LHigh = CType(nUpDwnLHigh.Value, Decimal)
        End If


        'Modo_Rele
        If cmdModoRele1.SelectedIndex = -1 Then
            ' The first pass defaults relay 1 to index 0 when it has no selection and otherwise
            ' encodes relay 1 as bit 0 and relay 2 as bit 1.
            gStrParamCanal(1).Modo_Rele = 0
            cmdModoRele1.SelectedIndex = 0
        ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
            gStrParamCanal(1).Modo_Rele = 0
        ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
            gStrParamCanal(1).Modo_Rele = 1
        ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
            gStrParamCanal(1).Modo_Rele = 2
        ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
            gStrParamCanal(1).Modo_Rele = 3
        End If


        'Modo_Rele
        If cmdModoRele2.SelectedIndex = -1 Then
            ' The second pass recomputes the same value and also covers relay 2 having no
            ' selection: the mode then equals relay 1's index, and relay 2 is set to index 0. When
            ' both combos are selected, its result replaces the first pass.
            gStrParamCanal(1).Modo_Rele = cmdModoRele1.SelectedIndex
            cmdModoRele2.SelectedIndex = 0
        ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 0 Then
            gStrParamCanal(1).Modo_Rele = 0
        ElseIf cmdModoRele2.SelectedIndex = 0 And cmdModoRele1.SelectedIndex = 1 Then
            gStrParamCanal(1).Modo_Rele = 1
        ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 0 Then
            gStrParamCanal(1).Modo_Rele = 2
        ElseIf cmdModoRele2.SelectedIndex = 1 And cmdModoRele1.SelectedIndex = 1 Then
            gStrParamCanal(1).Modo_Rele = 3
        End If


        'Tipo_Retrans_LLow
        If CType(nUpDwnLLow.Value, Decimal) < 0 Then
            gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow = CType(65536, Decimal) - (CType(nUpDwnLLow.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamCanal(intCanalAtual).Tipo_Retrans_LLow = CType(nUpDwnLLow.Value, Decimal)
        End If

        'Retrans_AutoOuLocal
        If cmbRALAutoLocal.SelectedIndex = -1 Then
            gStrParamCanal(1).Retrans_AutoOuLocal = 1
            cmbRALAutoLocal.SelectedIndex = 1
        Else

            gStrParamCanal(1).Retrans_AutoOuLocal = cmbRALAutoLocal.SelectedIndex

        End If

        'Canal inicial da varredura
        If cmbCanalInicial.SelectedIndex = -1 Then
            ' Scan start channel and scan time are stored 1-based while the combos are 0-based.
            ' Combo index 0 stores 1, and an empty combo also stores 1.
            gStrParamCanal(1).Canal_Inicial = 1
            cmbCanalInicial.SelectedIndex = 0
        Else
            gStrParamCanal(1).Canal_Inicial = cmbCanalInicial.SelectedIndex + 1
        End If


        'Tempo de varredura
        If cmbVarredura.SelectedIndex = -1 Then
            gStrParamCanal(1).Tempo_Varredura = 1
            cmbVarredura.SelectedIndex = 0
        Else
            gStrParamCanal(1).Tempo_Varredura = cmbVarredura.SelectedIndex + 1
        End If


        'Condição do alarme
        If cmbAlarme.SelectedIndex = -1 Then
            ' Default alarm condition 3 is stored before the combo is set, so the re-entered
            ' cmbAlarme_SelectedIndexChanged sees equal values and exits at once.
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).CondAlarme = 3
            cmbAlarme.SelectedIndex = 3
        Else
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).CondAlarme = cmbAlarme.SelectedIndex
        End If


        'TEMPO ESPERA
        If CType(nUpDowTEspera.Value, Decimal) < 0 Then
            ' The encoded word is converted to Integer for Espera: -30 gives 65506.
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).Espera = CType(65536 - (CType(nUpDowTEspera.Value, Decimal) * CType(-1, Decimal)), Integer)
        Else
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).Espera = CType(nUpDowTEspera.Value, Integer)
        End If


        'HISTERESE
        If CType(nUpDowHisterese.Value, Decimal) < 0 Then
            ' Hysteresis and setpoint use the same 65536 minus magnitude encoding as the channel
            ' values.
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese = CType(65536, Decimal) - (CType(nUpDowHisterese.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese = CType(nUpDowHisterese.Value, Decimal)
        End If

        'PONTO DE ALARME
        If CType(nUpDowSetPoint.Value, Decimal) < 0 Then
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint = CType(65536, Decimal) - (CType(nUpDowSetPoint.Value, Decimal) * CType(-1, Decimal))
        Else
            gStrParamAlarm(intCanalAtual, intAlarmeAtual).SetPoint = CType(nUpDowSetPoint.Value, Decimal)
        End If
    End Sub


    ''' <summary>
    ''' MODULE NAME : ColarTodosCanaisDM
    ''' DESCRIPTION  : Copiar configurações dos
    ''' canais digitais.
    ''' </summary>
    Private Sub ColarTodosCanaisDM()
        ' Pastes channel fintCanalCopiado onto every channel of the device: eight channel fields
        ' and the four fields of alarms 1 and 2. The source channel lies within the range and is
        ' overwritten with its own values. The shared element-1 settings and Alarme_1/Alarme_2 are
        ' not touched.
        Dim intCount As Integer = 0 'Indexador de canais
        Dim intIndexCondAlarme As Integer = 0 'Indexador de condição de alarme
        Dim iNerq As Integer = 0
        Dim intCanalAtual As Short = 0
        Dim intAlarmeAtual As Short = 0

        intCanalAtual = 0
        intAlarmeAtual = 0

        'Captura canal e alarme para funções de copiar e colar
        intCanalAtual = fintCanalCopiado
        intAlarmeAtual = fintAlarmeCopiado

        Dim strTag As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(iNerq, strTag)
        ' The channel count depends on iNerq: 10 channels for 1 or 6, 16 for 5. Any other value
        ' pastes nothing.
        Select Case iNerq
            Case 1, 6
                'Copiando array de canal
                For intCount = 1 To 10


                    ' Fields are copied one by one, so any field added to the channel structure
                    ' must also be added here and in the 16-channel branch.
                    gStrParamCanal(intCount).PDecimal = gStrParamCanal(fintCanalCopiado).PDecimal
                    gStrParamCanal(intCount).Offset = gStrParamCanal(fintCanalCopiado).Offset
                    gStrParamCanal(intCount).IndicMin = gStrParamCanal(fintCanalCopiado).IndicMin
                    gStrParamCanal(intCount).IndicMax = gStrParamCanal(fintCanalCopiado).IndicMax
                    gStrParamCanal(intCount).TipoSensor = gStrParamCanal(fintCanalCopiado).TipoSensor
                    gStrParamCanal(intCount).Tipo_Retrans_PV = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_PV
                    gStrParamCanal(intCount).Tipo_Retrans_LHigh = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LHigh
                    gStrParamCanal(intCount).Tipo_Retrans_LLow = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LLow

                    'Copiando array de alarme
                    For intIndexCondAlarme = 1 To 2



                        ' Only alarm indices 1 and 2 are copied, each from the same alarm index of
                        ' the source channel.
                        gStrParamAlarm(intCount, intIndexCondAlarme).CondAlarme = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).CondAlarme
                        gStrParamAlarm(intCount, intIndexCondAlarme).Espera = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).Espera
                        gStrParamAlarm(intCount, intIndexCondAlarme).Histerese = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).Histerese
                        gStrParamAlarm(intCount, intIndexCondAlarme).SetPoint = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).SetPoint
                    Next
                Next
            ' This branch is the same as the 10-channel branch except for the upper bound of 16.
            Case 5
                'Copiando array de canal
                For intCount = 1 To 16


                    gStrParamCanal(intCount).PDecimal = gStrParamCanal(fintCanalCopiado).PDecimal
                    gStrParamCanal(intCount).Offset = gStrParamCanal(fintCanalCopiado).Offset
                    gStrParamCanal(intCount).IndicMin = gStrParamCanal(fintCanalCopiado).IndicMin
                    gStrParamCanal(intCount).IndicMax = gStrParamCanal(fintCanalCopiado).IndicMax
                    gStrParamCanal(intCount).TipoSensor = gStrParamCanal(fintCanalCopiado).TipoSensor
                    gStrParamCanal(intCount).Tipo_Retrans_PV = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_PV
                    gStrParamCanal(intCount).Tipo_Retrans_LHigh = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LHigh
                    gStrParamCanal(intCount).Tipo_Retrans_LLow = gStrParamCanal(fintCanalCopiado).Tipo_Retrans_LLow

                    'Copiando array de alarme
                    For intIndexCondAlarme = 1 To 2



                        gStrParamAlarm(intCount, intIndexCondAlarme).CondAlarme = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).CondAlarme
                        gStrParamAlarm(intCount, intIndexCondAlarme).Espera = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).Espera
                        gStrParamAlarm(intCount, intIndexCondAlarme).Histerese = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).Histerese
                        gStrParamAlarm(intCount, intIndexCondAlarme).SetPoint = gStrParamAlarm(fintCanalCopiado, intIndexCondAlarme).SetPoint
                    Next
                Next
        End Select
    End Sub

    Private Sub ColarTodosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColarTodosToolStripMenuItem.Click
        ' The paste must happen first so the refresh shows pasted values. The refresh reads
        ' fintCanalCopiado, which now holds the same settings as every pasted channel.
        ColarTodosCanaisDM()
        AtualizaControlesCanaisDM()
    End Sub

    Private Sub cmbTRFaixa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTRFaixa.KeyPress
        'para evitar de alterar o 'item via teclado.
        e.KeyChar = ""
    End Sub
    
    ''' <summary>
    ''' Detects a user change of the retransmission range and, only if the range/reference pair
    ''' differs from the stored Tipo_Retrans_PV, writes all controls back and flags the change.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
        Dim intCanal As Integer
        Dim TempCmbChngVarOld1 As Integer = 0
        Dim TempCmbChngVarOld2 As Integer = 0

        intCanal = tabConfig.SelectedItem.Index

        ' Acting only while the combo has focus ignores the change events raised when
        ' AtualizaControlesCanaisDM sets the combo in code.
        If cmbTRFaixa.Focused = True Then
            ' Decodes the stored value into the expected pair, as in the load mapping. For
            ' example, 3 expects Faixa 1 and Referencia 1.
            If gStrParamCanal(intCanal).Tipo_Retrans_PV = 0 Then
                TempCmbChngVarOld1 = 0
                TempCmbChngVarOld2 = 0
            ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 1 Then
                TempCmbChngVarOld1 = 0
                TempCmbChngVarOld2 = 1
            ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 2 Then
                TempCmbChngVarOld1 = 1
                TempCmbChngVarOld2 = 0
            ElseIf gStrParamCanal(intCanal).Tipo_Retrans_PV = 3 Then
                TempCmbChngVarOld1 = 1
                TempCmbChngVarOld2 = 1
            End If

            ' If both combos still match the stored value, nothing was changed. For example, with
            ' stored 2, choosing Faixa 0 while Referencia is 0 differs, and the write-back stores
            ' 0.
            If cmbTRFaixa.SelectedIndex = TempCmbChngVarOld1 And _
               cmbTRReferencia.SelectedIndex = TempCmbChngVarOld2 Then
                Exit Sub
            Else

                'INDICAR MUDANÇA
                AtualizaArrayDMSemAlarme()
                ' The main form is marked as modified only when a file has been opened or saved;
                ' otherwise only the arrays change.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub cmbAlarme_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme.KeyPress
        'para evitar de alterar o 'item via teclado.
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' There is no focus check here. The handler relies on the stored CondAlarme already equalling
    ''' the selection whenever the change comes from code that updated the array first.
    ''' </summary>
    Private Sub cmbAlarme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme.SelectedIndexChanged
        Dim intCanalAtual As Integer
        Dim intAlarmeAtual As Integer = 0
        'CONDIÇÃO DO ALARME
        intCanalAtual = tabConfig.SelectedItem.Index
        intAlarmeAtual = tabAlarm.SelectedItem.Index
        ' The comparison uses the selected tabs' channel and alarm, the same indices
        ' AtualizaArrayDMSemAlarme writes to.
        If gStrParamAlarm(intCanalAtual, intAlarmeAtual).CondAlarme = cmbAlarme.SelectedIndex Then
            Exit Sub
        Else
            'INDICAR MUDANÇA
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub cmbCanalInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCanalInicial.KeyPress
        'para evitar de alterar o 'item via teclado.
        e.KeyChar = ""
    End Sub

    Private Sub cmbCanalInicial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCanalInicial.SelectedIndexChanged
        ' The stored value is 1-based, so stored 3 matches combo index 2 and causes no write.
        If cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1 Then
            Exit Sub
        Else
            'INDICAR MUDANÇA
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub cmbVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVarredura.KeyPress
        'para evitar de alterar o 'item via teclado.
        e.KeyChar = ""
    End Sub

    Private Sub cmbVarredura_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVarredura.SelectedIndexChanged
        ' Same 1-based comparison for scan time: stored 1 matches index 0.
        If cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1 Then
            Exit Sub
        Else
            'INDICAR MUDANÇA
            AtualizaArrayDMSemAlarme()
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub dgViewSaida_CellContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContextMenuStripChanged
    End Sub

    Private Sub dgViewSaida_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValidated
    End Sub

    Private Sub dgViewSaida_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgViewSaida.CellValidating
    End Sub

    ''' <summary>
    ''' Turns the text of the changed row's two alarm cells into output codes: 1 for GetStrings(90 +
    ''' gintLanguage), 2 for GetStrings(91 + gintLanguage), 0 for anything else. Each code is stored
    ''' on channel RowIndex + 1, and the change is flagged only when it differs from the stored
    ''' value.
    ''' </summary>
    Private Sub dgViewSaida_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged
        Dim strTemp As String
        Dim intTipoSaida As Integer
        Dim strTemp2 As String
        Dim intTipoSaida2 As Integer

        ' Events raised before the grid is created or while it has no rows are ignored, so row
        ' lookups below always find a row.
        If dgViewSaida.Created = True AndAlso dgViewSaida.Rows.Count > 0 Then

            'ALARME 1
            strTemp = dgViewSaida.Rows.Item(e.RowIndex).Cells(1).Value 'Alarme 1 da saida digital

            intTipoSaida = 0
            ' StrComp with CompareMethod.Text ignores letter case. gintLanguage offsets the string
            ' index, so the match follows the current language.
            If StrComp(strTemp, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                intTipoSaida = 1
            ElseIf StrComp(strTemp, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                intTipoSaida = 2
            Else
                intTipoSaida = 0
            End If

            ' Grid rows are 0-based and channels 1-based: row 0 updates gStrParamCanal(1).
            If gStrParamCanal(e.RowIndex + 1).Alarme_1 <> intTipoSaida Then
                gStrParamCanal(e.RowIndex + 1).Alarme_1 = intTipoSaida
                'INDICAR MUDANÇA
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

            'ALARME 2
            strTemp2 = dgViewSaida.Rows.Item(e.RowIndex).Cells(2).Value 'Alarme 2 da saida digital

            ' Both alarm columns are re-read whatever cell changed, so an unchanged column
            ' compares equal and causes no write.
            intTipoSaida2 = 0
            If StrComp(strTemp2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                intTipoSaida2 = 1
            ElseIf StrComp(strTemp2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                intTipoSaida2 = 2
            Else
                intTipoSaida2 = 0
            End If

            If gStrParamCanal(e.RowIndex + 1).Alarme_2 <> intTipoSaida2 Then
                gStrParamCanal(e.RowIndex + 1).Alarme_2 = intTipoSaida2
                'INDICAR MUDANÇA
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub dgViewSaida_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgViewSaida.CellValuePushed
    End Sub

    Private Sub dgViewSaida_ColumnContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgViewSaida.ColumnContextMenuStripChanged
    End Sub

    Private Sub dgViewSaida_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewSaida.ColumnHeaderMouseDoubleClick
    End Sub

    Private Sub dgViewSaida_RowContextMenuStripChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgViewSaida.RowContextMenuStripChanged
    End Sub

    Private Sub dgViewSaida_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.SelectionChanged
    End Sub


    ''' <summary>
    ''' Detects a real hysteresis edit by decoding the stored word the same way as the load and
    ''' comparing it with the control, so loading a value from code does not count as an edit.
    ''' </summary>
    Private Sub nUpDowHisterese_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowHisterese.ValueChanged
        Dim intCanalAtual As Integer
        Dim intAlarmeAtual As Integer
        Dim AuxHisterese As Integer

        'HISTERESE
        intCanalAtual = tabConfig.SelectedItem.Index
        intAlarmeAtual = tabAlarm.SelectedItem.Index

        'Verificar alterações
        'converter entradas unsigned int para as saídas da DM comunicador ( -32768 a 32767 )
        AuxHisterese = 0
        ' The clamp only feeds the bit-15 test; the comparison uses the raw stored value.
        If gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese > CType(65535, Int64) Then
            AuxHisterese = CType(65535, Int32)
        Else
            AuxHisterese = CType(gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese, Int32)
        End If

        ' Negative branch: a stored 65531 decodes to -5, and if the control already shows -5
        ' nothing is written.
        If (AuxHisterese And 32768) <> 0 Then
            If nUpDowHisterese.Value <> CStr(CType(-1, Decimal) * (CType(65536, Decimal) - gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese)) Then
                'INDICAR MUDANÇA
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
                Exit Sub
            End If
        Else
            ' Positive branch: the control value is compared with the stored value directly, for
            ' example 12 against 12.
            If nUpDowHisterese.Value <> CStr(gStrParamAlarm(intCanalAtual, intAlarmeAtual).Histerese) Then

                'INDICAR MUDANÇA
                AtualizaArrayDMSemAlarme()
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If

            End If
        End If
    End Sub

#End Region

End Class
