' Moves one device's configuration between the working Access database and this form's controls,
' in both directions. Each setting is a row of the equipment's "_Config" table, keyed by a
' mnemonic. Loading fills combo boxes, spinners, check boxes and a 20-point linearization grid,
' while saving writes each control's value back by mnemonic through MDBFunInt_UpdateConfigIM111.
' Signed quantities are stored as 16-bit two's complement words: loading maps values above &H8000
' to negatives, and saving adds &H10000 to negatives. Both directions round to the decimal-point
' setting; loading keeps it in fintPDecimal, which Sub_PopulateGridLin then reuses, so ENGDP must
' be read before the rounded values.
Partial Public Class frmIM111_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every setting of the currently open equipment into the controls and returns True only
    ''' if no step reported a problem. Each block builds a query on one mnemonic, treats a return of
    ''' -1 as a missing row and puts a default in the control. Most misses only clear the return
    ''' value and carry on, but a missing TYPIN or ENGDP keeps it True. A missing SPAL2, FMNIN,
    ''' FMXIN, FLTIN or UNTMP throws instead, so the outer Catch returns False and the grid and
    ''' retransmitter refresh at the end never run.
    ''' </summary>
    Public Function FunBlnUpdateControlsIM111() As Boolean
        Try
            ' Starts at True; the blocks below can only lower it to False.
            FunBlnUpdateControlsIM111 = True

            Dim strSQL As String = Nothing
            Dim sngTempRead As Single = 0
            Dim aux2 As Integer   'variavel auxiliar
            Dim aux3 As Integer   'variavel auxiliar
            ' Filled by Sub_GetIDandNomeEqui; it prefixes every table name, so each query reads
            ' from the table [<id>_Config].
            Dim strIDEquipDB As String = ""
            Dim intIDEqui As Integer = 0

            'Pega ID e nome do Eqpto aberto atualmente
            Call Sub_GetIDandNomeEqui(intIDEqui, strIDEquipDB)

            ' TYPIN
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            ' Every block here treats -1 from MDBFunSng_GetValueFromConfig as "no row", so a
            ' stored value of -1 cannot be told apart from a missing one.
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' A SelectedIndex past the end of the list raises ArgumentOutOfRangeException,
                ' which falls to the outer Catch and abandons the rest of the load.
                cmbTipoSensor.SelectedIndex = CInt(sngTempRead)
            Else
                ' A missing TYPIN selects the first sensor type and still leaves the return value
                ' True.
                cmbTipoSensor.SelectedIndex = 0
            End If

            ' ENGDP
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                cmbPontoDecimal.SelectedIndex = CInt(sngTempRead)
                ' fintPDecimal must be set here, before ENGHI and the later blocks round with it
                ' and before Sub_PopulateGridLin rounds the grid; a missing ENGDP means zero
                ' decimals.
                fintPDecimal = CInt(sngTempRead)
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            ' OFSIN
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'OFSIN' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' Stored words are unsigned 16-bit. Values above &H8000 are two's complement
                ' negatives, e.g. 65436 gives -(65536 - 65436) = -100. A value of exactly 32768
                ' takes the Else branch and is assigned as it is.
                If sngTempRead > &H8000 Then
                    ' This path has no inner Try, so a negative below the control's Minimum throws
                    ' to the outer Catch and ends the load.
                    nUpDowOffSet.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        ' NumericUpDown rejects a Value outside Minimum..Maximum with an
                        ' exception; the catch keeps the load going with 0 and a False result.
                        nUpDowOffSet.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                FunBlnUpdateControlsIM111 = False
            End If

            ' ENGHI
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowIndMax.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowIndMax.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' Rounds to the decimal places read from ENGDP, e.g. 12.34 with fintPDecimal = 1
                ' shows 12.3. Math.Round on a Decimal rounds ties to even.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                ' A missing ENGHI sets the top of the range to 1000, not 0.
                nUpDowIndMax.Value = 1000
            End If

            ' ENGLO
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowIndMin.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowIndMin.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowIndMin.Value = 0
            End If

            ' BRSEL
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'BRSEL' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' Unlike TYPIN and ENGDP, a missing BRSEL does clear the return value.
                cmbTipoBurnOut.SelectedIndex = CInt(sngTempRead)
            Else
                FunBlnUpdateControlsIM111 = False
                cmbTipoBurnOut.SelectedIndex = 0
            End If

            ' BRUNDER
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'BRUNDER' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowBOLow.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowBOLow.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowBOLow.Value = 0
                    End Try
                End If
                nUpDowBOLow.Value = Math.Round(nUpDowBOLow.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                ' As with ENGHI, a missing BRUNDER defaults to 1000, while BRUPPER below defaults
                ' to 0.
                nUpDowBOLow.Value = 1000
            End If

            ' BRUPPER
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'BRUPPER' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowBOHigh.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowBOHigh.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowBOHigh.Value = 0
                    End Try
                End If
                nUpDowBOHigh.Value = Math.Round(nUpDowBOHigh.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowBOHigh.Value = 0
            End If

            ' TPAL1
            aux2 = 0
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' The stored value packs two fields: bits 4-7 hold the relay flag and bits 0-3
                ' hold the alarm condition index. For 19 (&H13), aux2 = &H10 / 16 = 1 and the
                ' condition index is 3.
                aux2 = sngTempRead And &HF0
                aux2 = aux2 / 16
                sngTempRead = sngTempRead And &HF

                ' After masking, the index is 0..15. An index past the combo's last item throws to
                ' the outer Catch.
                fcmbCondAlarme(1).SelectedIndex = sngTempRead

                ' Only an upper nibble of exactly 1 checks the relay box; any other value unchecks
                ' it.
                If aux2 = 1 Then
                    configRele1.CheckState = CheckState.Checked
                Else
                    configRele1.CheckState = CheckState.Unchecked
                End If
            Else
                FunBlnUpdateControlsIM111 = False
                fcmbCondAlarme(1).SelectedIndex = 0
            End If

            ' TPAL2
            aux3 = 0
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' Same packing as TPAL1, with aux3 holding the second alarm's relay flag.
                aux3 = sngTempRead And &HF0
                aux3 = aux3 / 16
                sngTempRead = sngTempRead And &HF

                fcmbCondAlarme(2).SelectedIndex = sngTempRead

                If aux3 = 1 Then
                    configRele2.CheckState = CheckState.Checked
                Else
                    configRele2.CheckState = CheckState.Unchecked
                End If
            Else
                ' As with TPAL1, a missing TPAL2 clears the return value. The relay box
                ' is also left as it was.
                FunBlnUpdateControlsIM111 = False
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            ' HTAL1
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'HTAL1' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowHisterese1.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowHisterese1.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowHisterese1.Value = 0
            End If

            ' HTAL2
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'HTAL2' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowHisterese2.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowHisterese2.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowHisterese2.Value = 0
            End If

            ' T1AL1
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowA1TEspera1.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowA1TEspera1.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsIM111 = False
                    End Try
                End If
                nUpDowA1TEspera1.Value = Math.Round(nUpDowA1TEspera1.Value, fintPDecimal)
            Else
                nUpDowA1TEspera1.Value = 0
                FunBlnUpdateControlsIM111 = False
            End If

            ' T2AL1
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowA1TEspera2.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowA1TEspera2.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsIM111 = False
                    End Try
                End If
                nUpDowA1TEspera2.Value = Math.Round(nUpDowA1TEspera2.Value, fintPDecimal)
            Else
                nUpDowA1TEspera2.Value = 0
                FunBlnUpdateControlsIM111 = False
            End If

            ' T1AL2
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'T1AL2' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowA2TEspera1.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowA2TEspera1.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowA2TEspera1.Value = 0
                    End Try
                End If
                nUpDowA2TEspera1.Value = Math.Round(nUpDowA2TEspera1.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowA2TEspera1.Value = 0
            End If

            ' T2AL2
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'T2AL2' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowA2TEspera2.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowA2TEspera2.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        FunBlnUpdateControlsIM111 = False
                        nUpDowA2TEspera2.Value = 0
                    End Try
                End If
                nUpDowA2TEspera2.Value = Math.Round(nUpDowA2TEspera2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsIM111 = False
                nUpDowA2TEspera2.Value = 0
            End If

            ' SPAL1
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'SPAL1' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowSetPoint1.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowSetPoint1.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsIM111 = False
                    End Try
                End If
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsIM111 = False
            End If

            ' SPAL2
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'SPAL2' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                If sngTempRead > &H8000 Then
                    nUpDowSetPoint2.Value = -1 * (&H10000 - sngTempRead)
                Else
                    Try
                        nUpDowSetPoint2.Value = sngTempRead
                    Catch ex As Exception
                        'produced error due number larger than 1000
                        nUpDowSetPoint2.Value = 0
                        FunBlnUpdateControlsIM111 = False
                    End Try
                End If
                nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
            Else
                nUpDowSetPoint2.Value = 0
                ' From here on a missing row throws instead of clearing the flag. The outer Catch
                ' then returns False, and FMNIN through the grid and retransmitter refresh are
                ' skipped, so those controls keep what they showed before.
                Throw New Exception
            End If

            ' FMNIN
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'FMNIN' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' Frequency limits are assigned without the sign decoding or rounding used above;
                ' a value outside the control's range throws to the outer Catch.
                nUDEntradaFreqMin.Value = sngTempRead
            Else
                nUDEntradaFreqMin.Value = 0
                Throw New Exception
            End If

            ' FMXIN
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'FMXIN' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                nUDEntradaFreqMax.Value = sngTempRead
            Else
                nUDEntradaFreqMax.Value = 0
                Throw New Exception
            End If

            'Habilita config de Freq Max somente para o sensor de indice 16
            If cmbTipoSensor.SelectedIndex = 16 Then
                ' Runs after TYPIN, so the choice follows the sensor type just loaded, or the
                ' default index 0 when TYPIN was missing.
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If

            ' FLTIN
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                nUDFiltroEntrada.Value = sngTempRead
            Else
                ' A missing filter value still puts 1 in the control before the load is aborted.
                nUDFiltroEntrada.Value = 1
                Throw New Exception
            End If

            ' UNTMP
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            sngTempRead = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngTempRead <> -1 Then
                ' 0 selects Celsius and any other stored value selects Fahrenheit; the save path
                ' writes 0 or 1 to match.
                If sngTempRead = 0 Then
                    optTempC.Checked = True
                Else
                    optTempF.Checked = True
                End If
            Else
                Throw New Exception
            End If

            'DataGrid Linearizacao
            Call Sub_PopulateGridLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

            'Subrotina de preenchimento da configuracao do retransmissor de corrente
            Call SubUpdateCtrlRetrans()

        Catch ex As Exception
            ' Any exception ends up here, whether thrown on purpose above or raised by a control.
            ' Controls filled before the failure keep their new values.
            FunBlnUpdateControlsIM111 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes the form's current values back by mnemonic and returns True only if every write and
    ''' both table saves succeeded. A result of zero or less from MDBFunInt_UpdateConfigIM111 counts
    ''' as a failed write. A failure clears blnOkFlag but never stops the writes after it. There is
    ''' no Try here, so an exception from any call reaches the caller with the earlier writes
    ''' already made.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_IM111() As Boolean
        Dim aux1 As Byte 'ponteiro auxiliar
        Dim aux2 As Integer   'variavel auxiliar
        Dim aux3 As Integer   'variavel auxiliar
        Dim sngValueToCompare As Single = 0
        ' Collects failures from all the writes and is checked once at the end.
        Dim blnOkFlag As Boolean = True
        Dim strIDEquipDB As String = ""
        Dim intIDEqui As Integer = 0
        Dim lngProduto As Integer = 0
        Dim lngMaiorVer As Integer = 0
        Dim lngMenorVer As Integer = 0
        Dim strSQL As String = ""
        Dim intPDecimalLocal As Integer
        Dim intTipoBurnOut As Integer

        'Pega ID e nome do Eqpto aberto atualmente
        Call Sub_GetIDandNomeEqui(intIDEqui, strIDEquipDB)

        'Pega a versao de firmware
        Call FunGetFirmwareVersion(lngProduto, lngMaiorVer, lngMenorVer)

        'Comando de DESBLOQUEIO DE VARIAVEIS WRITE ONLY
        strSQL = "SELECT * FROM [" & strIDEquipDB & "_Modbus] WHERE Mnemonico = 'LOCKEY' ;"
        ' LOCKEY is read from the _Modbus table, not _Config, and is written back first, ahead of
        ' every other setting.
        sngValueToCompare = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If MDBFunInt_UpdateConfigIM111("LOCKEY", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' TYPIN
        sngValueToCompare = cmbTipoSensor.SelectedIndex
        ' The sensor type is saved as the raw combo index, the same index the load path puts back
        ' into SelectedIndex.
        If MDBFunInt_UpdateConfigIM111("TYPIN", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' ENGDP
        intPDecimalLocal = cmbPontoDecimal.SelectedIndex
        ' The decimal point comes from the combo as it stands now, not from fintPDecimal. Changing
        ' it on the form therefore changes the rounding of every value saved below, including the
        ' linearization and retransmitter tables.
        sngValueToCompare = intPDecimalLocal
        If MDBFunInt_UpdateConfigIM111("ENGDP", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' OFSIN
        sngValueToCompare = Math.Round(nUpDowOffSet.Value, intPDecimalLocal)
        ' Negatives become 16-bit two's complement words, the inverse of the load path: -100 gives
        ' 65536 - 100 = 65436, which loads back as -100.
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("OFSIN", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' ENGHI
        sngValueToCompare = Math.Round(nUpDowIndMax.Value, intPDecimalLocal)
        ' The range limits, burn-out limits, hysteresis, times and setpoints below all follow the
        ' same steps: round to the chosen decimals, encode if negative, then write.
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("ENGHI", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' ENGLO
        sngValueToCompare = Math.Round(nUpDowIndMin.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("ENGLO", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' BRSEL
        intTipoBurnOut = cmbTipoBurnOut.SelectedIndex
        ' The burn-out type is saved as the raw combo index, matching the load path.
        sngValueToCompare = intTipoBurnOut
        If MDBFunInt_UpdateConfigIM111("BRSEL", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' BRUNDER
        sngValueToCompare = Math.Round(nUpDowBOLow.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("BRUNDER", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' BRUPPER
        sngValueToCompare = Math.Round(nUpDowBOHigh.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("BRUPPER", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        'ALARMES
        aux1 = 0

        ' TPAL1
        aux2 = 0
        ' Packs the condition index into bits 0-3 and the relay flag into bit 4, the inverse of
        ' the load path: condition 3 with the relay checked gives 3 Or 16 = 19 (&H13).
        sngValueToCompare = fcmbCondAlarme(1).SelectedIndex
        ' CheckState is tested as a number, so both Checked and Indeterminate set the flag.
        If configRele1.CheckState Then
            aux2 = 1
        Else
            aux2 = 0
        End If
        sngValueToCompare = sngValueToCompare Or (aux2 * 16)
        If MDBFunInt_UpdateConfigIM111("TPAL1", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' TPAL2
        aux3 = 0
        ' Same packing for the second alarm, with aux3 carrying its relay flag.
        sngValueToCompare = fcmbCondAlarme(2).SelectedIndex
        If configRele2.CheckState Then
            aux3 = 1
        Else
            aux3 = 0
        End If
        sngValueToCompare = sngValueToCompare Or (aux3 * 16)
        If MDBFunInt_UpdateConfigIM111("TPAL2", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' HTAL1
        sngValueToCompare = Math.Round(nUpDowHisterese1.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("HTAL1", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' HTAL2
        sngValueToCompare = Math.Round(nUpDowHisterese2.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("HTAL2", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' T1AL1
        sngValueToCompare = Math.Round(nUpDowA1TEspera1.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("T1AL1", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' T2AL1
        sngValueToCompare = Math.Round(nUpDowA1TEspera2.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("T2AL1", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' T1AL2
        sngValueToCompare = Math.Round(nUpDowA2TEspera1.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("T1AL2", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' T2AL2
        sngValueToCompare = Math.Round(nUpDowA2TEspera2.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("T2AL2", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' SPAL1
        sngValueToCompare = Math.Round(nUpDowSetPoint1.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("SPAL1", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' SPAL2
        sngValueToCompare = Math.Round(nUpDowSetPoint2.Value, intPDecimalLocal)
        If sngValueToCompare < 0 Then
            sngValueToCompare = &H10000 - (sngValueToCompare * -1)
        End If
        If MDBFunInt_UpdateConfigIM111("SPAL2", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' FMXIN
        sngValueToCompare = nUDEntradaFreqMax.Value
        ' Frequency and filter values are saved as they are, without rounding or sign encoding.
        ' FMXIN is written before FMNIN.
        If MDBFunInt_UpdateConfigIM111("FMXIN", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' FMNIN
        sngValueToCompare = nUDEntradaFreqMin.Value
        If MDBFunInt_UpdateConfigIM111("FMNIN", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' FLTIN
        sngValueToCompare = nUDFiltroEntrada.Value
        If MDBFunInt_UpdateConfigIM111("FLTIN", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        'Salvando tabela de linearizacao
        If FunBln_SaveDBGridValueLin(intPDecimalLocal) = False Then
            blnOkFlag = False
        End If

        'Salvando tabela da Configuracao do Retransmissor de Corrente
        If FunblnSaveDBCtrlRetrans(intPDecimalLocal) = False Then
            blnOkFlag = False
        End If

        ' UNTMP
        If optTempC.Checked Then
            ' Celsius is stored as 0 and Fahrenheit as 1; the load path reads any nonzero value as
            ' Fahrenheit.
            sngValueToCompare = 0
        Else
            sngValueToCompare = 1
        End If
        If MDBFunInt_UpdateConfigIM111("UNTMP", sngValueToCompare) <= 0 Then
            blnOkFlag = False
        End If

        ' VALIDA SALVAMENTO
        If Not blnOkFlag Then
            ' Leaving early keeps the False result; writes already made are not undone.
            FunBlnSalvarConfigDB_IM111 = False
            Exit Function
        End If
        FunBlnSalvarConfigDB_IM111 = True
    End Function


    Private Sub frmIM111_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each time the form loads, this replaces the global gDwlStdModbus array with a new
        ' one-element array, dropping whatever it held.
        ReDim gDwlStdModbus(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the 20-row linearization grid from the LIN_IN_nn and LIN_OUT_nn rows of the _Config
    ''' table, then sets the enable check box from LINON. Values get the same two's complement
    ''' decoding as the other fields and are rounded with fintPDecimal, so ENGDP must be read first,
    ''' as FunBlnUpdateControlsIM111 does. A missing point shows as 0 and nothing is reported to the
    ''' caller.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)
        Dim strSQL As String = ""
        Dim srtNomeVarible As String = ""
        Dim srtNomeVariAux As String = ""
        ' Byte is enough for the 1..20 loop, and the counter also becomes the point number in the
        ' grid's first column.
        Dim intCC As Byte
        Dim sngValueIn As Single = 0
        Dim sngValueOut As Single = 0
        Dim varLine() As String         'use variable to add data to grid
        Dim intIDEqui As Integer = 0
        Dim strIDEquipDB As String = ""
        Dim sngIMEnable As Single

        Call Sub_GetIDandNomeEqui(intIDEqui, strIDEquipDB)

        'Iniciando a atualizacao de valores na tabela de linearizacao
        dgViewLin.Rows.Clear()

        'Subrotina de atualizacao da tabela de valores - Preenchimento da Tabela
        For intCC = 1 To 20

            'Atualiza Entradas
            If (intCC < 10) Then
                ' Mnemonics use two zero-padded digits: 7 gives LIN_IN_07 and 15 gives LIN_IN_15.
                srtNomeVarible = "LIN_IN_0" & intCC
            Else
                srtNomeVarible = "LIN_IN_" & intCC
            End If

            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = '" & srtNomeVarible & "' ;"
            sngValueIn = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' A missing input point shows as 0 in the grid and is not rounded.
            If sngValueIn = -1 Then
                sngValueIn = 0
            Else
                ' Checagem para valores negativos 
                If sngValueIn > &H8000 Then
                    sngValueIn = -1 * (&H10000 - sngValueIn)           ' number is negative
                Else
                    Try
                        sngValueIn = sngValueIn
                    Catch ex As Exception
                        sngValueIn = 0
                    End Try
                End If

                ' Rounds with the decimal places loaded from ENGDP, e.g. 12.34 with one decimal
                ' shows 12.3.
                sngValueIn = Math.Round(sngValueIn, fintPDecimal)
            End If

            'Atualiza Saidas
            If (intCC < 10) Then
                ' Output mnemonics follow the same padding: 3 gives LIN_OUT_03.
                srtNomeVariAux = "LIN_OUT_0" & intCC
            Else
                srtNomeVariAux = "LIN_OUT_" & intCC
            End If
            strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = '" & srtNomeVariAux & "' ;"
            sngValueOut = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValueOut = -1 Then
                sngValueOut = 0
            Else
                ' Checagem para valores negativos 
                If sngValueOut > &H8000 Then
                    sngValueOut = -1 * (&H10000 - sngValueOut)           ' number is negative
                Else
                    Try
                        sngValueOut = sngValueOut
                    Catch ex As Exception
                        sngValueOut = 0
                    End Try
                End If

                sngValueOut = Math.Round(sngValueOut, fintPDecimal)
            End If

            ' Three cells per row: point number, input value and output value. The numbers become
            ' strings through implicit conversion, formatted by the current culture.
            ReDim varLine(2)
            varLine(0) = intCC
            varLine(1) = sngValueIn
            varLine(2) = sngValueOut
            dgViewLin.Rows.Add(varLine)
        Next

        'Atualiza o valor do checkbox
        strSQL = "SELECT * FROM [" & strIDEquipDB & "_Config] WHERE Mnemonico = 'LINON' ;"
        sngIMEnable = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        ' A missing LINON leaves the check box as it was; any nonzero value checks it.
        If sngIMEnable <> -1 Then
            If sngIMEnable = 0 Then
                chkHabilitaLin.Checked = False
            Else
                chkHabilitaLin.Checked = True
            End If
        End If
    End Sub

End Class
