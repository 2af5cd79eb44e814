' Loads and saves the XM112 device configuration shown on this form, moving values between the
' form's controls and the equipment's "_Config" table in Trab.mdb, where each setting is a row
' keyed by a mnemonic such as TYPIN or SPAL1. FunBlnUpdateControlsXM112 reads each mnemonic into
' its control and then fills the linearization grid and the retransmission controls.
' FunBlnSalvarConfigDB_XM112 writes the values back the other way and saves the grid through
' FunBln_SaveDBGridValueLin. Signed values are stored in 16-bit two's complement form: a negative
' x is saved as 65536 + x, and anything above 32768 is read back as negative. The field
' fintPDecimal carries the decimal count from the ENGDP read to every later rounding and to the
' grid, so ENGDP must be read first.
Imports System.Data.OleDb

Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills the form from the database and reports whether every setting was found and fit its
    ''' control. A missing FMNIN, FMXIN, FLTIN or UNTMP throws into the outer Catch, which returns
    ''' False and skips the remaining reads, the grid and the retransmission controls. A missing
    ''' TYPIN or ENGDP falls back to index 0 without clearing the result.
    ''' </summary>
    Public Function FunBlnUpdateControlsXM112() As Boolean

        Try
            ' The result starts as True and is only ever lowered, so one failed setting makes the
            ' call report False while later settings keep loading.
            FunBlnUpdateControlsXM112 = True

            Dim sngDBValue As Single
            Dim dblValue As Double

            Dim strSQL As String = Nothing

            sngDBValue = 0
            dblValue = 0

            'Get index of the equipment at the communication list
            Dim intIndexDeviceNr As Int32 = 0


            ' Receives the equipment name from Sub_GetIDandNomeEqui; every query below targets the
            ' table named after it, [name_Config].
            Dim strNomeEqui As String = ""

            ' identifica o equipamento e retorna o nome do equipamento
            Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)

            '---------------------Tipo de Sensor---------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TYPIN' ;"

            ' A return of -1 is treated as "no row for this mnemonic". A stored -1 cannot collide
            ' for signed settings, because the save side writes negatives as 65536 + value, so -1
            ' is stored as 65535.
            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                ' The stored number is used directly as the combo index, so it must lie within the
                ' item list; otherwise the assignment throws and the outer Catch returns False.
                cmbTipoSensor.SelectedIndex = CInt(sngDBValue)

            Else
                ' If there is no value on DB set as default
                cmbTipoSensor.SelectedIndex = 0
            End If

            '-------------------------------------------------------------------------------

            '-------------------------Ponto Decimal---------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                cmbPontoDecimal.SelectedIndex = CInt(sngDBValue)
                ' fintPDecimal is set here before any rounding below uses it; moving this block
                ' after ENGHI and the other signed reads would make them round with the previous
                ' decimal count.
                fintPDecimal = CInt(sngDBValue)

            Else
                ' If there is no value on DB set as default
                cmbPontoDecimal.SelectedIndex = 0

                fintPDecimal = 0

            End If

            '-----------------------------------------------------------------------------------

            '-------------------------OffSet-------------------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'OFSIN' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then
                ' Two's complement decode: a stored 65526 gives -(65536 - 65526) = -10. Exactly
                ' 32768 is not above the threshold and stays positive. This branch has no inner
                ' Try, so a decoded value outside the control's Minimum/Maximum throws to the
                ' outer Catch and ends the load.
                If sngDBValue > 32768 Then

                    nUpDowOffSet.Value = -1 * (65536 - sngDBValue)



                Else

                    ' A value the NumericUpDown rejects is replaced by 0 and marks the load as
                    ' incomplete, but the following settings still load.
                    Try

                        nUpDowOffSet.Value = sngDBValue


                    Catch ex As Exception

                        FunBlnUpdateControlsXM112 = False

                        nUpDowOffSet.Value = 0

                    End Try

                End If

            Else
                ' If there is no value on DB set as default
                nUpDowOffSet.Value = 0

                ' A missing offset shows as 0 and lowers the result, unlike a missing sensor type
                ' or decimal point.
                FunBlnUpdateControlsXM112 = False
            End If

            '----------------------------------------------------------------------------------

            '-------------------------Indicacao Maxima---------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGHI' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowIndMax.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowIndMax.Value = sngDBValue
                    Catch ex As Exception

                        FunBlnUpdateControlsXM112 = False

                        nUpDowIndMax.Value = 0

                    End Try

                End If

                ' Rounds to the decimal count read from ENGDP; with 2 decimals a stored 12.347
                ' shows as 12.35.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False

                ' The full-scale indication defaults to 1000 when ENGHI is missing, while most
                ' other numeric defaults are 0.
                nUpDowIndMax.Value = 1000

            End If

            '----------------------------------------------------------------------------------

            '-------------------------Indicacao Minima-------------------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGLO' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowIndMin.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowIndMin.Value = sngDBValue


                    Catch ex As Exception

                        FunBlnUpdateControlsXM112 = False

                        nUpDowIndMin.Value = 0

                    End Try

                End If

                ' Same rounding as the maximum, using the decimal count loaded earlier in this
                ' function.
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False

                nUpDowIndMin.Value = 0

            End If

            '----------------------------------------------------------------------------------

            '-------------------------Tipo Burn Out---------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRSEL' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                ' The burn-out type is the raw combo index, just as FunBlnSalvarConfigDB_XM112
                ' writes it.
                cmbTipoBurnOut.SelectedIndex = CInt(sngDBValue)
            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False

                cmbTipoBurnOut.SelectedIndex = 0
            End If

            '-------------------------------------------------------------------------------
            '-------------------------Burn Out Low-------------------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRUNDER' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then


                If sngDBValue > 32768 Then

                    nUpDowBOLow.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowBOLow.Value = sngDBValue

                    Catch ex As Exception

                        FunBlnUpdateControlsXM112 = False

                        nUpDowBOLow.Value = 0

                    End Try

                End If

                nUpDowBOLow.Value = Math.Round(nUpDowBOLow.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False

                ' BRUNDER also defaults to 1000 when missing, while BRUPPER below defaults to 0.
                nUpDowBOLow.Value = 1000

            End If

            '----------------------------------------------------------------------------------

            '-------------------------Burn Out High-------------------------------------------------------

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRUPPER' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then


                If sngDBValue > 32768 Then

                    nUpDowBOHigh.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowBOHigh.Value = sngDBValue


                    Catch ex As Exception
                        FunBlnUpdateControlsXM112 = False

                        nUpDowBOHigh.Value = 0

                    End Try

                End If

                nUpDowBOHigh.Value = Math.Round(nUpDowBOHigh.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False

                nUpDowBOHigh.Value = 0
            End If

            '----------------------------------------------------------------------------------
            '-------------------------Rele AL1------------------------------------------------
            Dim intValueHabilita As Integer = 0
            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                ' TPAL1 packs two fields: bits 4-7 hold the relay enable flag and bits 0-3 hold
                ' the alarm condition index. For a stored 19 (0x13), 0x13 And 0xF0 = 16, divided
                ' by 16 gives 1 (relay checked), and 0x13 And 0xF = 3 selects condition index 3.
                intValueHabilita = (CLng(sngDBValue) And &HF0)
                intValueHabilita = intValueHabilita / 16
                sngDBValue = (CLng(sngDBValue) And &HF)

                fcmbCondAlarme(1).SelectedIndex = CInt(sngDBValue)


                ' Only a flag of exactly 1 checks the relay box; any other upper-nibble value
                ' leaves it unchecked.
                If intValueHabilita = 1 Then
                    configRele.CheckState = CheckState.Checked
                Else
                    configRele.CheckState = CheckState.Unchecked
                End If

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False
                ' When TPAL1 is missing, the relay checkbox keeps whatever state it already had.
                fcmbCondAlarme(1).SelectedIndex = 0

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HTAL1' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowHisterese1.Value = -1 * (65536 - sngDBValue)



                Else

                    Try


                        nUpDowHisterese1.Value = sngDBValue

                    Catch ex As Exception

                        FunBlnUpdateControlsXM112 = False

                        nUpDowHisterese1.Value = 0

                    End Try

                End If

                ' Hysteresis, both wait times and the setpoint follow the same pattern: 16-bit
                ' decode, fallback to 0 on rejection, then rounding to fintPDecimal.
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                FunBlnUpdateControlsXM112 = False
                nUpDowHisterese1.Value = 0

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL1' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowA1TEspera1.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowA1TEspera1.Value = sngDBValue

                    Catch ex As Exception
                        nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsXM112 = False

                    End Try

                End If

                nUpDowA1TEspera1.Value = Math.Round(nUpDowA1TEspera1.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                nUpDowA1TEspera1.Value = 0
                FunBlnUpdateControlsXM112 = False

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL1' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowA1TEspera2.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowA1TEspera2.Value = sngDBValue


                    Catch ex As Exception
                        nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsXM112 = False

                    End Try

                End If

                nUpDowA1TEspera2.Value = Math.Round(nUpDowA1TEspera2.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                nUpDowA1TEspera2.Value = 0
                FunBlnUpdateControlsXM112 = False

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                If sngDBValue > 32768 Then

                    nUpDowSetPoint1.Value = -1 * (65536 - sngDBValue)

                Else

                    Try

                        nUpDowSetPoint1.Value = sngDBValue


                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsXM112 = False

                    End Try

                End If

                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)

            Else
                ' If there is no value on DB set as default
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsXM112 = False


            End If

            '-------------------------Freq Max-------------------------------------------------------

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FMNIN' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                ' Frequency limits are copied without two's complement decoding or rounding,
                ' matching how the save side writes them.
                nUDEntradaFreqMin.Value = CDec(sngDBValue)
            Else

                nUDEntradaFreqMin.Value = 0
                ' Throwing here abandons the rest of the load, including FLTIN, UNTMP, the grid
                ' and the retransmission controls; the outer Catch turns it into a False result.
                Throw New Exception("An exception has occurred.")

            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FMXIN' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                nUDEntradaFreqMax.Value = CDec(sngDBValue)

            Else

                nUDEntradaFreqMax.Value = 0
                Throw New Exception("An exception has occurred.")

            End If

            ' Sensor index 16 is the only one that enables the frequency group;
            ' cmbTipoSensor_SelectedIndexChanged applies the same rule when the selection changes.
            If cmbTipoSensor.SelectedIndex = 16 Then
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If

            '-------------------------Entrada Filtro-------------------------------------------------------

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FLTIN' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                nUDFiltroEntrada.Value = CDec(sngDBValue)
            Else

                ' A missing filter shows as 1 before the throw ends the load.
                nUDFiltroEntrada.Value = 1
                Throw New Exception("An exception has occurred.")

            End If

            '-------------------------UNTMP-------------------------------------------------------

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'UNTMP' ;"

            sngDBValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngDBValue <> -1 Then

                ' UNTMP maps 0 to Celsius, 1 to Fahrenheit and any other value to Kelvin; saving
                ' writes back 0, 1 or 2.
                If sngDBValue = 0 Then
                    optTempC.Checked = True
                ElseIf sngDBValue = 1 Then
                    optTempF.Checked = True
                Else
                    optTempK.Checked = True
                End If

            Else

                Throw New Exception("An exception has occurred.")


            End If

            ' The grid is reached only if no earlier step threw, and it rounds with the
            ' fintPDecimal set above.
            Sub_PopulateGridLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

            '-------------------------Carrega as unidades de retransmissao-------------------------------------------------------

            SubUpdateCtrlRetrans()

        Catch ex As Exception

            ' Any exception from a read, a combo index or a thrown missing value ends here, and
            ' controls not yet reached keep their previous contents.
            FunBlnUpdateControlsXM112 = False

        End Try

    End Function

    ''' <summary>
    ''' Writes every control back to the equipment's configuration rows. It returns False if any
    ''' update reports zero or fewer affected rows, or if the grid or retransmission save fails.
    ''' Every write is still attempted after a failure.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_XM112() As Boolean
        Dim intRtn As Integer
        Dim blnStatus As Boolean = True
        Dim lngAuxHB As Byte

        Dim sngPDecimal As Single = 0
        Dim i As Integer
        Dim aux As Integer
        Dim auxX As Integer

        ' Values pass through a Single, so each Decimal from a control is narrowed before being
        ' stored.
        Dim dblValue As Single = 0 'Double

        'Get the device ID
        Dim intIndexDeviceNr As Int32 = 0


        Dim strNomeEqui As String = ""

        ' identifica o equipamento e retorna o nome do equipamento
        Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)

        'Get the values from gui and save to database
        'Save tipo de entrada

        dblValue = cmbTipoSensor.SelectedIndex
        intRtn = MDBFunInt_UpdateConfigXM112("TYPIN", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'save pto decimal
        aux = cmbPontoDecimal.SelectedIndex
        ' aux holds the decimal-point index and is reused as the rounding digit count for every
        ' signed value below and for the grid and retransmission saves; with index 1, an offset of
        ' 3.26 is rounded to 3.3.
        dblValue = aux
        intRtn = MDBFunInt_UpdateConfigXM112("ENGDP", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Save Offset
        dblValue = Math.Round(nUpDowOffSet.Value, aux)
        If dblValue < 0 Then
            ' Two's complement encode into 16-bit form: -10 becomes 65536 - 10 = 65526, which the
            ' load side decodes back to -10.
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("OFSIN", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'save IndImax
        dblValue = Math.Round(nUpDowIndMax.Value, aux)

        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If

        intRtn = MDBFunInt_UpdateConfigXM112("ENGHI", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'save IndiMinima
        dblValue = Math.Round(nUpDowIndMin.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If

        intRtn = MDBFunInt_UpdateConfigXM112("ENGLO", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'save tipo de Burn Out
        auxX = cmbTipoBurnOut.SelectedIndex
        ' The burn-out type is stored as the raw combo index, mirroring how BRSEL is read back
        ' into SelectedIndex.
        dblValue = auxX
        intRtn = MDBFunInt_UpdateConfigXM112("BRSEL", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Save Burn Out Low
        dblValue = Math.Round(nUpDowBOLow.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("BRUNDER", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Save Burn Out High
        dblValue = Math.Round(nUpDowBOHigh.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("BRUPPER", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        '------------------------------------------------------------------
        'Save Rele

        lngAuxHB = 0
        Dim valueCondicaoReleHabilita As Integer = 0

        dblValue = fcmbCondAlarme(1).SelectedIndex
        ' CheckState is used as a number: Unchecked is 0, so Checked and Indeterminate both count
        ' as enabled.
        If configRele.CheckState Then
            valueCondicaoReleHabilita = 1
        Else
            valueCondicaoReleHabilita = 0
        End If
        ' Inverse of the TPAL1 decode: condition index 3 with the relay enabled gives 3 Or 1*16 =
        ' 19.
        dblValue = dblValue Or valueCondicaoReleHabilita * (2 ^ 4)

        intRtn = MDBFunInt_UpdateConfigXM112("TPAL1", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Save Histerese AL1

        dblValue = Math.Round(nUpDowHisterese1.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("HTAL1", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Tempo espera AL1
        dblValue = Math.Round(nUpDowA1TEspera1.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("T1AL1", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        dblValue = Math.Round(nUpDowA1TEspera2.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("T2AL1", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Setpoint 1
        dblValue = Math.Round(nUpDowSetPoint1.Value, aux)
        If dblValue < 0 Then
            dblValue = 65536 - (dblValue * -1)
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("SPAL1", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Setpoint 2
        intRtn = MDBFunInt_UpdateConfigXM112("SPAL2", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Freq Max
        dblValue = nUDEntradaFreqMax.Value
        ' Frequency limits and the input filter are stored unrounded and without two's complement
        ' encoding, matching how they are read.
        intRtn = MDBFunInt_UpdateConfigXM112("FMXIN", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        'Freq Min
        dblValue = nUDEntradaFreqMin.Value
        intRtn = MDBFunInt_UpdateConfigXM112("FMNIN", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If


        'Filtro de entrada
        dblValue = nUDFiltroEntrada.Value
        intRtn = MDBFunInt_UpdateConfigXM112("FLTIN", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If

        ' Salvar saidas LIN
        If Not FunBln_SaveDBGridValueLin(aux) Then
            ' The grid save writes the LIN_IN/LIN_OUT rows and LINON; its failure makes the
            ' overall result False without stopping the remaining saves.
            blnStatus = False
        End If


        'Salva as unidades de retransmissao
        If Not FunblnSaveDBCtrlRetrans(aux) Then
            blnStatus = False
        End If

        If optTempC.Checked Then
            ' Unit codes match the load side: 0 Celsius, 1 Fahrenheit, 2 for the remaining option.
            dblValue = 0
        ElseIf optTempF.Checked Then
            dblValue = 1
        Else
            dblValue = 2
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("UNTMP", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If


        ' One failed write anywhere makes the whole save report False.
        If Not blnStatus Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Runs on form load: titles the window with the equipment name and resets the global
    ''' gDwlStdModbus array to a single element. It does not read any configuration values.
    ''' </summary>
    Private Sub frmXM112_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Get index of the equipment at the communication list
        Dim intIndexDeviceNr As Int32 = 0
        Dim strNomeEqui As String = ""

        ' identifica o equipamento e retorna o nome do equipamento
        Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)
        Me.Text = strNomeEqui & " Configuração"

        ReDim gDwlStdModbus(0)

    End Sub

    ''' <summary>
    ''' Rebuilds the linearization grid from 20 pairs of rows, LIN_IN_01 to LIN_IN_20 and LIN_OUT_01
    ''' to LIN_OUT_20. Each value is decoded as a signed 16-bit value and rounded to fintPDecimal,
    ''' and the enable box is then set from LINON. Missing points show as 0, and a missing LINON
    ''' leaves the checkbox unchanged.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)

        Dim i As Byte

        Dim sngAux As Single
        Dim sngLinIN As Single
        Dim sngLinOut As Single
        Dim strSQL As String = ""
        Dim strLinIN As String = ""
        Dim strLinOUT As String = ""

        sngLinIN = 0
        sngLinOUT = 0

        sngAux = 0

        'Get index of the equipment at the communication list
        Dim intIndexDeviceNr As Int32 = 0
        Dim strNomeEqui As String = ""

        ' identifica o equipamento e retorna o nome do equipamento
        Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)

        ' Clearing first keeps the grid at exactly 20 rows when this is called more than once.
        dgViewLin.Rows.Clear()

        For i = 1 To 20

            ' Zero-pads the point number to two digits so keys run from LIN_IN_01 to LIN_IN_20,
            ' matching the keys FunBln_SaveDBGridValueLin writes.
            If i < 10 Then

                strLinIN = "LIN_IN_0" & i

            Else

                strLinIN = "LIN_IN_" & i

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & strLinIN & "' ;"

            sngLinIN = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngLinIN <> -1 Then

                ' Same 16-bit decode as the single settings: a stored 65000 becomes -(65536 -
                ' 65000) = -536.
                If sngLinIN > 32768 Then

                    sngLinIN = -1 * (65536 - sngLinIN)

                Else

                    Try

                        sngLinIN = sngLinIN

                    Catch ex As Exception

                        sngLinIN = 0

                    End Try

                End If

                ' Rounding uses fintPDecimal, so the grid must be filled after ENGDP has been
                ' read.
                sngLinIN = Math.Round(sngLinIN, fintPDecimal)

            Else
                sngLinIN = 0

            End If

            If i < 10 Then

                strLinOUT = "LIN_OUT_0" & i

            Else

                strLinOUT = "LIN_OUT_" & i

            End If

            'Get from database
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & strLinOUT & "' ;"

            sngLinOUT = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngLinOUT <> -1 Then

                If sngLinOUT > 32768 Then

                    sngLinOUT = -1 * (65536 - sngLinOUT)

                Else

                    Try

                        sngLinOUT = sngLinOUT


                    Catch ex As Exception

                        sngLinOUT = 0

                    End Try

                End If

                sngLinOUT = Math.Round(sngLinOUT, fintPDecimal)


            Else
                sngLinOUT = 0

            End If

            ' Each row holds point number, input and output; column 0 is later read back to
            ' rebuild the mnemonic when saving.
            Dim objectParams() As String = New String() {CStr(i), sngLinIN, sngLinOUT}

            dgViewLin.Rows.Add(objectParams)

        Next

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LINON' ;"

        sngAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If sngAux <> -1 Then

            If sngAux = 0 Then
                chkHabilitaLin.Checked = False

            Else

                chkHabilitaLin.Checked = True

            End If


        End If

    End Sub

    ''' <summary>
    ''' Saves each grid row as a LIN_IN/LIN_OUT pair, plus the LINON flag, encoding negatives as
    ''' 65536 + value. Cell values are written as shown, with no rounding here. Returns False if any
    ''' write affects no rows, after attempting all of them.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Int32) As Boolean

        Dim blnStatus As Boolean = True

        Dim intRtn As Int32

        Dim dblValue As Single = 0 'Double

        Dim strAux As String = ""

        'Get index of the equipment at the communication list
        Dim intIndexDeviceNr As Int32 = 0

        Dim strNomeEqui As String = ""

        ' identifica o equipamento e retorna o nome do equipamento
        Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)

        '-------------------------Grade de Linearizacao-------------------------------------------------------

        For i As Byte = 1 To dgViewLin.Rows.Count

            Dim strLinIN As String = ""
            Dim strLinOUT As String = ""
            Dim sngAuxLININ As Single
            Dim sngAuxLINOUT As Single

            ' The zero pad is chosen by row position i, while the number itself comes from cell 0;
            ' for the third row, numbered 3, this gives LIN_IN_03 and LIN_OUT_03.
            If i < 10 Then
                strLinIN = "LIN_IN_0" & dgViewLin.Rows(i - 1).Cells(0).Value
                strLinOUT = "LIN_OUT_0" & dgViewLin.Rows(i - 1).Cells(0).Value
            Else
                strLinIN = "LIN_IN_" & dgViewLin.Rows(i - 1).Cells(0).Value
                strLinOUT = "LIN_OUT_" & dgViewLin.Rows(i - 1).Cells(0).Value
            End If


            ' Cells 1 and 2 hold input and output; the assignment converts their contents to
            ' Single.
            sngAuxLININ = dgViewLin.Rows(i - 1).Cells(1).Value
            sngAuxLINOUT = dgViewLin.Rows(i - 1).Cells(2).Value

            If sngAuxLININ < 0 Then
                sngAuxLININ = 65536 - (sngAuxLININ * -1)
            End If

            ' Each point is written even when an earlier write failed; blnStatus only records the
            ' failure.
            intRtn = MDBFunInt_UpdateConfigXM112(strLinIN, sngAuxLININ)
            If intRtn <= 0 Then
                blnStatus = False
            End If

            If sngAuxLINOUT < 0 Then
                sngAuxLINOUT = 65536 - (sngAuxLINOUT * -1)
            End If

            intRtn = MDBFunInt_UpdateConfigXM112(strLinOUT, sngAuxLINOUT)
            If intRtn <= 0 Then
                blnStatus = False
            End If

        Next

        ' LINON is stored as 1 for enabled and 0 for disabled; the load side treats any nonzero
        ' value as enabled.
        If chkHabilitaLin.Checked Then
            dblValue = 1
        Else
            dblValue = 0
        End If
        intRtn = MDBFunInt_UpdateConfigXM112("LINON", dblValue)
        If intRtn <= 0 Then
            blnStatus = False
        End If


        Return blnStatus

    End Function

    ''' <summary>
    ''' Saves the configuration and then closes; the save result is not checked, so the form closes
    ''' even when a write failed.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click

        FunBlnSalvarConfigDB_XM112()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Overwrites the character of each key pressed in the sensor combo box.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress

        e.KeyChar = String.Empty

    End Sub

    ''' <summary>
    ''' Runs on every sensor index change, including the one made when FunBlnUpdateControlsXM112
    ''' sets SelectedIndex. It refreshes the indication limits through Sub_HabilitaIndMinEIndMax and
    ''' enables the frequency group only for index 16. It flags a change to frmMain only when the
    ''' new index differs from sObjBussinesXM112.GetTipoSensor.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Dim intValue As Int32 = cmbTipoSensor.SelectedIndex

        Sub_HabilitaIndMinEIndMax()


        If intValue = 16 Then

            gbFreqMax.Enabled = True

        Else

            gbFreqMax.Enabled = False


        End If

        If intValue <> sObjBussinesXM112.GetTipoSensor Then


            ' The change indicator is raised only while a file is opened or saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

End Class
