' Loads one equipment's stored configuration from the "<name>_Config" table in Trab.mdb into the
' form's combo boxes, numeric up-downs and option buttons. The equipment name is fetched first and
' becomes the table name. Each setting is then read by a mnemonic built from a prefix plus a
' channel index, and for the two-dimensional arrays an alarm index as well. A value of -1 from the
' lookup makes that control take a default, and most of those cases clear the Boolean result while
' the loading continues. The decimal-point loop must run before the numeric loops, because they
' round to the place count selected there, and any exception ends the load early with False.
Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

#Region "Attributes"

#End Region


    ''' <summary>
    ''' Returns True only when no fallback or error cleared the flag on the way. Sensor-type and
    ''' decimal-point fallbacks do not clear it, so a missing entry there still leaves True.
    ''' Controls filled before an exception keep their new values.
    ''' </summary>
    Public Function FunBlnUpdateControlsXM152() As Boolean
        Try
            ' The function name serves as the result variable, so the steps below can clear it to
            ' False without leaving their loops.
            FunBlnUpdateControlsXM152 = True

            Dim lstrSQL As String = Nothing
            ' Despite its prefix this holds a Single, so it can be compared with -1 and assigned
            ' straight to NumericUpDown values.
            Dim lintReturn As Single = 0
            Dim X As Integer = 0
            Dim Y As Integer = 0
            Dim lintIDEqui As Integer = 0
            Dim lstrNomeEqui As String = ""

            ' Both arguments are filled by reference. Only the name is used below, where it
            ' selects the "<name>_Config" table.
            Call Mod_Comm.Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            Dim lintTabSelected As Integer = tabXM152.SelectedIndex

            'Initialize Tipo Sensor

            For X = 0 To fcmbTipoSensor.Length - 1

                ' Each sensor-type row is keyed by "TYIN" plus the channel, so channel 2 reads
                ' 'TYIN2'.
                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'TYIN" & X & "'"
                ' The result is the stored value, with -1 treated everywhere below as "no usable
                ' value".
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then

                    ' Stored codes 11 and 15 are shown at list positions 9 and 10. Every other
                    ' code is used directly as the list index, so the combo items must follow that
                    ' order.
                    If lintReturn = 11 Then
                        lintReturn = 9
                        fcmbTipoSensor(X).SelectedIndex = CShort(lintReturn)
                    ElseIf lintReturn = 15 Then
                        lintReturn = 10
                        fcmbTipoSensor(X).SelectedIndex = CShort(lintReturn)
                    Else
                        fcmbTipoSensor(X).SelectedIndex = CShort(lintReturn)
                    End If
                Else
                    ' A missing sensor type falls back to the first item without clearing the
                    ' result flag.
                    fcmbTipoSensor(X).SelectedIndex = 0
                End If
            Next X

            'Initialize Pontos Decimal

            For X = 0 To fcmbPontoDecimal.Length - 1

                ' These place counts are read early because every rounding step below uses
                ' fcmbPontoDecimal(X).SelectedIndex for the same channel.
                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'PD" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then
                    fcmbPontoDecimal(X).SelectedIndex = lintReturn
                    ' fintPDecimal keeps a numeric copy of the place count for each channel
                    ' alongside the combo selection.
                    fintPDecimal(X) = lintReturn
                Else
                    fcmbPontoDecimal(X).SelectedIndex = 0
                    fintPDecimal(X) = 0
                End If
            Next X

            'Initialize OffSet

            For X = 0 To fnUpDowOffSet.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'OF" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then

                    ' Stored values above 32768 are read as 16-bit two's-complement negatives, so
                    ' 65526 becomes -1 * (65536 - 65526) = -10. A value of exactly 32768 is not
                    ' converted and goes to the direct assignment.
                    If lintReturn > 32768 Then
                        fnUpDowOffSet(X).Value = -1.0F * (65536 - lintReturn)
                    Else
                        ' Setting NumericUpDown.Value outside its Minimum and Maximum throws
                        ' ArgumentOutOfRangeException. That case is caught here, so the control
                        ' falls back to 0 and the flag is cleared.
                        Try
                            fnUpDowOffSet(X).Value = lintReturn
                        Catch ex As Exception
                            ' Erro de valor fora de range; mas se está no PIC é por que está certo. Veio um valor impossível do banco de dados
                            FunBlnUpdateControlsXM152 = False
                            fnUpDowOffSet(X).Value = 0.0!
                        End Try
                    End If
                Else
                    ' A missing offset becomes 0 and clears the result flag.
                    fnUpDowOffSet(X).Value = 0.0!
                    FunBlnUpdateControlsXM152 = False
                End If
            Next X

            'Initialize Indicação Maxima

            For X = 0 To fnUpDowIndMax.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'ENH" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then

                    ' Same signed 16-bit reading as for the offset: 65535 becomes -1.
                    If lintReturn > 32768 Then
                        fnUpDowIndMax(X).Value = -1.0F * (65536 - lintReturn)
                    Else
                        Try
                            fnUpDowIndMax(X).Value = lintReturn
                        Catch ex As Exception
                            FunBlnUpdateControlsXM152 = False
                            fnUpDowIndMax(X).Value = 0.0!
                        End Try
                    End If

                    ' Math.Round on a Decimal uses banker's rounding, so 12.345 with two places
                    ' becomes 12.34. A channel whose decimal combo is at index 0 gets a whole
                    ' number.
                    fnUpDowIndMax(X).Value = Math.Round(fnUpDowIndMax(X).Value, fcmbPontoDecimal(X).SelectedIndex)
                Else
                    FunBlnUpdateControlsXM152 = False
                    ' Unlike the other numeric fields, a missing maximum defaults to 1000 rather
                    ' than 0.
                    fnUpDowIndMax(X).Value = 1000
                End If
            Next X

            'Initialize Indicação Minima

            For X = 0 To fnUpDowIndMin.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'ENL" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")


                If lintReturn <> -1 Then

                    If lintReturn > 32768 Then
                        fnUpDowIndMin(X).Value = -1.0F * (65536 - lintReturn)
                    Else
                        Try
                            fnUpDowIndMin(X).Value = lintReturn
                        Catch ex As Exception
                            FunBlnUpdateControlsXM152 = False
                            fnUpDowIndMin(X).Value = 0.0!
                        End Try
                    End If

                    fnUpDowIndMin(X).Value = Math.Round(fnUpDowIndMin(X).Value, fcmbPontoDecimal(X).SelectedIndex)
                Else
                    FunBlnUpdateControlsXM152 = False
                    fnUpDowIndMin(X).Value = 0.0!
                End If
            Next X

            'Initialize Burn Out Type

            For X = 0 To fcmbTipoBurnOut.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BURSEL" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then
                    ' The stored burn-out code is used directly as the list index, with no
                    ' remapping like the sensor-type one.
                    fcmbTipoBurnOut(X).SelectedIndex = lintReturn
                Else
                    FunBlnUpdateControlsXM152 = False
                    fcmbTipoBurnOut(X).SelectedIndex = 0
                End If
            Next X

            'Initialize Burn Out Low

            For X = 0 To fnUpDowBOLow.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BOLW" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then
                    ' Burn-out limits use the same signed 16-bit conversion and per-channel
                    ' rounding as the indication limits.
                    If lintReturn > 32768 Then
                        fnUpDowBOLow(X).Value = -1.0F * (65536 - lintReturn)
                    Else
                        Try
                            fnUpDowBOLow(X).Value = lintReturn
                        Catch ex As Exception
                            FunBlnUpdateControlsXM152 = False
                            fnUpDowBOLow(X).Value = 0.0!
                        End Try
                    End If

                    fnUpDowBOLow(X).Value = Math.Round(fnUpDowBOLow(X).Value, fcmbPontoDecimal(X).SelectedIndex)
                Else
                    FunBlnUpdateControlsXM152 = False
                    ' A missing low burn-out limit defaults to 1000, while a missing high limit
                    ' below defaults to 0.
                    fnUpDowBOLow(X).Value = 1000.0!
                End If
            Next X

            'Initialize Burn Out High

            For X = 0 To fnUpDowBOHigh.Length - 1

                lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'BOHI" & X & "'"
                lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                If lintReturn <> -1 Then
                    If lintReturn > 32768 Then
                        fnUpDowBOHigh(X).Value = -1.0F * (65536 - lintReturn)
                    Else
                        Try
                            fnUpDowBOHigh(X).Value = lintReturn
                        Catch ex As Exception
                            FunBlnUpdateControlsXM152 = False
                            fnUpDowBOHigh(X).Value = 0.0!
                        End Try
                    End If

                    fnUpDowBOHigh(X).Value = Math.Round(fnUpDowBOHigh(X).Value, fcmbPontoDecimal(X).SelectedIndex)
                Else
                    FunBlnUpdateControlsXM152 = False
                    fnUpDowBOHigh(X).Value = 0.0!
                End If
            Next X

            'Initialize Condição Alarme

            For X = 0 To fcmbCondAlarme.GetUpperBound(1)
                For Y = 1 To fcmbCondAlarme.GetUpperBound(0)

                    lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'TPAL" & Y & "C" & X & "'"
                    lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                    If lintReturn <> -1 Then
                        ' The alarm condition code becomes the list index as stored. A missing
                        ' entry selects item 0 and clears the flag.
                        fcmbCondAlarme(Y, X).SelectedIndex = lintReturn
                    Else
                        FunBlnUpdateControlsXM152 = False
                        fcmbCondAlarme(Y, X).SelectedIndex = 0
                    End If

                Next Y
            Next X

            'Initialize histerese

            For X = 0 To fUpDowHisterese.GetUpperBound(1)
                ' Hysteresis follows the same alarm-by-channel layout, with mnemonics such as
                ' 'HTAL1C0'.
                For Y = 1 To fUpDowHisterese.GetUpperBound(0)

                    lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'HTAL" & Y & "C" & X & "'"
                    lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                    If lintReturn <> -1 Then
                        If lintReturn > 32768 Then
                            fUpDowHisterese(Y, X).Value = -1.0F * (65536 - lintReturn)
                        Else
                            Try
                                fUpDowHisterese(Y, X).Value = lintReturn
                            Catch ex As Exception
                                FunBlnUpdateControlsXM152 = False
                                fUpDowHisterese(Y, X).Value = 0
                            End Try
                        End If

                        ' Rounding uses the decimal places of channel X, the second index, so each
                        ' alarm takes its channel's display precision.
                        fUpDowHisterese(Y, X).Value = Math.Round(fUpDowHisterese(Y, X).Value, fcmbPontoDecimal(X).SelectedIndex)
                    Else
                        FunBlnUpdateControlsXM152 = False
                        fUpDowHisterese(Y, X).Value = 0.0!
                    End If
                Next Y
            Next X

            'Initialize tempo de espera 1

            For X = 0 To fUpDowTEspera1.GetUpperBound(1)
                ' Both delay tables are read like hysteresis: signed 16-bit conversion, range
                ' fallback to 0, then rounding to the channel's places.
                For Y = 1 To fUpDowTEspera1.GetUpperBound(0)

                    ' Delay 1 rows are keyed 'T1AL<alarm>C<channel>', and delay 2 rows below are
                    ' keyed 'T2AL...'.
                    lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'T1AL" & Y & "C" & X & "'"
                    lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                    If lintReturn <> -1 Then
                        If lintReturn > 32768 Then
                            fUpDowTEspera1(Y, X).Value = -1.0F * (65536 - lintReturn)
                        Else
                            Try
                                fUpDowTEspera1(Y, X).Value = lintReturn
                            Catch ex As Exception
                                fUpDowTEspera1(Y, X).Value = 0.0!
                                FunBlnUpdateControlsXM152 = False
                            End Try
                        End If

                        fUpDowTEspera1(Y, X).Value = Math.Round(fUpDowTEspera1(Y, X).Value, fcmbPontoDecimal(X).SelectedIndex)
                    Else
                        fUpDowTEspera1(Y, X).Value = 0.0!
                        FunBlnUpdateControlsXM152 = False
                    End If
                Next Y
            Next X

            'Initialize tempo de espera 2

            For X = 0 To fUpDowTEspera2.GetUpperBound(1)
                For Y = 1 To fUpDowTEspera2.GetUpperBound(0)

                    lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'T2AL" & Y & "C" & X & "'"
                    lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                    If lintReturn <> -1 Then
                        If lintReturn > 32768 Then
                            fUpDowTEspera2(Y, X).Value = -1.0F * (65536 - lintReturn)
                        Else
                            Try
                                fUpDowTEspera2(Y, X).Value = lintReturn
                            Catch ex As Exception
                                fUpDowTEspera2(Y, X).Value = 0.0!
                                FunBlnUpdateControlsXM152 = False
                            End Try
                        End If

                        fUpDowTEspera2(Y, X).Value = Math.Round(fUpDowTEspera2(Y, X).Value, fcmbPontoDecimal(X).SelectedIndex)
                    Else
                        fUpDowTEspera2(Y, X).Value = 0.0!
                        FunBlnUpdateControlsXM152 = False
                    End If
                Next Y
            Next X

            'Initialize Set Point

            For X = 0 To fUpDowSetPoint.GetUpperBound(1)
                ' Set points use the same layout, keyed 'SPAL<alarm>C<channel>', and the same
                ' negative-value handling, so 65436 shows as -100 before rounding.
                For Y = 1 To fUpDowSetPoint.GetUpperBound(0)

                    lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = 'SPAL" & Y & "C" & X & "'"
                    lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

                    If lintReturn <> -1 Then
                        If lintReturn > 32768 Then
                            fUpDowSetPoint(Y, X).Value = -1.0F * (65536 - lintReturn)
                        Else
                            Try
                                fUpDowSetPoint(Y, X).Value = lintReturn
                            Catch ex As Exception
                                fUpDowSetPoint(Y, X).Value = 0.0!
                                FunBlnUpdateControlsXM152 = False
                            End Try
                        End If

                        fUpDowSetPoint(Y, X).Value = Math.Round(fUpDowSetPoint(Y, X).Value, fcmbPontoDecimal(X).SelectedIndex)
                    Else
                        fUpDowSetPoint(Y, X).Value = 0.0!
                        FunBlnUpdateControlsXM152 = False
                    End If
                Next Y
            Next X

            ' The five input filters are read one by one, with fixed indices 0 to 4 and fixed
            ' mnemonics 'FLTIN0' to 'FLTIN4'. Their values get no sign conversion or rounding.
            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "FLTIN0" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                fnUDFiltroEntrada(0).Value = lintReturn
            Else
                ' A missing filter gets 1, then the thrown exception jumps to the outer Catch. The
                ' remaining filters, the temperature unit and both relay reset types are left
                ' unchanged.
                fnUDFiltroEntrada(0).Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "FLTIN1" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                fnUDFiltroEntrada(1).Value = lintReturn
            Else
                fnUDFiltroEntrada(1).Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "FLTIN2" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                fnUDFiltroEntrada(2).Value = lintReturn
            Else
                fnUDFiltroEntrada(2).Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "FLTIN3" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                fnUDFiltroEntrada(3).Value = lintReturn
            Else
                fnUDFiltroEntrada(3).Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "FLTIN4" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                fnUDFiltroEntrada(4).Value = lintReturn
            Else
                fnUDFiltroEntrada(4).Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "UNTMP" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                ' Code 0 checks optTempC_C1 and code 1 checks optTempF_C1. Any other non-missing
                ' value checks optTempK_C1.
                If lintReturn = 0 Then
                    optTempC_C1.Checked = True
                ElseIf lintReturn = 1 Then
                    optTempF_C1.Checked = True
                Else
                    optTempK_C1.Checked = True
                End If
            Else
                ' A missing unit entry sets no option, ends the load here and skips both relay
                ' reset entries.
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "TRSRL1" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                ' Code 0 checks the CondAlarm option. Any other non-missing code checks the
                ' ChaveFrontal option for relay 1.
                If lintReturn = 0 Then
                    optTipoResetRele1_CondAlarm.Checked = True
                Else
                    optTipoResetRele1_ChaveFrontal.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Config] WHERE Mnemonico = '" & "TRSRL2" & "' ;"
            lintReturn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")

            If lintReturn <> -1 Then
                ' Relay 2 uses the same rule under 'TRSRL2'. A missing entry sets no option and
                ' ends the load.
                If lintReturn = 0 Then
                    optTipoResetRele2_CondAlarm.Checked = True
                Else
                    optTipoResetRele2_ChaveFrontal.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

        Catch ex As Exception
            ' Every thrown or unexpected exception lands here and ends in False without further
            ' reporting. There is no rollback of controls already filled.
            FunBlnUpdateControlsXM152 = False
        End Try

    End Function

End Class
