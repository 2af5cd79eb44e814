' Fills the configuration form from the local Trab.mdb database, reading one value per mnemonic
' from the table named after the connected equipment. Equipment id 34 and id 19 share most fields
' but show different group boxes, and a few mnemonics feed different controls on each. A return of
' -1 from the database lookup means the row is missing. Early fields fall back to defaults and
' clear the result while loading continues. From SPAL2 on, a missing value throws into the outer
' Catch, which returns False and skips every remaining field along with the grid and
' retransmission refresh calls. The decimal setting from PDMA is read first because the later
' numeric fields are rounded with it.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    Public Function FunBlnUpdateControlsSD3000() As Boolean
        '------------------------------------------
        'This function update the contrlos configuration of equipment
        '------------------------------------------
        Dim intBYTE As Byte        'Byte da variavel Config
        Dim intCont As Integer
        Dim intNumFirmMajor As Integer
        Dim intNumFirmMinor As Integer
        Dim intNumfirmManut As Integer
        Dim intNumEqui As Integer

        Dim strSQL As String
        Dim strNomeEqui As String
        Dim sngConfig As Single

        Try
            ' The result starts as True and any failed or missing field sets it to False. Early
            ' failures keep loading; later ones end the function through the outer Catch.
            FunBlnUpdateControlsSD3000 = True
            strSQL = Nothing
            sngConfig = 0.0#
            intNumEqui = 0
            strNomeEqui = ""


            intNumFirmMajor = 0
            intNumFirmMinor = 0
            intNumfirmManut = 0
            ' Fills the major, minor and maintenance parts of the equipment firmware version.
            ' These are checked further down to decide whether the SRET retransmission value
            ' exists and is read.
            Mod_Comm.FunGetFirmwareVersion(intNumFirmMajor, intNumFirmMinor, intNumfirmManut)

            'Get equip Id and name
            Mod_Comm.Sub_GetIDandNomeEqui(intNumEqui, strNomeEqui)

            ' Id 34 shows the cleaning groups and relay labels and hides alarm 2 and the alarm 1
            ' relay selector. Id 19 does the reverse. Any other id leaves visibility as designed.
            If intNumEqui = 34 Then

                gbAlarme2.Visible = False
                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True

                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False

                lbRele1.Visible = True
                lbRele2.Visible = True

            ElseIf intNumEqui = 19 Then

                gbAlarme2.Visible = True
                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False

                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True

                lbRele1.Visible = False
                lbRele2.Visible = False

            End If

            'Update controls with info from DB

            'Decimal
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PDMA' ;"
            ' MDBFunSng_GetValueFromConfig returns -1 when no row matches, and every block below
            ' checks for that value. PDMA is the number of decimal places. It is both the combo
            ' index and the digit count used by every Math.Round further down.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                ' A PDMA value outside the combo's item range raises an exception here, and the
                ' outer Catch ends the whole load.
                cmbPontoDecimal.SelectedIndex = sngConfig
                fintPDecimal = sngConfig
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
                FunBlnUpdateControlsSD3000 = False
            End If

            'Offset
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'OSETMA' ;"
            ' Offset is stored as an unsigned 16-bit word.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                ' Values above 32768 are taken as two's complement negatives, for example 65526
                ' gives -(65536 - 65526) = -10. Exactly 32768 stays positive and takes the other
                ' branch.
                If sngConfig > 32768 Then
                    ' This assignment is outside the inner Try, so a negative value below the
                    ' control's Minimum goes to the outer Catch and ends the load. The same holds
                    ' for each signed field below.
                    nUpDowOffSet.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        ' A NumericUpDown throws when Value is outside Minimum..Maximum. The inner
                        ' Catch then resets this field to 0 and loading continues.
                        nUpDowOffSet.Value = sngConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsSD3000 = False   'FIM
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                FunBlnUpdateControlsSD3000 = False
            End If

            'Grafic
            intCont = 0
            'Max
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGH' ;"
            ' ENGH is the upper limit of the indicator/graph range, decoded in the same signed
            ' 16-bit way as the offset.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowIndMax.Value = sngConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsSD3000 = False   'FIM
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounds to the PDMA digit count, for example 12.3456 with PDMA 2 becomes 12.35.
                ' When the record is missing, the default maximum below is 1000 rather than 0.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsSD3000 = False
                nUpDowIndMax.Value = 1000
            End If


            'Min
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGL' ;"
            ' ENGL is the lower range limit, with the same decoding and rounding as ENGH and a
            ' default of 0.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowIndMin.Value = sngConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsSD3000 = False   'FIM
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsSD3000 = False
                nUpDowIndMin.Value = 0
            End If

            'Alarm
            'Configuration
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CAL' ;"
            ' CAL packs both alarm conditions into one byte, so a single lookup drives two combos.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            intBYTE = 0
            'Alarme1
            If sngConfig <> -1 Then
                ' The low nibble is alarm 1's condition index and bits 4 to 7 are alarm 2's. For
                ' example, 82 And 15 = 2 for alarm 1, and 82 And 240 = 80, 80 / 16 = 5 for alarm
                ' 2.
                intBYTE = (sngConfig) And 15
                fcmbCondAlarme(1).SelectedIndex = intBYTE
                intBYTE = (sngConfig) And 240
                ' The masked value is a multiple of 16, so the division is exact before it is
                ' stored back into the Byte.
                intBYTE = intBYTE / 16
                fcmbCondAlarme(2).SelectedIndex = intBYTE
            Else
                ' A missing CAL record resets both condition combos to their first entry.
                FunBlnUpdateControlsSD3000 = False   'FIM
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            'Histerese
            'Alarme1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HAL1' ;"
            ' HAL1 and HAL2 are the alarm hystereses, signed 16-bit words rounded to PDMA digits
            ' like the range limits.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowHisterese1.Value = sngConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsSD3000 = False   'FIM
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsSD3000 = False
                nUpDowHisterese1.Value = 0
            End If

            'Alarme2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HAL2' ;"
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowHisterese2.Value = sngConfig
                    Catch ex As Exception
                        FunBlnUpdateControlsSD3000 = False   'FIM
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsSD3000 = False
                nUpDowHisterese2.Value = 0
            End If

            'Time Delay
            'Alarme1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DAL1' ;"
            ' DAL1 is alarm 1's time delay. It uses the same signed decoding and rounding, with
            ' the reset to 0 done before the result is cleared.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowTEspera1.Value = sngConfig
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                        FunBlnUpdateControlsSD3000 = False   'FIM
                    End Try
                End If
                nUpDowTEspera1.Value = Math.Round(nUpDowTEspera1.Value, fintPDecimal)
            Else
                nUpDowTEspera1.Value = 0
                FunBlnUpdateControlsSD3000 = False
            End If

            'Alarme2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DAL2' ;"
            ' DAL2 is alarm 2's delay on id 19 and the interval control on id 34. Ids other than
            ' these two decode nothing here.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    If intNumEqui = 19 Then
                        nUpDowTEspera2.Value = -1 * (65536 - sngConfig)
                    ElseIf intNumEqui = 34 Then
                        nUpDownIntervalo.Value = -1 * (65536 - sngConfig)
                    End If
                Else
                    Try
                        If intNumEqui = 19 Then
                            nUpDowTEspera2.Value = sngConfig
                        ElseIf intNumEqui = 34 Then
                            nUpDownIntervalo.Value = sngConfig
                        End If
                    Catch ex As Exception
                        ' The Catch cannot tell which control failed, so it resets both the alarm
                        ' 2 delay and the interval control.
                        nUpDowTEspera2.Value = 0
                        nUpDownIntervalo.Value = 0
                        FunBlnUpdateControlsSD3000 = False   'FIM
                    End Try
                End If

                ' Rounding is applied only to the control that was actually written for this
                ' equipment id.
                If intNumEqui = 19 Then
                    nUpDowTEspera2.Value = Math.Round(nUpDowTEspera2.Value, fintPDecimal)
                ElseIf intNumEqui = 34 Then
                    nUpDownIntervalo.Value = Math.Round(nUpDownIntervalo.Value, fintPDecimal)
                End If
            Else
                nUpDowTEspera2.Value = 0
                nUpDownIntervalo.Value = 0
                FunBlnUpdateControlsSD3000 = False
            End If

            'Setpoint
            'Alarme1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"
            ' SPAL1 is alarm 1's setpoint, handled like the other signed fields.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - sngConfig)
                Else
                    Try
                        nUpDowSetPoint1.Value = sngConfig
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsSD3000 = False    'FIM
                    End Try
                End If
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsSD3000 = False
            End If

            'Alarme2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2' ;"
            ' SPAL2 is alarm 2's setpoint on id 19 and the injection control on id 34, decoded and
            ' rounded the same way.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                If sngConfig > 32768 Then
                    If intNumEqui = 19 Then
                        nUpDowSetPoint2.Value = -1 * (65536 - sngConfig)
                    ElseIf intNumEqui = 34 Then
                        nUpDownInjec.Value = -1 * (65536 - sngConfig)
                    End If
                Else
                    Try
                        If intNumEqui = 19 Then
                            nUpDowSetPoint2.Value = sngConfig
                        ElseIf intNumEqui = 34 Then
                            nUpDownInjec.Value = sngConfig
                        End If
                    Catch ex As Exception
                        ' Both possible targets are reset because either one could be the control
                        ' that rejected the value.
                        nUpDowSetPoint2.Value = 0
                        nUpDownInjec.Value = 0
                        FunBlnUpdateControlsSD3000 = False   'FIM
                    End Try
                End If

                If intNumEqui = 19 Then
                    nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
                ElseIf intNumEqui = 34 Then
                    nUpDownInjec.Value = Math.Round(nUpDownInjec.Value, fintPDecimal)
                End If
            Else
                nUpDowSetPoint2.Value = 0
                nUpDownInjec.Value = 0
                ' From here on a missing record does not only clear the result. Throwing skips
                ' every remaining field and both refresh calls at the end.
                Throw New System.Exception("An exception has occurred.")
            End If

            'Control
            'Relays alarms
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRLA' ;"
            ' CTRLA packs two relay assignments in its low byte. The second one goes to
            ' cmbVarAlarm2 on id 19 and to cmbAutoManual on id 34.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            Dim bteRele1 As Integer = 0
            Dim bteRele2 As Integer = 0
            If sngConfig <> -1 Then
                Try
                    If intNumEqui = 19 Then
                        ' CTRLA holds two 4-bit fields. The low bits go to the first combo. The
                        ' quotient by 16 is truncated to a whole number, for
                        ' example 33 gives 1, then 33 / 16 = 2.0625 gives 2.
                        bteRele1 = (sngConfig) And 15
                        cmbVarAlarm1.SelectedIndex = bteRele1
                        sngConfig = Int(sngConfig / 16)
                        bteRele2 = (sngConfig) And 15
                        cmbVarAlarm2.SelectedIndex = bteRele2
                    ElseIf intNumEqui = 34 Then
                        ' The same nibble split as id 19. For example, 18 gives alarm 1 index 2
                        ' and auto/manual index 1.
                        bteRele1 = (sngConfig) And 15
                        cmbVarAlarm1.SelectedIndex = bteRele1
                        sngConfig = Int(sngConfig / 16)
                        bteRele2 = (sngConfig) And 15
                        cmbAutoManual.SelectedIndex = bteRele2
                    End If
                Catch ex As Exception
                    ' An index beyond a combo's item count throws, and all three combos are then
                    ' reset to their first entry.
                    cmbVarAlarm1.SelectedIndex = 0
                    cmbVarAlarm2.SelectedIndex = 0
                    cmbAutoManual.SelectedIndex = 0
                    FunBlnUpdateControlsSD3000 = False
                End Try
            Else
                cmbVarAlarm1.SelectedIndex = 0
                cmbVarAlarm2.SelectedIndex = 0
                cmbAutoManual.SelectedIndex = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            ' TMDESC is read only for id 34, because only that equipment shows the cleaning
            ' groups.
            If intNumEqui = 34 Then

                'Control
                'TMDESC
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TMDESC' ;"
                sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngConfig <> -1 Then
                    nUpDownTempDescongelar.Value = sngConfig
                Else
                    nUpDownTempDescongelar.Value = 0
                    Throw New System.Exception("An exception has occurred.")
                End If
            End If

            'Retrans grafic
            'Valores proporcionais
            'SRET
            If intNumEqui = 34 Then
                ' Id 34 reads SRET only from firmware 1.1 onward. For example, 1.0.x is skipped
                ' and 1.1.0 or 2.0.0 is read.
                If ((intNumFirmMajor > 1) Or ((intNumFirmMajor = 1) And (intNumFirmMinor >= 1))) Then
                    ' SRET comes from the _Modbus table rather than _Config.
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'SRET' ;"
                    sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    'trbRetVal
                    If sngConfig <> -1 Then
                        trbRetVal.Value = sngConfig
                        ' The label shows the raw percentage. It is re-centred under the track
                        ' bar, so a bar at X 10 with width 200 and a 40-wide label gives X = 10 +
                        ' 100 - 20 = 90, placed 48 pixels below the bar.
                        lblRetVal.Text = (sngConfig.ToString & " %")
                        lblRetVal.Location = New System.Drawing.Point(trbRetVal.Location.X + (trbRetVal.Size.Width / 2) - (lblRetVal.Size.Width / 2), trbRetVal.Location.Y + 48)
                    Else
                        trbRetVal.Value = 0
                        Throw New System.Exception("An exception has occurred.")
                    End If
                End If
            ElseIf intNumEqui = 19 Then
                ' Id 19 reads SRET on any firmware above 1.0, or on 1.0 with maintenance 24 or
                ' higher. For example, 1.0.23 is skipped while 1.0.24 and 1.1.0 are read.
                If ((intNumFirmMajor > 1) Or ((intNumFirmMajor = 1) And (intNumFirmMinor > 0)) Or ((intNumFirmMajor = 1) And (intNumFirmMinor = 0) And (intNumfirmManut >= 24))) Then
                    strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'SRET' ;"
                    sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                    If sngConfig <> -1 Then
                        ' Unlike id 34, the label is neither updated nor repositioned here.
                        trbRetVal.Value = sngConfig
                    Else
                        trbRetVal.Value = 0
                        Throw New System.Exception("An exception has occurred.")
                    End If
                End If
            End If


            'Control enabled
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRL' ;"
            ' CTRL is a bit field, and its two bits use opposite senses.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                ' A clear bit 0 selects the XS-enabled option and a set bit 0 selects the disabled
                ' one.
                intBYTE = (sngConfig) And 1
                If intBYTE = 0 Then
                    optCtlrXSHabilita.Checked = True
                Else
                    optCtrlXSDesabi.Checked = True
                End If
                ' Bit 1 works the other way: set means the linear control is enabled. For example,
                ' CTRL = 2 gives XS enabled and linear enabled, while CTRL = 1 gives both
                ' disabled.
                intBYTE = (sngConfig) And 2
                If intBYTE = 0 Then
                    optCtrlLinDesabi.Checked = True
                Else
                    optCtrlLinHabilita.Checked = True
                End If
            Else
                optCtrlLinDesabi.Checked = False
                optCtlrXSHabilita.Checked = False
                Throw New System.Exception("An exception has occurred.")
            End If

            'TMASS
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TMASS' ;"
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                ' TMASS 0 selects the first mass option and any other value selects the
                ' alternative.
                If sngConfig = 0 Then
                    optMassaA.Checked = True
                    optMassaOutros.Checked = False
                Else
                    optMassaA.Checked = False
                    optMassaOutros.Checked = True
                End If
            Else
                optMassaA.Checked = False
                Throw New System.Exception("An exception has occurred.")
            End If

            'MXS
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'MXS' ;"
            ' MXS and the DA1, DA2, DA4, FILD and ERRD fields below are assigned directly, with no
            ' signed 16-bit decoding and no decimal rounding. A value outside a control's range
            ' therefore reaches the outer Catch.
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                nDUMetaXs.Value = sngConfig
            Else
                nDUMetaXs.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA1
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA1' ;"
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                nDUDA1.Value = sngConfig
            Else
                nDUDA1.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA2
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA2' ;"
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                nDUDA2.Value = sngConfig
            Else
                nDUDA2.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'DA4
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA4' ;"
            sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngConfig <> -1 Then
                nDUDA4.Value = sngConfig
            Else
                nDUDA4.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If

            'nDUFiltroDefa
            With nDUFiltroDefa
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FILD' ;"
                sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngConfig <> -1 Then
                    .Value = sngConfig
                Else
                    .Value = 0
                    Throw New System.Exception("An exception has occurred.")
                End If
            End With

            'nDUErroDefa
            With nDUErroDefa
                strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ERRD' ;"
                sngConfig = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                If sngConfig <> -1 Then
                    .Value = sngConfig
                Else
                    .Value = 0
                    Throw New System.Exception("An exception has occurred.")
                End If
            End With

            'grid Ctrl
            Call Sub_PopulateGridLin()

            'Updates grafics retrans ctrls
            Call SubUpdateCtrlRetrans()

        Catch ex As Exception
            ' Any exception here, whether an explicit missing-record throw or a control rejecting
            ' a value, leaves the controls set so far unchanged and reports failure.
            FunBlnUpdateControlsSD3000 = False
        End Try
    End Function
End Class
