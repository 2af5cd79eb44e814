' Loads the selected channel's stored parameters and the selected alarm's settings into the form's
' controls when a channel tab is clicked. It also reacts to a new sensor type by reading that
' type's row from the Equip_Detail table. Parameters are held as unsigned 16-bit words and shown
' as signed numbers: a value with bit 15 set is shown as the value minus 65536. The
' fblnVemClickEvent flag is raised around programmatic combo changes so the sensor-type handler
' skips its user-only steps while a channel is being loaded.
Option Strict Off
Option Explicit On
Imports DAO

Partial Friend Class frmConfigDM310
    Inherits System.Windows.Forms.Form

    'Variável booleana utilizada para verificar se o usuário já clicou

    ' Indica que vem da rotina de Click do Evento

    'Id do Canal Anterior

    Private Sub tabConfig_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabConfig.ClickEvent
        Dim intCanalNovo As Short
        Dim intAl As Short
        intAl = 0

        ' Any runtime error jumps to ErrOnClick, which shows its description, and controls after
        ' the failing step keep their old values. One example is a value outside a NumericUpDown's
        ' Minimum or Maximum.
        On Error GoTo ErrOnClick

        intCanalNovo = tabConfig.SelectedItem.Index
        intAl = tabAlarm.SelectedItem.Index
        ' When fintCanalAnterior is zero and the call is not marked as coming from activation,
        ' AtualizaArrayDMSemAlarme runs before any control is overwritten with the new channel's
        ' values.
        If fintCanalAnterior = 0 And Not fblnVemDoActivate Then
            Call AtualizaArrayDMSemAlarme()
        End If

        ' Resetting to zero means the next click takes the branch above again unless something
        ' sets it in between.
        fintCanalAnterior = 0

        tabConfig.Tabs(intCanalNovo).HighLighted = True

        Dim pintTipoEqui As Integer = 0
        Dim pstrNomeEqui As String = ""

        ' Sub_GetIDandNomeEqui fills pintTipoEqui by reference. Here it is only compared with 1 to
        ' decide whether sensor type 8 gets a lower limit of -200.
        Call Sub_GetIDandNomeEqui(pintTipoEqui, pstrNomeEqui)

        Text = gstrEquip & ": " & tabConfig.SelectedItem._ObjectDefault

        ' The flag is set only while the decimal-point combo is changed by code, so handlers that
        ' test it can tell this from a user's choice. It is cleared straight after.
        fblnVemClickEvent = True
        cmbPontoDecimal.SelectedIndex = gStrParamCanal(intCanalNovo).PDecimal
        fblnVemClickEvent = False
        Dim StrOff As Integer
        StrOff = 0
        ' The stored value is clamped to 65535 before bit 15 is tested. For example, Offset 65526
        ' has bit 15 set and is shown as -(65536 - 65526) = -10, while Offset 100 is shown as 100.
        If gStrParamCanal(intCanalNovo).Offset > 65535 Then
            StrOff = 65535
        Else : StrOff = CInt(gStrParamCanal(intCanalNovo).Offset)
        End If

        ' The Minimum must be lowered before Value is assigned. Otherwise a negative value down to
        ' -200 would be outside the range and the assignment would raise an error.
        If gStrParamCanal(intCanalNovo).TipoSensor = 8 And pintTipoEqui > 1 Then
            nUpDowOffSet.Minimum = -200
        End If
        ' With Option Strict off, any non-zero result of the And counts as True.
        If (StrOff And &H8000) Then
            nUpDowOffSet.Value = -1 * (65536 - gStrParamCanal(intCanalNovo).Offset)
        Else
            nUpDowOffSet.Value = gStrParamCanal(intCanalNovo).Offset
        End If

        Dim StrIMin As Integer
        StrIMin = 0
        If gStrParamCanal(intCanalNovo).IndicMin > 65535 Then
            StrIMin = 65535
        Else : StrIMin = CInt(gStrParamCanal(intCanalNovo).IndicMin)
        End If
        If gStrParamCanal(intCanalNovo).TipoSensor = 8 And pintTipoEqui > 1 Then
            nUpDowIndMin.Minimum = -200
        End If
        If (StrIMin And &H8000) Then
            nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(intCanalNovo).IndicMin)
        Else
            nUpDowIndMin.Value = gStrParamCanal(intCanalNovo).IndicMin
        End If

        Dim StrIMax As Integer
        StrIMax = 0
        If gStrParamCanal(intCanalNovo).IndicMax > 65535 Then
            StrIMax = 65535
        Else : StrIMax = CInt(gStrParamCanal(intCanalNovo).IndicMax)
        End If
        ' IndicMax uses the same signed decoding, but no Minimum adjustment is made for this
        ' control here.
        If (StrIMax And &H8000) Then
            nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(intCanalNovo).IndicMax)
        Else
            nUpDowIndMax.Value = gStrParamCanal(intCanalNovo).IndicMax
        End If


        fblnVemClickEvent = True
        cmbTipoSensor.SelectedIndex = gStrParamCanal(intCanalNovo).TipoSensor
        fblnVemClickEvent = False


        ' Tipo_Retrans_PV packs two choices. Bit 1 selects the cmbTRFaixa item and bit 0 selects
        ' the cmbTRReferencia item, so 2 gives Faixa 1 and Referencia 0. A value outside 0 to 3
        ' leaves both combos as they were.
        If gStrParamCanal(intCanalNovo).Tipo_Retrans_PV = 0 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(intCanalNovo).Tipo_Retrans_PV = 1 Then
            cmbTRFaixa.SelectedIndex = 0
            cmbTRReferencia.SelectedIndex = 1
        ElseIf gStrParamCanal(intCanalNovo).Tipo_Retrans_PV = 2 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 0
        ElseIf gStrParamCanal(intCanalNovo).Tipo_Retrans_PV = 3 Then
            cmbTRFaixa.SelectedIndex = 1
            cmbTRReferencia.SelectedIndex = 1
        End If
        Dim iTRH As Integer
        iTRH = 0
        If gStrParamCanal(intCanalNovo).Tipo_Retrans_LHigh > 65535 Then
            iTRH = 65535
        Else
            iTRH = CInt(gStrParamCanal(intCanalNovo).Tipo_Retrans_LHigh)
        End If

        ' Same decoding as above, with an explicit comparison. For example, 65336 becomes -(65536
        ' - 65336) = -200.
        If (iTRH And &H8000) = &H8000 Then
            nUpDwnLHigh.Value = -1 * (65536 - gStrParamCanal(intCanalNovo).Tipo_Retrans_LHigh)
        Else
            nUpDwnLHigh.Value = gStrParamCanal(intCanalNovo).Tipo_Retrans_LHigh
        End If

        Dim iTRL As Integer
        iTRL = 0
        If gStrParamCanal(intCanalNovo).Tipo_Retrans_LLow > 65535 Then
            iTRL = 65535
        Else
            iTRL = CInt(gStrParamCanal(intCanalNovo).Tipo_Retrans_LLow)
        End If
        If gStrParamCanal(intCanalNovo).TipoSensor = 8 And pintTipoEqui > 1 Then
            nUpDwnLLow.Minimum = -200
        End If

        If (iTRL And &H8000) = &H8000 Then
            nUpDwnLLow.Value = -1 * (65536 - gStrParamCanal(intCanalNovo).Tipo_Retrans_LLow)
        Else
            nUpDwnLLow.Value = gStrParamCanal(intCanalNovo).Tipo_Retrans_LLow
        End If

        ' Auto or local retransmission, relay mode, starting channel and scan time are read from
        ' channel 1's entry whichever tab is selected.
        cmbRALAutoLocal.SelectedIndex = gStrParamCanal(1).Retrans_AutoOuLocal


        ' Modo_Rele packs the two relays. Bit 0 selects relay 1's item and bit 1 selects relay 2's
        ' item, so 3 sets both to 1 and 2 sets only relay 2.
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
        ' The stored values are 1-based and the combos are 0-based, so a stored 1 selects the
        ' first item. A stored 0 gives -1, which clears the selection.
        cmbCanalInicial.SelectedIndex = gStrParamCanal(1).Canal_Inicial - 1
        cmbVarredura.SelectedIndex = gStrParamCanal(1).Tempo_Varredura - 1
        ' Alarm values are indexed by channel and by the alarm tab selected in tabAlarm.
        cmbAlarme.SelectedIndex = gStrParamAlarm(intCanalNovo, intAl).CondAlarme

        ' Espera is tested for bit 15 without the 65535 clamp. The CStr results are converted back
        ' to Decimal on assignment because Option Strict is off.
        If (gStrParamAlarm(intCanalNovo, intAl).Espera And &H8000) Then
            nUpDowTEspera.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanalNovo, intAl).Espera))
        Else
            nUpDowTEspera.Value = CStr(gStrParamAlarm(intCanalNovo, intAl).Espera)
        End If

        Dim StrH As Integer
        StrH = 0
        If gStrParamAlarm(intCanalNovo, intAl).Histerese > 65535 Then
            StrH = 65535
        Else : StrH = CInt(gStrParamAlarm(intCanalNovo, intAl).Histerese)
        End If
        If (StrH And &H8000) Then
            nUpDowHisterese.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanalNovo, intAl).Histerese))
        Else
            nUpDowHisterese.Value = CStr(gStrParamAlarm(intCanalNovo, intAl).Histerese)
        End If

        Dim StrS As Integer
        StrS = 0
        If gStrParamAlarm(intCanalNovo, intAl).SetPoint > 65535 Then
            StrS = 65535
        Else : StrS = CInt(gStrParamAlarm(intCanalNovo, intAl).SetPoint)
        End If
        If (StrS And &H8000) Then
            nUpDowSetPoint.Value = CStr(-1 * (65536 - gStrParamAlarm(intCanalNovo, intAl).SetPoint))
        Else
            nUpDowSetPoint.Value = CStr(gStrParamAlarm(intCanalNovo, intAl).SetPoint)
        End If

        ' After an upload has set gblnUpload, the output grid is cleared and rebuilt once. The
        ' flag is then reset so later clicks do not rebuild it.
        If gblnUpload Then
            dgViewSaida.Rows.Clear()
            Call Sub_AtualizaGridAlarme()
            gblnUpload = False
        End If
        Exit Sub

ErrOnClick:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub frmConfigDM310_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate

    End Sub

    Private Sub frmConfigDM310_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Leave
    End Sub

    Private Sub frmConfigDM310_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub picConfig_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picConfig.Paint

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick

    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        ' Replacing every typed character with Chr(0) discards it, so the sensor type can only be
        ' changed by picking from the list.
        e.KeyChar = Chr(0)

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Dim intCanal As Integer
        ' Runs on every selection change, including the programmatic one made while loading a
        ' channel, so decimal point and enablement always follow the selected type.
        Sub_HabilitaIndMinEIndMax()
        Dim intTipoEqui As Integer ' 1 para DM-620  e 2 para DM-310
        Dim strNomeEqui As String

        intTipoEqui = 0
        strNomeEqui = ""
        Call Sub_GetIDandNomeEqui(intTipoEqui, strNomeEqui)  ' Retorna o Status de tipo de equipamento Conectado
        intCanal = tabConfig.SelectedItem.Index
        ' These steps run only for a user's change. New limits are loaded, then the retransmission
        ' high and low values are checked against the indication range. If the high value exceeds
        ' IndMax or the low value is below IndMin, a warning is shown and both are set to the
        ' indication limits. For example, with IndMax 1000, a high value of 1200 is reset to 1000.
        If Not fblnVemClickEvent Then
            Sub_StartTipoSensor()

            Dim StrIMin As Integer
            StrIMin = 0
            StrIMin = System.Convert.ToInt32(nUpDwnLHigh.Value)

            Dim StrIMax As Integer
            StrIMax = 0
            StrIMax = System.Convert.ToInt32(nUpDwnLLow.Value)
            If gStrParamCanal(intCanal).TipoSensor = 8 And intTipoEqui > 1 Then
                nUpDwnLHigh.Minimum = -200
                nUpDwnLLow.Minimum = -200
            End If
            If StrIMin <= nUpDowIndMax.Value And StrIMax >= nUpDowIndMin.Value Then
            Else
                MsgBox(GetStrings(223 + gintLanguage), MsgBoxStyle.Exclamation)
                nUpDwnLHigh.Value = nUpDowIndMax.Value
                nUpDwnLLow.Value = nUpDowIndMin.Value
            End If
        End If
        ' A selection that differs from the stored TipoSensor calls AtualizaArrayDMSemAlarme. If a
        ' file is open or saved, the main form is told that there is an unsaved change.
        If cmbTipoSensor.SelectedIndex <> gStrParamCanal(intCanal).TipoSensor Then
            Call AtualizaArrayDMSemAlarme()
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    Private Sub Sub_StartTipoSensor()
        Dim intCanal As Integer
        Dim intTipoEqui As Integer ' 1 para DM-620  e 2 para DM-310
        Dim rsP As Recordset
        intCanal = 0
        Dim strNomeEqui As String
        Dim strSQL As String
        intCanal = tabConfig.SelectedItem.Index
        intTipoEqui = 0
        rsP = Nothing
        strNomeEqui = ""
        strSQL = ""

        Call Sub_GetIDandNomeEqui(intTipoEqui, strNomeEqui)  ' Retorna o Status de tipo de equipamento Conectado

        ' The query matches the equipment index and the combo's SelectedIndex, so list positions
        ' must equal the TipoSensor codes in the table.
        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intTipoEqui & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rsP = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
        Try

        ' EOF means the table has no row for this equipment and sensor type. Message 224 offset by
        ' gintLanguage is then shown and no control is changed.
        If Not rsP.EOF Then
            ' Type 8 forces one decimal place and, on equipment above 1, lets the minimum, low
            ' retransmission and offset controls go down to -200. sensorSignal is 1 only for type
            ' 16, 0 for the other branches, and left unchanged for type 8.
            If rsP.Fields("TipoSensor").Value = 8 Then
                gStrParamCanal(intCanal).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1
                If intTipoEqui > 1 Then
                    nUpDowIndMin.Minimum = -200
                    nUpDwnLLow.Minimum = -200
                    nUpDowOffSet.Minimum = -200
                End If

            ElseIf rsP.Fields("TipoSensor").Value >= 0 And rsP.Fields("TipoSensor").Value <= 7 Then
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 0
            ElseIf rsP.Fields("TipoSensor").Value = 14 Then ' Pt100_3fios
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                ' Nothing sets both stored indication limits to their type's default value. When
                ' the table gives no minimum or maximum, that default is what the controls below
                ' show.
                gStrParamCanal(intCanal).IndicMax = Nothing
                gStrParamCanal(intCanal).IndicMin = Nothing
                sensorSignal = 0
            ElseIf rsP.Fields("TipoSensor").Value = 16 Then ' ADI
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 1
            Else
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
                sensorSignal = 0
            End If

            ' A minimum from the table takes priority. Otherwise the stored IndicMin is decoded as
            ' a signed 16-bit value, as in the click handler.
            If Not IsDBNull(rsP.Fields("ValorMinimo").Value) Then

                nUpDowIndMin.Value = rsP.Fields("ValorMinimo").Value
            Else
                If (System.Convert.ToInt64(gStrParamCanal(intCanal).IndicMin) And &H8000) >> 15 = 1 Then
                    nUpDowIndMin.Value = -1 * (65536 - gStrParamCanal(intCanal).IndicMin)
                Else
                    nUpDowIndMin.Value = gStrParamCanal(intCanal).IndicMin
                End If
            End If

            If Not IsDBNull(rsP.Fields("ValorMaximo").Value) Then
                ' A table maximum above the control's Maximum is capped at that Maximum rather
                ' than raising an error.
                If rsP.Fields("ValorMaximo").Value > nUpDowIndMax.Maximum Then
                    nUpDowIndMax.Value = nUpDowIndMax.Maximum
                Else
                    nUpDowIndMax.Value = rsP.Fields("ValorMaximo").Value
                End If
            Else
                If (System.Convert.ToInt64(gStrParamCanal(intCanal).IndicMax) And &H8000) >> 15 = 1 Then
                    nUpDowIndMax.Value = -1 * (65536 - gStrParamCanal(intCanal).IndicMax)
                Else
                    nUpDowIndMax.Value = gStrParamCanal(intCanal).IndicMax
                End If

            End If

            ' Alterar decides whether the limits, decimal point and offset can be edited. When
            ' editing is locked, the offset stays editable except for type 14.
            If rsP.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                ' Apenas para Pt100_3fios
                If rsP.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        Finally
            ' Finally closes the recordset whichever branch ran, even if a control assignment
            ' throws.
            rsP.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same Equip_Detail query as Sub_StartTipoSensor but leaves the indication limits
    ''' alone. It sets the decimal point only for types 0 to 8 and sets which controls are enabled.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim intCanal As Integer
        Dim intTipoEqui As Integer ' 1 para DM-620  e 2 para DM-310
        Dim rsP As Recordset
        intCanal = 0
        Dim strNomeEqui As String
        Dim strSQL As String
        intCanal = tabConfig.SelectedItem.Index
        intTipoEqui = 0
        rsP = Nothing
        strNomeEqui = ""
        strSQL = ""

        Call Sub_GetIDandNomeEqui(intTipoEqui, strNomeEqui)  ' Retorna o Status de tipo de equipamento Conectado

        strSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & intTipoEqui & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        rsP = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rsP.EOF Then
            If rsP.Fields("TipoSensor").Value = 8 Then
                gStrParamCanal(intCanal).PDecimal = 1
                cmbPontoDecimal.SelectedIndex = 1

            ElseIf rsP.Fields("TipoSensor").Value >= 0 And rsP.Fields("TipoSensor").Value <= 7 Then
                gStrParamCanal(intCanal).PDecimal = 0
                cmbPontoDecimal.SelectedIndex = 0
            End If

            If rsP.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                ' Apenas para Pt100_3fios
                If rsP.Fields("TipoSensor").Value = 14 Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        rsP.Close()
    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        ' Discards typed keys, so the decimal point can only be chosen from the list.
        e.KeyChar = Chr(0)
    End Sub

End Class
