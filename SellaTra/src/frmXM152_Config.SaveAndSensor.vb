' Saves and reloads the per-channel settings of an XM152 configuration form: sensor type, decimal
' point, offset, indication range, burn-out, alarms, filter, temperature unit and relay reset.
' FunBlnSalvarConfigDB_XM152 reads the control arrays and writes one mnemonic per value through
' MDBFunInt_UpdateConfigXM152, storing negative values as 16-bit two's complement. A sensor-type
' change sets fintCanal and then calls Sub_HabilitaIndMinEIndMax. That routine looks the sensor up
' in Equip_Detail and resets the channel's decimal point, ranges, enabled controls and alarm
' limits. The sensor-type combo and the stored codes differ at two positions, index 9 being code
' 11 and index 10 code 15, and this mapping is applied both when saving and when reading back.
Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every setting is written even after a failed write, so one bad row does not stop the rest.
    ''' The result is False when any MDBFunInt_UpdateConfigXM152 call returned zero or less, and
    ''' True otherwise. Keys are a prefix plus the array indices, e.g. "OF2" for the offset at index
    ''' 2.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_XM152() As Boolean

        Dim bytCondRele As Byte
        Dim lngCodErro As Integer
        Dim strMsgErro As String
        Dim intSelIndex As Integer
        Dim intCont1 As Integer
        Dim intCont2 As Integer
        Dim intCont3 As Integer
        Dim intCont4 As Integer
        Dim intCont5 As Integer
        Dim intCont6 As Integer
        Dim i As Integer
        Dim intCont7 As Integer
        Dim sngdiv As Single

        sngdiv = 0

        FunBlnSalvarConfigDB_XM152 = True
        lngCodErro = 0
        strMsgErro = ""
        Sub_GetIDandNomeEqui(lngCodErro, strMsgErro)

        ' Combo positions 9 and 10 are saved as sensor codes 11 and 15. Any other position is
        ' saved as its own index, so index 3 is written as 3; FunIntGetTipoSensorDB undoes this
        ' mapping when reading.
        For intCont1 = 0 To fcmbTipoSensor.GetUpperBound(0)
            If fcmbTipoSensor(intCont1).SelectedIndex = 9 Then
                sngdiv = 11
            Else
                If fcmbTipoSensor(intCont1).SelectedIndex = 10 Then
                    sngdiv = 15
                Else
                    sngdiv = fcmbTipoSensor(intCont1).SelectedIndex
                End If
            End If
            i = MDBFunInt_UpdateConfigXM152("TYIN" & intCont1, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        For intCont2 = 0 To fcmbPontoDecimal.GetUpperBound(0)
            intSelIndex = fcmbPontoDecimal(intCont2).SelectedIndex
            sngdiv = intSelIndex
            i = MDBFunInt_UpdateConfigXM152("PD" & intCont2, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        ' The offset is rounded to as many decimals as the channel's decimal-point combo index, so
        ' each of those combos needs a selection of 0 or above before saving. Math.Round on the
        ' Decimal value rounds midpoints to even. A negative result is stored as 16-bit two's
        ' complement, e.g. -5 becomes 65536 - 5 = 65531, the same form Sub_HabilitaIndMinEIndMax
        ' decodes by testing bit 32768.
        For intCont3 = 0 To fnUpDowOffSet.GetUpperBound(0)
            sngdiv = System.Math.Round(fnUpDowOffSet(intCont3).Value, fcmbPontoDecimal(intCont3).SelectedIndex)
            If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
            i = MDBFunInt_UpdateConfigXM152("OF" & intCont3, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        ' The indication maximum (ENH), and next the minimum (ENL), use the same rounding and
        ' negative encoding as the offset.
        For intCont4 = 0 To fnUpDowIndMax.GetUpperBound(0)
            sngdiv = System.Math.Round(fnUpDowIndMax(intCont4).Value, fcmbPontoDecimal(intCont4).SelectedIndex)
            If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
            i = MDBFunInt_UpdateConfigXM152("ENH" & intCont4, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        For intCont5 = 0 To fnUpDowIndMin.GetUpperBound(0)
            sngdiv = System.Math.Round(fnUpDowIndMin(intCont5).Value, fcmbPontoDecimal(intCont5).SelectedIndex)
            If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
            i = MDBFunInt_UpdateConfigXM152("ENL" & intCont5, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        ' The burn-out type is saved as its raw combo index, with no code mapping.
        For intCont1 = 0 To fcmbTipoBurnOut.GetUpperBound(0)
            intSelIndex = fcmbTipoBurnOut(intCont1).SelectedIndex
            sngdiv = intSelIndex
            i = MDBFunInt_UpdateConfigXM152("BURSEL" & intCont1, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        ' The burn-out low limit (BOLW) and then the high limit (BOHI) are rounded and encoded
        ' like the offset.
        For intCont2 = 0 To fnUpDowBOLow.GetUpperBound(0)
            sngdiv = System.Math.Round(fnUpDowBOLow(intCont2).Value, fcmbPontoDecimal(intCont2).SelectedIndex)
            If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
            i = MDBFunInt_UpdateConfigXM152("BOLW" & intCont2, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        For intCont3 = 0 To fnUpDowBOHigh.GetUpperBound(0)
            sngdiv = System.Math.Round(fnUpDowBOHigh(intCont3).Value, fcmbPontoDecimal(intCont3).SelectedIndex)
            If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
            i = MDBFunInt_UpdateConfigXM152("BOHI" & intCont3, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next

        bytCondRele = 0

        ' The alarm arrays are two-dimensional, with the alarm number first and the channel
        ' second. The alarm dimension is read from 1, so element 0 is never saved. The key puts
        ' the alarm before the channel, e.g. TPAL2C3 for alarm 2 of channel 3.
        For intCont1 = 0 To fcmbCondAlarme.GetUpperBound(1)
            For intCont2 = 1 To fcmbCondAlarme.GetUpperBound(0)
                sngdiv = fcmbCondAlarme(intCont2, intCont1).SelectedIndex
                i = MDBFunInt_UpdateConfigXM152("TPAL" & intCont2 & "C" & intCont1, sngdiv)
                If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
            Next
        Next

        ' Hysteresis is saved per alarm and channel, rounded with that channel's decimal-point
        ' index and encoded like the offset.
        For intCont3 = 0 To fUpDowHisterese.GetUpperBound(1)
            For intCont4 = 1 To fUpDowHisterese.GetUpperBound(0)
                sngdiv = System.Math.Round(fUpDowHisterese(intCont4, intCont3).Value, fcmbPontoDecimal(intCont3).SelectedIndex)
                If intCont4 = 1 And intCont3 = 4 Then intCont4 = 1
                If sngdiv < 0 Then
                    sngdiv = 65536 - sngdiv * -1
                End If
                i = MDBFunInt_UpdateConfigXM152("HTAL" & intCont4 & "C" & intCont3, sngdiv)
                If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
            Next
        Next


        ' Wait times (TAL) use the same per-alarm, per-channel keys, rounding and negative
        ' encoding.
        For intCont5 = 0 To fUpDowTEspera1.GetUpperBound(1)
            For intCont6 = 1 To fUpDowTEspera1.GetUpperBound(0)
                sngdiv = System.Math.Round(fUpDowTEspera1(intCont6, intCont5).Value, fcmbPontoDecimal(intCont5).SelectedIndex)
                If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
                i = MDBFunInt_UpdateConfigXM152("TAL" & intCont6 & "C" & intCont5, sngdiv)
                If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
            Next
        Next


        ' Alarm setpoints (SPAL) follow the same pattern as the hysteresis.
        For intCont1 = 0 To fUpDowSetPoint.GetUpperBound(1)
            For intCont2 = 1 To fUpDowSetPoint.GetUpperBound(0)
                sngdiv = System.Math.Round(fUpDowSetPoint(intCont2, intCont1).Value, fcmbPontoDecimal(intCont1).SelectedIndex)
                If intCont2 = 1 And intCont1 = 4 Then intCont2 = 1
                If sngdiv < 0 Then sngdiv = 65536 - sngdiv * -1
                i = MDBFunInt_UpdateConfigXM152("SPAL" & intCont2 & "C" & intCont1, sngdiv)
                If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
            Next
        Next


        ' Filter values are written for exactly indices 0 to 4, whatever the array bounds,
        ' converted to Single with no rounding and no negative encoding.
        For intCont7 = 0 To 4
            sngdiv = CType(fnUDFiltroEntrada(intCont7).Value, Single)
            i = MDBFunInt_UpdateConfigXM152("FLTIN" & intCont7, sngdiv)
            If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        Next


        ' One unit applies to the whole device, taken from the channel-1 option buttons: Celsius
        ' is 0, Fahrenheit is 1, and any other state is 2.
        If optTempC_C1.Checked = True Then
            sngdiv = 0
        ElseIf optTempF_C1.Checked = True Then
            sngdiv = 1
        Else
            sngdiv = 2
        End If
        i = MDBFunInt_UpdateConfigXM152("UNTMP", sngdiv)
        If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False

        ' Relay 1's reset mode is 0 when the alarm-condition option is checked and 1 otherwise;
        ' relay 2 follows the same rule under TRSRL2.
        If optTipoResetRele1_CondAlarm.Checked = True Then
            sngdiv = 0
        Else
            sngdiv = 1
        End If
        i = MDBFunInt_UpdateConfigXM152("TRSRL1", sngdiv)
        If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False
        If optTipoResetRele2_CondAlarm.Checked = True Then
            sngdiv = 0
        Else
            sngdiv = 1
        End If
        i = MDBFunInt_UpdateConfigXM152("TRSRL2", sngdiv)
        If i <= 0 Then FunBlnSalvarConfigDB_XM152 = False

        ' Exit Function keeps the False already set; reaching Return means every write succeeded.
        If FunBlnSalvarConfigDB_XM152 = False Then Exit Function

        Return True

    End Function


    ''' <summary>
    ''' On load, the global Modbus buffer gDwlStdModbus is resized to a single element, discarding
    ''' its contents. The first column of the output grid is made read-only.
    ''' </summary>
    Private Sub frmXM152_Config_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load

        ReDim gDwlStdModbus(0)
        dgViewSaida.Columns(0).ReadOnly = True

    End Sub


    ''' <summary>
    ''' Closing always saves first, but the save result is ignored, so the form closes even when
    ''' some writes failed.
    ''' </summary>
    Private Sub cmdfechar_Click(sender As Object, e As System.EventArgs) Handles cmdfechar.Click

        FunBlnSalvarConfigDB_XM152()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Replacing the typed character blocks keyboard input on channel 1's sensor combo, so its type
    ''' changes only through list selection. Only that combo is wired to this handler.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbTipoSensor_C1.KeyPress
        e.KeyChar = String.Empty
    End Sub


    ''' <summary>
    ''' fintCanal must be set before Sub_HabilitaIndMinEIndMax, because that routine reads it to
    ''' fetch the device minimum and maximum for the channel. The main form is flagged as changed
    ''' only when the new selection differs from the stored type (translated back to a combo index)
    ''' and a file is open or was saved.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged_C1(sender As Object, e As System.EventArgs) Handles cmbTipoSensor_C1.SelectedIndexChanged

        Dim intAux As Integer

        intAux = 0
        fintCanal = 0
        Sub_HabilitaIndMinEIndMax(CType(intAux, Short))

        If fcmbTipoSensor(intAux).SelectedIndex <> FunIntGetTipoSensorDB(intAux) Then
            'BUSCAR INFO COMO ESTA A LÓIGA ANTES DE QUALQUER VERIFICAÇÃO.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' This handler and the next three repeat the channel-1 steps for array indices 1 to 4.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged_C2(sender As Object, e As System.EventArgs) Handles cmbTipoSensor_C2.SelectedIndexChanged

        Dim intAux As Integer

        intAux = 1
        fintCanal = 1
        Sub_HabilitaIndMinEIndMax(CType(intAux, Short))

        If fcmbTipoSensor(intAux).SelectedIndex <> FunIntGetTipoSensorDB(intAux) Then
            'BUSCAR INFO COMO ESTA A LÓIGA ANTES DE QUALQUER VERIFICAÇÃO.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged_C3(sender As Object, e As System.EventArgs) Handles cmbTipoSensor_C3.SelectedIndexChanged

        Dim intAux As Integer

        intAux = 2
        fintCanal = 2
        Sub_HabilitaIndMinEIndMax(CType(intAux, Short))

        If fcmbTipoSensor(intAux).SelectedIndex <> FunIntGetTipoSensorDB(intAux) Then
            'BUSCAR INFO COMO ESTA A LÓIGA ANTES DE QUALQUER VERIFICAÇÃO.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged_C4(sender As Object, e As System.EventArgs) Handles cmbTipoSensor_C4.SelectedIndexChanged

        Dim intAux As Integer

        intAux = 3
        fintCanal = 3
        Sub_HabilitaIndMinEIndMax(CType(intAux, Short))

        If fcmbTipoSensor(intAux).SelectedIndex <> FunIntGetTipoSensorDB(intAux) Then
            'BUSCAR INFO COMO ESTA A LÓIGA ANTES DE QUALQUER VERIFICAÇÃO.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged_C5(sender As Object, e As System.EventArgs) Handles cmbTipoSensor_C5.SelectedIndexChanged

        Dim intAux As Integer

        intAux = 4
        fintCanal = 4
        Sub_HabilitaIndMinEIndMax(CType(intAux, Short))

        If fcmbTipoSensor(intAux).SelectedIndex <> FunIntGetTipoSensorDB(intAux) Then
            'BUSCAR INFO COMO ESTA A LÓIGA ANTES DE QUALQUER VERIFICAÇÃO.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub


    ''' <summary>
    ''' The sensor type stored for the channel (TYIN0 to TYIN4) as a combo index: the stored codes
    ''' 11 and 15 sit at positions 9 and 10, as the load maps them.
    ''' </summary>
    Private Function FunIntGetTipoSensorDB(ByVal pintCanal As Integer) As Integer
        Dim lintIDEqui As Integer = 0
        Dim lstrNomeEqui As String = ""
        Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)
        Dim lstrSQL As String = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'TYIN" & pintCanal & "' ;"
        ' The value read from Trab.mdb is converted to Integer on assignment, so the checks for 11
        ' and 15 below compare whole numbers.
        FunIntGetTipoSensorDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        If FunIntGetTipoSensorDB = 11 Then FunIntGetTipoSensorDB = 9
        If FunIntGetTipoSensorDB = 15 Then FunIntGetTipoSensorDB = 10
    End Function

    ''' <summary>
    ''' Reconfigures channel i for its selected sensor type. The Equip_Detail row decides the
    ''' decimal point, the scale divisor, whether the range is user-editable, and the limits applied
    ''' to the indication, hysteresis and setpoint controls.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax(ByVal i As Short)

        Dim lngCodErro As Integer
        Dim strMsgErro As String
        Dim intVarGetTipoSensor As Integer
        Dim intVarFCanal As Integer
        Dim rs As DAO.Recordset
        Dim strSQLParam As String = ""
        Dim intMaxima As Integer
        Dim intMinima As Integer
        Dim sngTempMin As Single

        intVarFCanal = fintCanal 'canal int para funciona na SUB

        intMaxima = 0
        intMinima = 0
        lngCodErro = 0
        strMsgErro = ""
        intVarGetTipoSensor = 0

        Sub_GetIDandNomeEqui(lngCodErro, strMsgErro)

        ' Every branch resets the decimal-point combo to 0. The branches differ only in the 9→11
        ' and 10→15 mapping that gives the TipoSensor code for the query.
        If fcmbTipoSensor(i).SelectedIndex = 9 Then
            intVarGetTipoSensor = 11
            fcmbPontoDecimal(i).SelectedIndex = 0
        Else
            If fcmbTipoSensor(i).SelectedIndex = 10 Then
                intVarGetTipoSensor = 15
                fcmbPontoDecimal(i).SelectedIndex = 0
            Else
                intVarGetTipoSensor = fcmbTipoSensor(i).SelectedIndex
                fcmbPontoDecimal(i).SelectedIndex = 0
            End If
        End If

        Dim intDecimal As Integer
        Dim sngTempMax As Single
        Dim IntVardiv As Integer


        ' lngCodErro holds the value set by Sub_GetIDandNomeEqui and serves as the Equip_Detail
        ' Index. Together with the sensor code, it selects the row for this equipment and sensor.
        strSQLParam = "SELECT * FROM [Equip_Detail] WHERE Index = " & lngCodErro & " AND TipoSensor = " & intVarGetTipoSensor & ""
        rs = gdbConst.OpenRecordset(strSQLParam, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF = True Then


            ' Sensor code 8 gets one decimal place; codes 0 to 7 and all other codes get none.
            If rs.Fields("TipoSensor").Value = 8 Then


                fcmbPontoDecimal(i).SelectedIndex = 1

            Else
                If rs.Fields("TipoSensor").Value >= 0 _
                And rs.Fields("TipoSensor").Value <= 7 Then

                    fcmbPontoDecimal(i).SelectedIndex = 0
                Else
                    fcmbPontoDecimal(i).SelectedIndex = 0

                End If

            End If

            IntVardiv = 0
            intDecimal = 0
            ' Each extra decimal place shrinks the range tenfold and multiplies the divisor
            ' tenfold. For example, index 1 gives limits of ±3000 and divides stored raw values by
            ' 10. The lines above leave the index at 1 for code 8 and at 0 otherwise.
            Select Case fcmbPontoDecimal(i).SelectedIndex
                Case 0
                    fnUpDowIndMax(i).Maximum = 30000
                    fnUpDowIndMax(i).Minimum = -30000
                    fnUpDowIndMin(i).Maximum = 30000
                    fnUpDowIndMin(i).Minimum = -30000
                    intDecimal = 0
                    IntVardiv = 1
                    intMaxima = 30000
                    intMinima = -30000

                Case 1
                    fnUpDowIndMax(i).Maximum = 3000
                    fnUpDowIndMax(i).Minimum = -3000
                    fnUpDowIndMin(i).Maximum = 3000
                    fnUpDowIndMin(i).Minimum = -3000
                    intDecimal = 1
                    IntVardiv = 10
                    intMaxima = 3000
                    intMinima = -3000

                Case 2
                    fnUpDowIndMax(i).Maximum = 300
                    fnUpDowIndMax(i).Minimum = -300
                    fnUpDowIndMin(i).Maximum = 300
                    fnUpDowIndMin(i).Minimum = -300
                    intDecimal = 2
                    IntVardiv = 100
                    intMaxima = 300
                    intMinima = -300
                Case 3
                    fnUpDowIndMax(i).Maximum = 30
                    fnUpDowIndMax(i).Minimum = -30
                    fnUpDowIndMin(i).Maximum = 30
                    fnUpDowIndMin(i).Minimum = -30
                    intDecimal = 3
                    IntVardiv = 1000
                    intMaxima = 30
                    intMinima = -30
                Case 4
                    fnUpDowIndMax(i).Maximum = 3
                    fnUpDowIndMax(i).Minimum = -3
                    fnUpDowIndMin(i).Maximum = 3
                    fnUpDowIndMin(i).Minimum = -3
                    intDecimal = 3
                    IntVardiv = 10000
                    intMaxima = 3
                    intMinima = -3
                Case Else
                    IntVardiv = 1
            End Select

            sngTempMin = 0

            ' For code 8 the divisor is forced back to 1 even though one decimal is shown. So a
            ' ValorMaximo of 1500 loads as 1500.0, not 150.0, and the alarm increment becomes 1.
            If rs.Fields("TipoSensor").Value = 8 Then
                IntVardiv = 1

            End If


            ' A range that is not user-editable is loaded here. It comes from ValorMaximo and
            ' ValorMinimo divided by the divisor when present, otherwise from the device values in
            ' sObjBussinesXM152. A maximum above the control's Maximum is capped, and a minimum
            ' below the control's Minimum is raised to it.
            If rs.Fields("Alterar").Value = False Then
                If Not IsDBNull(rs.Fields("ValorMaximo").Value) Then
                    sngTempMax = rs.Fields("ValorMaximo").Value / IntVardiv
                    If sngTempMax > fnUpDowIndMax(i).Maximum Then
                        fnUpDowIndMax(i).Value = fnUpDowIndMax(i).Maximum
                    Else
                        fnUpDowIndMax(i).Value = sngTempMax
                    End If
                Else
                    ' Device values are 16-bit words, so with bit 15 (32768) set the value is
                    ' negative: 65531 gives -(65536 - 65531) = -5.
                    If (sObjBussinesXM152.GetIndMax(fintCanal) And 32768) = 32768 Then
                        fnUpDowIndMax(i).Value = -1 * (65536 - sObjBussinesXM152.GetIndMax(fintCanal))
                    Else
                        fnUpDowIndMax(i).Value = sObjBussinesXM152.GetIndMax(fintCanal)
                    End If
                End If

                fnUpDowIndMax(i).DecimalPlaces = intDecimal


                If Not IsDBNull(rs.Fields("ValorMinimo").Value) Then
                    sngTempMin = rs.Fields("ValorMinimo").Value / IntVardiv
                    If sngTempMin < fnUpDowIndMin(i).Minimum Then
                        fnUpDowIndMin(i).Value = fnUpDowIndMin(i).Minimum
                    Else
                        fnUpDowIndMin(i).Value = sngTempMin
                    End If
                Else
                    If (sObjBussinesXM152.GetIndMin(fintCanal) And 32768) = 32768 Then
                        fnUpDowIndMin(i).Value = -1 * (65536 - sObjBussinesXM152.GetIndMin(fintCanal))
                    Else
                        fnUpDowIndMin(i).Value = sObjBussinesXM152.GetIndMin(fintCanal)
                    End If
                End If

                fnUpDowIndMin(i).DecimalPlaces = intDecimal

            End If

            ' Editable sensors enable the range, decimal and offset controls. Fixed ones disable
            ' the range and decimal controls, and also the offset for code 15.
            If rs.Fields("Alterar").Value = True Then
                fnUpDowIndMin(i).Enabled = True
                fnUpDowIndMax(i).Enabled = True
                fcmbPontoDecimal(i).Enabled = True
                fnUpDowOffSet(i).Enabled = True
            Else
                fnUpDowIndMin(i).Enabled = False
                fnUpDowIndMax(i).Enabled = False
                fcmbPontoDecimal(i).Enabled = False

                If rs.Fields("TipoSensor").Value = 15 Then
                    fnUpDowOffSet(i).Enabled = False
                Else
                    fnUpDowOffSet(i).Enabled = True
                End If

            End If


            ' gbAlarme1 and gbAlarme2 are shared by all channels, so the channel whose type
            ' changed last decides whether they are enabled.
            If rs.Fields("TipoSensor").Value = 15 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If

            ' Alarms 1 and 2 of this channel take the new range, the divisor as increment, and the
            ' new decimals. A hysteresis outside the range is set to the range maximum, e.g. 5000
            ' against ±3000 becomes 3000. A setpoint outside the indication minimum and maximum is
            ' set to the minimum.
            For intCont1 As Integer = 1 To 2
                If fUpDowHisterese(intCont1, i).Value > intMaxima Or fUpDowHisterese(intCont1, i).Value < intMinima Then
                    fUpDowHisterese(intCont1, i).Value = intMaxima
                End If
                fUpDowHisterese(intCont1, i).Maximum = intMaxima
                fUpDowHisterese(intCont1, i).Minimum = intMinima

                fUpDowHisterese(intCont1, i).Increment = IntVardiv
                fUpDowHisterese(intCont1, i).DecimalPlaces = intDecimal

                fUpDowSetPoint(intCont1, i).Maximum = intMaxima
                fUpDowSetPoint(intCont1, i).Minimum = intMinima
                fUpDowSetPoint(intCont1, i).Increment = IntVardiv
                fUpDowSetPoint(intCont1, i).DecimalPlaces = intDecimal

                If fUpDowSetPoint(intCont1, i).Value > fnUpDowIndMax(i).Value Or fUpDowSetPoint(intCont1, i).Value < fnUpDowIndMin(i).Value Then
                    fUpDowSetPoint(intCont1, i).Value = fnUpDowIndMin(i).Value
                End If
            Next
        Else
            ' The string index is offset by gintLanguage to pick the current language's text.
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical) 'Não há dados cadastrados!!!
        End If

        ' The recordset is closed on both paths, with or without a matching row.
        rs.Close()


    End Sub


    ''' <summary>
    ''' Channel-1 variant that queries with cmbTipoSensor_C1's raw index, without the 9→11 and 10→15
    ''' mapping. It zeroes the range values and decimals, sets the enabled controls from Alterar,
    ''' and disables the alarm groups for code 17. When the range is not editable, the offset's
    ''' enabled state is left unchanged.
    ''' </summary>
    Private Sub Sub_AjustaContador()

        Dim lngCodErro As Integer
        Dim strMsgErro As String
        Dim intVarFCanal As Integer
        Dim rs As DAO.Recordset
        Dim strSQLParam As String = ""

        strMsgErro = ""
        lngCodErro = 0

        Sub_GetIDandNomeEqui(lngCodErro, strMsgErro)
        intVarFCanal = fintCanal

        strSQLParam = "SELECT * FROM [Equip_Detail] WHERE Index = " & lngCodErro & " AND TipoSensor = " & cmbTipoSensor_C1.SelectedIndex & ""
        rs = gdbConst.OpenRecordset(strSQLParam, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF = True Then

            nUpDowIndMax_C1.Value = 0
            nUpDowIndMax_C1.DecimalPlaces = 0
            nUpDowIndMin_C1.Value = 0
            nUpDowIndMin_C1.DecimalPlaces = 0
            cmbPontoDecimal_C1.SelectedIndex = 0

            If rs.Fields("Alterar").Value = True Then
                nUpDowIndMin_C1.Enabled = True
                nUpDowIndMax_C1.Enabled = True
                cmbPontoDecimal_C1.Enabled = True
                nUpDowOffSet_C1.Enabled = True
            Else
                nUpDowIndMin_C1.Enabled = False
                nUpDowIndMax_C1.Enabled = False
                cmbPontoDecimal_C1.Enabled = False
            End If

            If rs.Fields("TipoSensor").Value = 17 Then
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
    ''' The same keyboard block, applied to channel 1's decimal-point combo.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbPontoDecimal_C1.KeyPress
        e.KeyChar = String.Empty
    End Sub


End Class
