' Loads the I200 configuration form from the equipment's "_Config" table in Trab.mdb. Each setting
' is looked up by its mnemonic through MDBFunSng_GetValueFromConfig, and a result of -1 is taken
' to mean the setting is absent. The stored numbers are then decoded into the form's controls:
' packed bit fields, 16-bit signed values, character pairs and a float split into two words.
' FunBlnUpdateControlsI200 is the main path, and partway through it calls Sub_UPDTotControlsI200
' and the linearization and retransmission refreshes. The form field fintPDecimal is shared state:
' it is set from PD01 and used later to round the displayed limits, hysteresis, delays and
' setpoints.
Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

    '=======================================
    ' Totalizador
    '=======================================
    Public Sub Sub_UPDTotControlsI200()
        ' TOTConfig is reused for three separate lookups: first the TOT_CTRL bit field, then the
        ' TU value, then the FCF value.
        Dim TOTConfig As Single
        Dim strEquiID As String = ""
        Dim strSQL As String
        Dim intID As Integer = 0
        Dim strInfo() As String
        Dim objInfo() As Object
        Dim obj_Row As DataGridViewRow

        Call Sub_GetIDandNomeEqui(intID, strEquiID)
        ' Doubling "]" escapes the name inside the bracketed identifier, so a name that contains
        ' "]" still forms the single table name "[name_Config]".
        strEquiID = Replace(strEquiID, "]", "]]")

        ' D0 : 1 - Liga , 0 - desliga      
        ' D1 : 0 - Desab, 1 - Habilita
        ' D2 : 0 - Ação em alarme, 1 - Desabilita  
        ' D3 : 0 - Ação em digital, 1 - Desabilita  

        strSQL = "SELECT * FROM [" & strEquiID & "_Config] WHERE Mnemonico = " & _
                 "'" & "TOT_CTRL" & "' ;"
        ' When TOT_CTRL is absent (-1), none of the option buttons below are touched, so they keep
        ' whatever state they already had.
        TOTConfig = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        ' The Single is converted to an integer for each And test. For example, 5 (bits 0 and 2
        ' set) checks optLigaTot and optAtuaTecDesab, and because bit 3 is clear it also checks
        ' optEnDigSemAcao.
        If Not TOTConfig = -1 Then

            ' Liga/desliga
            If (TOTConfig And 1) = 1 Then
                optLigaTot.Checked = True
            Else
                optDesligaTot.Checked = True
            End If

            ' Habilita/ Desab 
            If (TOTConfig And 2) = 2 Then
            Else
            End If

            ' Atua. 
            If (TOTConfig And 4) = 4 Then
                ' A set bit 2 selects the disabled option, and a clear bit 2 selects the no-action
                ' option, matching the D2 legend above.
                optAtuaTecDesab.Checked = True
            Else
                optAtuaTecSemAcao.Checked = True
            End If

            ' Env. Dig.
            If (TOTConfig And 8) = 8 Then
                ' Bit 3 follows the same pattern for the digital input, as in the D3 legend: set
                ' means disabled, clear means no action.
                optEnDigDesab.Checked = True
            Else
                optEnDigSemAcao.Checked = True
            End If
        End If

        ' The grid is emptied so that the two rows added below land at indexes 0 and 1, which the
        ' later Rows(0) and Rows(1) lookups rely on.
        dgTot.Rows.Clear()
        ' Mono raises CellValueChanged while rows are added (.NET does not); the fill is not an edit.
        RemoveHandler dgTot.CellValueChanged, AddressOf dgTot_CellValueChanged

        ' The seven values fill the grid's columns in order. TU must be added first so that it
        ' becomes row 0. Its stored value is written into colValorTot afterwards, and only when
        ' the lookup finds it.
        strInfo = New String(6) {"TU", "Valor de TOT para uma unidade de contagem.", "REAL", 1, 1, "0", "30000"}
        dgTot.Rows.Add(strInfo)

        ' Unidades de contagem
        strSQL = "SELECT * FROM [" & strEquiID & "_Config] WHERE Mnemonico = " & _
                 "'" & "TU" & "' ;"
        ' If TU is absent, row 0 keeps only what it was created with.
        TOTConfig = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If Not TOTConfig = -1 Then
            obj_Row = dgTot.Rows(0)
            obj_Row.Cells("colValorTot").Value = TOTConfig
        End If

        ' FCF uses the same seven-column layout as TU and becomes row 1. It is held in an Object
        ' array, so the numeric entries stay numbers instead of being converted to strings.
        objInfo = New Object(6) {"FCF", "Valor de taxa de vazão.", "REAL", 1, 1, "0", "30000"}
        dgTot.Rows.Add(objInfo)

        ' Taxa de vazão
        strSQL = "SELECT * FROM [" & strEquiID & "_Config] WHERE Mnemonico = " & _
                 "'" & "FCF" & "' ;"
        TOTConfig = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If Not TOTConfig = -1 Then
            obj_Row = dgTot.Rows(1)
            obj_Row.Cells("colValorTot").Value = TOTConfig
        End If
        ' The handler is reattached only after both rows are filled, so only later user edits
        ' reach dgTot_CellValueChanged. Pairing it with the RemoveHandler above keeps a single
        ' subscription across repeated calls.
        AddHandler dgTot.CellValueChanged, AddressOf dgTot_CellValueChanged

    End Sub

    ''' <summary>
    ''' Returns True only when every setting was found and fit its control. The settings up to S101
    ''' fall back to a default and just set the result to False. From S201 on, most missing values
    ''' throw instead, so the outer Catch returns False and skips every step after that point.
    ''' </summary>
    Public Function FunBlnUpdateControlsI200() As Boolean

        Dim NomeEqui As String
        Dim ID As Integer
        Dim strSQL As String
        Dim vlTemp As Single, con As Integer, intW1 As Integer
        Dim intZ As Integer, intY As Integer
        Dim strValue As String
        Dim byteTemp As Byte

        Try
            ' The result starts at True, and each fallback below lowers it to False without
            ' stopping the method.
            FunBlnUpdateControlsI200 = True
            strSQL = Nothing
            vlTemp = 0
            ID = 0
            NomeEqui = ""
            Call Sub_GetIDandNomeEqui(ID, NomeEqui)
            NomeEqui = Replace(NomeEqui, "]", "]]")

            'Pegando o tipo do sensor
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                    "'" & "TS01" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' The stored number is used directly as the list index. An index outside the list
                ' raises an exception, which the outer Catch turns into False, abandoning the rest
                ' of the load.
                cmbTipoSensor.SelectedIndex = vlTemp
            Else
                cmbTipoSensor.SelectedIndex = 0
            End If

            ' Pegando o ponto Decimal
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                    "'" & "PD01" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                cmbPontoDecimal.SelectedIndex = vlTemp
                ' fintPDecimal must be set here, before IH01 and the later values are rounded with
                ' it. When PD01 is absent it falls back to 0 decimal places.
                fintPDecimal = vlTemp
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            ' Pegando o offset
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
               "'" & "OF01" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                ' Values above 32768 are treated as 16-bit two's complement. For example, 65526
                ' becomes -(65536 - 65526) = -10. The value 32768 itself stays positive.
                If vlTemp > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - vlTemp)
                Else
                    ' Only the positive path is guarded. A negative value outside the control's
                    ' range raises an exception from the line above, which reaches the outer Catch
                    ' instead.
                    Try
                        nUpDowOffSet.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                FunBlnUpdateControlsI200 = False
            End If


            ' Pegando o Máximo de Variação 
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                                          "'" & "IH01" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowIndMax.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' The displayed value is rounded to fintPDecimal places. With PD01 = 2, 12.345
                ' becomes 12.34, because Decimal rounding goes to even.
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsI200 = False
                ' A missing maximum defaults to 1000 while a missing minimum defaults to 0, so the
                ' pair still forms a usable range for the linearization grid.
                nUpDowIndMax.Value = 1000
            End If


            '' Pegando o Mínimo de variação
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                         "'" & "IL01" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowIndMin.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsI200 = False
                nUpDowIndMin.Value = 0
            End If

            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
           "'" & "C101" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            byteTemp = 0
            If vlTemp <> -1 Then
                ' Bits 0 to 2 select alarm 1's condition and bits 3 to 5 select alarm 2's. For
                ' example, 26 gives 26 And 7 = 2 for alarm 1, and 26 And 56 = 24, then 24 / 8 = 3
                ' for alarm 2.
                byteTemp = vlTemp And 7  ' B0 - B2 alarme 1
                fcmbCondAlarme(1).SelectedIndex = byteTemp
                byteTemp = vlTemp And 56 ' B3 - B5 alarme 2
                byteTemp = byteTemp / 8
                fcmbCondAlarme(2).SelectedIndex = byteTemp

            Else
                FunBlnUpdateControlsI200 = False
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            ' Pegando a Histerese 
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                 "'" & "H101" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    ' Both hysteresis values use the same sign decoding, range guard and rounding
                    ' as the limits above.
                    nUpDowHisterese1.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowHisterese1.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)

            Else
                FunBlnUpdateControlsI200 = False
                nUpDowHisterese1.Value = 0
            End If

            ' Pegando a Histerese 
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                 "'" & "H201" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowHisterese2.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsI200 = False
                nUpDowHisterese2.Value = 0
            End If

            '' Pegando o Tempo de espera
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                 "'" & "T101" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowTEspera1.Value = vlTemp
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                        FunBlnUpdateControlsI200 = False
                    End Try
                End If
                ' The delays are also rounded to fintPDecimal places, the same as the other
                ' numeric settings.
                nUpDowTEspera1.Value = Math.Round(nUpDowTEspera1.Value, fintPDecimal)
            Else
                nUpDowTEspera1.Value = 0
                FunBlnUpdateControlsI200 = False
            End If

            ' Pegando o tempo de espera 2
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                 "'" & "T201" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowTEspera2.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowTEspera2.Value = vlTemp
                    Catch ex As Exception
                        FunBlnUpdateControlsI200 = False
                        nUpDowTEspera2.Value = 0
                    End Try
                End If
                nUpDowTEspera2.Value = Math.Round(nUpDowTEspera2.Value, fintPDecimal)
            Else
                FunBlnUpdateControlsI200 = False
                nUpDowTEspera2.Value = 0
            End If

            '' Pegando o SetPoint do alarme 1
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                             "'" & "S101" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowSetPoint1.Value = vlTemp
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsI200 = False
                    End Try
                End If
                ' Setpoint 1 still follows the soft-fail pattern: a missing value sets 0 and
                ' lowers the result to False.
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsI200 = False
            End If

            '' Pegando o setpoint do alarme 2
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                             "'" & "S201" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                If vlTemp > 32768 Then
                    nUpDowSetPoint2.Value = -1 * (65536 - vlTemp)
                Else
                    Try
                        nUpDowSetPoint2.Value = vlTemp
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        FunBlnUpdateControlsI200 = False
                    End Try

                End If
                nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
            Else
                nUpDowSetPoint2.Value = 0
                ' From here on, a missing setting throws instead of just flagging. The outer Catch
                ' then returns False, and the grid, retransmission, totalizer and display-text
                ' steps never run.
                Throw New Exception("An exception has occurred.")
            End If

            ' Pegando o fator de entrada de freqüência
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                                    "'" & "FREQ1" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' There is no inner Try here, so a value outside nUDEntradaFreq's range also ends
                ' in the outer Catch.
                nUDEntradaFreq.Value = vlTemp
            Else
                nUDEntradaFreq.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            'habilitando ou desabilitando fator de entrada de frequência
            If cmbTipoSensor.SelectedIndex = 16 Then
                ' This depends on cmbTipoSensor having been set from TS01 above. Only index 16
                ' enables the group.
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If

            ' Pegando o filtro de entrada 
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                     "'" & "IN_FIL" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' nUDFiltroEntrada is also set without a guard. The grid, retransmission and
                ' totalizer refreshes that follow receive the already rounded maximum and minimum.
                nUDFiltroEntrada.Value = vlTemp
            Else
                nUDFiltroEntrada.Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            ' Atualizando o Grid de pontos de linearização
            Call Sub_PopulateGridLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

            ' Atualizando controles de retransmissão
            Call SubUpdateCtrlRetrans()

            ' Atualizando telas de totalização
            Call Sub_UPDTotControlsI200()

            ' Ajustando máximo e mínimo da linearização
            Call Sub_AjustaMaxMinLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

            '' Pegando o Texto do display
            strValue = String.Empty
            ' The display text is assembled from three stored words, each carrying up to two
            ' character codes.
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                               "'" & "TXT12" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' The low 8 bits give the second character, and the value divided by 256 (rounded
                ' by CInt) gives the first. For example, 16706 yields codes 65 and then 66.
                intY = vlTemp And &HFF
                intZ = CInt(vlTemp / 256)
                strValue = Chr(intZ) & Chr(intY)
            Else
                Throw New Exception("An exception has occurred.")
            End If

            '' Pegando o Texto do display
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                               "'" & "TXT34" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                intY = vlTemp And &HFF
                intZ = CInt(vlTemp / 256)
                strValue = strValue & Chr(intZ) & Chr(intY)
            Else
                Throw New Exception("An exception has occurred.")
            End If

            '' Pegando o Texto do display
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                               "'" & "TXT56" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                intY = vlTemp And &HFF
                intZ = CInt(vlTemp / 256)
                ' Only the first code of TXT56 is appended, so the display text has five
                ' characters.
                strValue = strValue & Chr(intZ)
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ' The text box is filled only after all three words were found. Any missing word
            ' throws before this point.
            txtTextoDisplay.Text = strValue

            ' Pegando a configuração da quadra de raiz
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                        "'" & "CRT_RQ" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' Zero disables the square root and any other stored value enables it.
                If vlTemp = 0 Then
                    optSQR_Desabilita.Checked = True
                Else
                    optSQR_Habilita.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                         "'" & "RQ_CTN" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                Try
                    ' An out-of-range factor falls back to 1 and lowers the result to False
                    ' without aborting the load.
                    nUD_SQR_Fator.Value = vlTemp
                Catch ex As Exception
                    nUD_SQR_Fator.Value = 1
                    FunBlnUpdateControlsI200 = False
                End Try

            Else
                nUD_SQR_Fator.Value = 1
                Throw New Exception("An exception has occurred.")
            End If
            '' Pegando o valor máximo de limite
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                              "'" & "RQ_LIM_H" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If vlTemp <> -1 Then
                Try
                    nUDLimiteHi.Value = vlTemp
                Catch ex As Exception
                    ' An out-of-range value falls back to 1 here and the result is flagged False.
                    nUDLimiteHi.Value = 1
                    FunBlnUpdateControlsI200 = False
                End Try

            Else
                nUDLimiteHi.Value = 1
                Throw New Exception("An exception has occurred.")
            End If
            '' Pegando o valor mínimo do limite
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                         "'" & "RQ_LIM_L" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' Unlike the high limit, the low limit has no inner Try, so an out-of-range value
                ' aborts through the outer Catch.
                nUDLimiteLow.Value = vlTemp
            Else
                nUDLimiteLow.Value = 1
                Throw New Exception("An exception has occurred.")
            End If

            ' Pegando a unidade de temperatura
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
                                                "'" & "CRT_TEMP" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If vlTemp <> -1 Then
                ' Zero selects Celsius and any other value selects Fahrenheit.
                If vlTemp = 0 Then
                    optTempC.Checked = True
                Else
                    optTempF.Checked = True
                End If
            Else
                Throw New Exception("An exception has occurred.")
            End If

            ' Pegando as condições de alarme do total
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
           "'" & "CAT1" & "' ;"
            vlTemp = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            byteTemp = 0
            If vlTemp <> -1 Then
                ' Bits 0 and 1 select total alarm 1's condition and bits 2 and 3 select alarm 2's.
                ' For example, 9 gives 9 And 3 = 1 and 9 And 12 = 8, then 8 / 4 = 2.
                byteTemp = vlTemp And 3
                cmbTotCondAl1.SelectedIndex = byteTemp
                byteTemp = vlTemp And 12
                byteTemp = byteTemp / 4
                cmbTotCondAl2.SelectedIndex = byteTemp
            Else
                cmbTotCondAl1.SelectedIndex = 0
                cmbTotCondAl2.SelectedIndex = 0
                Throw New Exception("An exception has occurred.")
            End If

            ' Pegando o setpoint do total do alarme 1
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
           "'" & "SPT1_W1" & "' ;"
            ' Each setpoint is stored as two 16-bit words, converted here to Integer. A missing
            ' word is not checked for -1 at this point. Instead, the -1 makes the byte assignments
            ' below fail.
            intW1 = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
"'" & "SPT1_W2" & "' ;"
            con = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            Try
                Dim convert(3) As Byte
                ' The bytes are ordered W2 low, W2 high, W1 low, W1 high before
                ' FunBln_Convert_4BytesToFloat fills vlTemp. For example, W1 = 16384 and W2 = 0
                ' give the bytes 0, 0, 0, 64.
                convert(0) = con Mod 256
                convert(1) = con \ 256
                convert(2) = intW1 Mod 256
                convert(3) = intW1 \ 256
                Call FunBln_Convert_4BytesToFloat(convert, vlTemp)
            Catch ex As Exception
                ' A word outside 0 to 65535, including a missing word read as -1, cannot fit in a
                ' Byte, so the setpoint shows 0 and the result is flagged False.
                vlTemp = 0
                FunBlnUpdateControlsI200 = False
            End Try
            ' The Single is converted to text using the current culture's number format.
            txtTotSP_Al1.Text = vlTemp

            ' Pegando o setpoint do total do alarme 2
            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
           "'" & "SPT2_W1" & "' ;"
            intW1 = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            strSQL = "SELECT * FROM [" & NomeEqui & "_Config] WHERE Mnemonico = " & _
"'" & "SPT2_W2" & "' ;"
            con = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            Try
                Dim convert(3) As Byte
                convert(0) = con Mod 256
                convert(1) = con \ 256
                convert(2) = intW1 Mod 256
                convert(3) = intW1 \ 256
                ' Setpoint 2 is assembled the same way from SPT2_W1 and SPT2_W2, with the same
                ' byte order and the same zero fallback.
                Call FunBln_Convert_4BytesToFloat(convert, vlTemp)
            Catch ex As Exception
                vlTemp = 0
                FunBlnUpdateControlsI200 = False
            End Try
            txtTotSP_Al2.Text = vlTemp

            ' Sensor index 17 disables the range, decimal-point and alarm controls and renames the
            ' tab. Other indexes only set the tab title.
            If cmbTipoSensor.SelectedIndex = 17 Then
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
                tabTot.Text = "Contador"
            Else
                tabTot.Text = "Totalização"
            End If


        Catch ex As Exception
            ' Any exception, including the explicit Throws above, ends here. Controls filled
            ' before the failure keep their new values, and the method returns False.
            FunBlnUpdateControlsI200 = False
            Exit Function
        End Try
    End Function


End Class
