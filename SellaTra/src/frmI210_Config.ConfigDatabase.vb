Imports System
Imports SellaTra.Mod_Comm
Imports System.Windows.Forms

Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form

#Region "Funções Privadas"

#Region "Funções de Update/Save Parametros"

    'Função para Preencher os Parametros das Telas a partir dos paramentros da memória
    Public Function FunBlnUpdateControlsI210() As Boolean

        Try

            ' Starts True. Most failed or out-of-range fields set it to False and load a default,
            ' but loading continues so the rest of the form is still filled.
            FunBlnUpdateControlsI210 = True 'Status Init

            'Variáveis
            Dim i As Integer, j As Integer                     'Leds Relé 1 e 2
            Dim sngValue As Single                     'Armazena valor da Query
            Dim strSQL As String = Nothing             'Armazena Strings para as Tabelas SQL
            Dim sngValueOFFSet As Single             'Armazena o Valor para OFFSet 
            Dim intIDEqui As Integer = Nothing
            Dim strNomeEqui As String = ""


            'Zera Variáveis
            sngValue = 0

            'Pega do Banco o Id e o nome da tabela Config
            Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            '************************* Preenche Parâmetros Suporte *******************************
#Region "TypeSensor"
            'Busca do Banco de Dados o Valor do (TYPIN)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TYPIN' ;"
            ' The code treats -1 from this read as a failed lookup, and every field below uses the
            ' same test.
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' The Single is converted to an index implicitly. A stored value outside the
                ' combo's item range throws, which ends the load in the outer Catch. A failed read
                ' here falls back to the first item without marking the load as failed, and the
                ' same holds for the decimal places below.
                cmbTipoSensor.SelectedIndex = sngValue
            Else
                cmbTipoSensor.SelectedIndex = 0
            End If
#End Region

#Region "Ponto Decimal"
            'Busca do Banco de Dados o Valor do Ponto Decimal (ENGDP)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                cmbPontoDecimal.SelectedIndex = sngValue
                ' fintPDecimal must be set here, before the scale, burnout, hysteresis, delay and
                ' set point fields and the linearization grid, because all of them round to it.
                fintPDecimal = sngValue
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If
#End Region

#Region "OFSIN"
            'Busca do Banco de Dados o Valor do (OFSIN)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'OFSIN' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                ' Values above 32768 are 16-bit two's complement and are turned back into
                ' negatives. For example, 65526 becomes -(65536 - 65526) = -10. 32768 itself is
                ' not converted and loads as +32768. This assignment sits outside the inner Try,
                ' so a decoded value below the control's Minimum raises an exception that ends the
                ' whole load. The offset is not rounded to the decimal places here, although the
                ' save rounds it.
                If sngValue > 32768 Then
                    sngValueOFFSet = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowOffSet.Value = sngValueOFFSet
                Else
                    Try
                        nUpDowOffSet.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                FunBlnUpdateControlsI210 = False
            End If
#End Region

#Region "Escala Superior"
            'Busca do Banco de Dados o Valor do (ENGHI)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGHI' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                ' This uses the same 16-bit decoding as the offset. After decoding, the value is
                ' rounded to fintPDecimal places. Math.Round on a Decimal sends ties to the even
                ' digit, so 12.345 with two places shows 12.34.
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowIndMax.Value = sngValue
                Else
                    Try
                        nUpDowIndMax.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowIndMax.Value = Math.Round(nUpDowIndMax.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                ' ENGHI falls back to 1000 while ENGLO falls back to 0, giving a 0 to 1000 range
                ' when both reads fail.
                nUpDowIndMax.Value = 1000
            End If
#End Region

#Region "Escala Inferior"
            'Busca do Banco de Dados o Valor do (ENGLO)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'ENGLO' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowIndMin.Value = sngValue
                Else
                    Try
                        nUpDowIndMin.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowIndMin.Value = Math.Round(nUpDowIndMin.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowIndMin.Value = 0
            End If
#End Region

#Region "Tipo de Burnout"
            'Busca do Banco de Dados o Valor do (BRSEL)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRSEL' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                ' Same index conversion as the sensor type, but here a failed read does mark the
                ' load as failed.
                cmbTipoBurnOut.SelectedIndex = sngValue
            Else
                FunBlnUpdateControlsI210 = False
                cmbTipoBurnOut.SelectedIndex = 0
            End If
#End Region

#Region "Burnout Inferior"
            'Busca do Banco de Dados o Valor do (BRUNDER)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRUNDER' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowBOLow.Value = sngValue
                Else
                    Try
                        nUpDowBOLow.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowBOLow.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowBOLow.Value = Math.Round(nUpDowBOLow.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                ' BRUNDER falls back to 1000 and BRUPPER to 0.
                nUpDowBOLow.Value = 1000
            End If
#End Region

#Region "Burnout Superior"
            'Busca do Banco de Dados o Valor do (BRUPPER)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'BRUPPER' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowBOHigh.Value = sngValue
                Else
                    Try
                        nUpDowBOHigh.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowBOHigh.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowBOHigh.Value = Math.Round(nUpDowBOHigh.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowBOHigh.Value = 0
            End If
#End Region


            'Preenche Controle Relé 1
#Region "TP_AL1"
            i = 0

            'Busca do Banco de Dados o Valor do (TPAL1)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then

                ' TPAL packs two fields into one byte: the upper nibble is the LED flag and the
                ' lower nibble is the alarm condition index. For 0x13 (19), i = 0x10 / 0x10 = 1
                ' and the condition index is 3. Only a flag of exactly 1 checks the relay box; any
                ' other upper nibble leaves it unchecked.
                i = CType(sngValue, Long) And CType(&HF0, Long)    'Máscara Led
                i /= CType(&H10, Long)                           'Ajuste LSB 

                sngValue = CType(sngValue, Long) And CType(&HF, Long) 'Máscara condição Alarme
                ' The mask limits the index to 0 to 15. An index beyond the combo's items throws,
                ' which ends the load in the outer Catch.
                fcmbCondAlarme(1).SelectedIndex = sngValue

                If i = 1 Then

                    configRele1.CheckState = CheckState.Checked

                Else

                    configRele1.CheckState = CheckState.Unchecked

                End If

            Else
                FunBlnUpdateControlsI210 = False
                fcmbCondAlarme(1).SelectedIndex = 0
            End If

            'Preenche Controle Relé 2
            j = 0
            'Busca do Banco de Dados o Valor do (TPAL2)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TPAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then

                j = CType(sngValue, Long) And CType(&HF0, Long)    'Máscara Led
                j /= CType(&H10, Long)                           'Ajuste LSB

                sngValue = CType(sngValue, Long) And CType(&HF, Long) 'Máscara condição Alarme
                fcmbCondAlarme(2).SelectedIndex = sngValue

                If j = 1 Then

                    configRele2.CheckState = CheckState.Checked

                Else

                    configRele2.CheckState = CheckState.Unchecked

                End If

            Else

                ' A failed TPAL2 read only resets the combo. The checkbox keeps its current state
                ' and the return status is left unchanged.
                fcmbCondAlarme(2).SelectedIndex = 0
            End If
#End Region

#Region "HTAL1"
            'Busca do Banco de Dados o Valor do Alarme Histerese (HTAL1)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HTAL1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                ' Hysteresis, delay and set point values use the same decoding and rounding as the
                ' scale fields.
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowHisterese1.Value = sngValue
                Else
                    Try
                        nUpDowHisterese1.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowHisterese1.Value = Math.Round(nUpDowHisterese1.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowHisterese1.Value = 0
            End If
#End Region

#Region "HTAL2"
            'Busca do Banco de Dados o Valor do Alarme Histerese (HTAL2)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'HTAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowHisterese2.Value = sngValue
                Else
                    Try
                        nUpDowHisterese2.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowHisterese2.Value = Math.Round(nUpDowHisterese2.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowHisterese2.Value = 0
            End If
#End Region

#Region "T1AL1"
            'Busca do Banco de Dados o Valor do Alarme Tempo de Espera 1 (T1AL1)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowA1TEspera1.Value = sngValue
                Else
                    Try
                        nUpDowA1TEspera1.Value = sngValue
                    Catch ex As Exception
                        nUpDowA1TEspera1.Value = 0
                        FunBlnUpdateControlsI210 = False
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowA1TEspera1.Value = Math.Round(nUpDowA1TEspera1.Value, fintPDecimal)
                '*********************************************************************************
            Else
                nUpDowA1TEspera1.Value = 0
                FunBlnUpdateControlsI210 = False
            End If
#End Region

#Region "T2AL1"
            'Busca do Banco de Dados o Valor do Alarme Tempo de Espera 2 (T2AL1)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowA1TEspera2.Value = sngValue
                Else
                    Try
                        nUpDowA1TEspera2.Value = sngValue
                    Catch ex As Exception
                        nUpDowA1TEspera2.Value = 0
                        FunBlnUpdateControlsI210 = False
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowA1TEspera2.Value = Math.Round(nUpDowA1TEspera2.Value, fintPDecimal)
                '*********************************************************************************
            Else
                nUpDowA1TEspera2.Value = 0
                FunBlnUpdateControlsI210 = False
            End If
#End Region

#Region "T1AL2"
            'Busca do Banco de Dados o Valor do Alarme Tempo de Espera 1 (T1AL2)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T1AL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowA2TEspera1.Value = sngValue
                Else
                    Try
                        nUpDowA2TEspera1.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowA2TEspera1.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowA2TEspera1.Value = Math.Round(nUpDowA2TEspera1.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowA2TEspera1.Value = 0
            End If
#End Region

#Region "T2AL2"
            'Busca do Banco de Dados o Valor do Alarme Tempo de Espera 2 (T2AL2)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'T2AL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowA2TEspera2.Value = sngValue
                Else
                    Try
                        nUpDowA2TEspera2.Value = sngValue
                    Catch ex As Exception
                        FunBlnUpdateControlsI210 = False
                        nUpDowA2TEspera2.Value = 0
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowA2TEspera2.Value = Math.Round(nUpDowA2TEspera2.Value, fintPDecimal)
                '*********************************************************************************
            Else
                FunBlnUpdateControlsI210 = False
                nUpDowA2TEspera2.Value = 0
            End If
#End Region

#Region "Set Point 1"
            'Busca do Banco de Dados o Valor do (SPAL1)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL1' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            'Verifica se retornou algum erro
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowSetPoint1.Value = sngValue
                Else
                    Try
                        nUpDowSetPoint1.Value = sngValue
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsI210 = False
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowSetPoint1.Value = Math.Round(nUpDowSetPoint1.Value, fintPDecimal)
                '*********************************************************************************
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsI210 = False
            End If

#End Region

#Region "Set Point 2"
            'Busca do Banco de Dados o Valor do (SPAL2)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'SPAL2' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    sngValue = -1 * (65536 - sngValue)
                    'Atribui o Parametro na Tela
                    nUpDowSetPoint2.Value = sngValue
                Else
                    Try
                        nUpDowSetPoint2.Value = sngValue
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        FunBlnUpdateControlsI210 = False
                    End Try
                End If
                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                nUpDowSetPoint2.Value = Math.Round(nUpDowSetPoint2.Value, fintPDecimal)
                '*********************************************************************************
            Else
                nUpDowSetPoint2.Value = 0
                ' From this field on, a failed read throws instead of only clearing the status.
                ' Control passes straight to the outer Catch, so the remaining fields, the
                ' frequency group box, the linearization grid and the retransmission controls keep
                ' whatever they held, and the function returns False.
                Throw New System.Exception("An exception has occurred.")
            End If
#End Region

#Region "Frequência mínima de entrada"
            'Busca do Banco de Dados o Valor do (FMNIN)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FMNIN' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                ' Frequency and filter values are assigned as read, with no sign decoding or
                ' rounding. A value outside the control's range throws to the outer Catch.
                nUDEntradaFreqMin.Value = sngValue
            Else
                nUDEntradaFreqMin.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If
#End Region

#Region "Frequência máxima de entrada"
            'Busca do Banco de Dados o Valor do (FMXIN)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FMXIN' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                nUDEntradaFreqMax.Value = sngValue
            Else
                nUDEntradaFreqMax.Value = 0
                Throw New System.Exception("An exception has occurred.")
            End If
#End Region

            'Controla a enable do GbFreqMax
#Region "Group Box FreqxCorrente11"
            ' This must run after the sensor type combo is set. Index 16 is the only one that
            ' enables the maximum frequency group.
            If cmbTipoSensor.SelectedIndex = 16 Then
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If
#End Region

#Region "Filtro de entrada"
            'Busca do Banco de Dados o Valor do (FLTIN)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'FLTIN' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            'Verifica se retornou algum erro 
            If sngValue <> -1 Then
                nUDFiltroEntrada.Value = sngValue
            Else
                nUDFiltroEntrada.Value = 1
                ' The filter falls back to 1, not 0.
                Throw New System.Exception("An exception has occurred.")
            End If
#End Region

            'Busca do Banco de Dados o Valor da Temperatura padrão (UNTMP)
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'UNTMP' ;"
            sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then

                ' 0 selects Celsius and any other stored value selects Fahrenheit. The save writes
                ' 0 or 1 to match.
                If sngValue = 0 Then

                    optTempC.Checked = True

                Else

                    optTempF.Checked = True

                End If

            Else
                Throw New System.Exception("An exception has occurred.")
            End If

            'Funções para popular o grid linearização
            Call Sub_PopulateGridLin(nUpDowIndMax.Value, nUpDowIndMin.Value)

            ' Função Update Grid Retransmissão
            Call SubUpdateCtrlRetrans()

        Catch ex As Exception

            ' Controls filled before the failure keep their new values, and the ones after it keep
            ' what they held before.
            FunBlnUpdateControlsI210 = False

        End Try


    End Function

    'Função que Salva os parametros editados na Tela dentro do Banco de Dados
    Public Function FunBlnSalvarConfigDB_I210() As Boolean

        'Variáveis
        Dim i As Integer
        Dim j As Integer
        Dim sngValue As Single = Nothing
        Dim bytCheck As Byte                               'Byte auxiliar para ativar alarmes
        Dim intVerMaior As Integer
        Dim intVerMenor As Integer
        Dim intVerRelease As Integer
        Dim strSQL As String = ""
        Dim intIDEqui As Integer = Nothing
        Dim strNomeEqui As String = ""
        Dim intPDMax As Integer
        Dim intLockType As Integer


        'Verifica se Operação foi completada com sucesso
        FunBlnSalvarConfigDB_I210 = True 'Status Init

        'Pega do Banco o Id e o nome da tabela Config
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        'Pega a Versão do Firmware
        Call Mod_Comm.FunGetFirmwareVersion(intVerMaior, intVerMenor, intVerRelease)

#Region "Update Lock Key"


        'Busca para fazer a trava do teclado
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'LOCKEY' ;"
        ' LOCKEY is read from the _Modbus table, not _Config, and is written through the IM111
        ' updater rather than the I210 one.
        sngValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        ' That updater writes IM111_Config, which an I210 file does not have, so its result does
        ' not count. For the writes below, a result of zero or less marks the save as failed, but
        ' the remaining parameters are still written. Nothing already written is undone here.
        Call Mod_IM111.MDBFunInt_UpdateConfigIM111("LOCKEY", sngValue)

#End Region

#Region "TypeSensor"
        'Salva Tipo de Sensor
        sngValue = cmbTipoSensor.SelectedIndex
        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("TYPIN", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Ponto Decimal"
        'Salva Tipo de Ponto Decimal
        intPDMax = cmbPontoDecimal.SelectedIndex
        ' The decimal places come from the combo's current selection, not from fintPDecimal. A
        ' decimal setting changed on screen therefore governs the rounding of every scaled field
        ' and is also passed to the grid and retransmission saves.
        sngValue = intPDMax

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("ENGDP", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "OFSIN"
        'Salva o Deslocamento Valor

        sngValue = Convert.ToSingle(Math.Round(nUpDowOffSet.Value, intPDMax))
        If sngValue < 0 Then
            ' Negatives are stored as 16-bit two's complement, the inverse of the load decoding.
            ' For example, -10 becomes 65536 - 10 = 65526, and -1.5 becomes 65534.5. Between 32768
            ' and 65536 a Single resolves steps of 1/256, so finer fractions of a negative value
            ' do not survive this encoding. Negatives always land above 32768 and positives stay
            ' at zero or above, so none of these fields is ever saved as -1, the value the load
            ' treats as a failed read.
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("OFSIN", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Escala Superior"
        'Salva Valor Escala Superior(Maior)
        sngValue = Convert.ToSingle(Math.Round(nUpDowIndMax.Value, intPDMax))
        ' Every scaled field below uses the same rounding to intPDMax and the same negative
        ' encoding as the offset.
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("ENGHI", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Escala Inferior"
        'Salva Valor Escala Inferior (Menor)
        sngValue = Convert.ToSingle(Math.Round(nUpDowIndMin.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("ENGLO", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Tipo de Burnout"
        'Salva o Tipo de Burnout
        intLockType = cmbTipoBurnOut.SelectedIndex
        sngValue = intLockType
        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("BRSEL", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Burnout Inferior"
        'Salva Valor Burnout Inferior
        sngValue = Convert.ToSingle(Math.Round(nUpDowBOLow.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("BRUNDER", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Burnout Superior"
        'Salva Valor Burnout Superior
        sngValue = Convert.ToSingle(Math.Round(nUpDowBOHigh.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("BRUPPER", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "TPAL1"
        'Variáveis para tratar Check e Combo do Relé 1
        bytCheck = 0
        i = 0


        'Pega valor do Combo
        sngValue = fcmbCondAlarme(1).SelectedIndex


        'Verifica se Check está ligado
        If configRele1.CheckState <> Windows.Forms.CheckState.Unchecked Then

            ' Checked and Indeterminate both count as on. The byte is rebuilt as condition index
            ' Or flag * 0x10, the inverse of the load split. For example, condition 3 with the box
            ' on gives 3 Or 16 = 19 (0x13).
            i = 1

        Else

            i = 0

        End If

        'Compõe Byte
        sngValue = CType(sngValue, Long) Or CType(i * CType(&H10, Long), Long)
        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("TPAL1", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If

        'Variáveis para tratar Check e Combo do Relé 2
        j = 0

        'Pega valor do Combo
        sngValue = fcmbCondAlarme(2).SelectedIndex

        'Verifica se Check está ligado
        If configRele2.CheckState <> Windows.Forms.CheckState.Unchecked Then

            j = 1

        Else

            j = 0

        End If

        'Compõe Byte
        sngValue = CType(sngValue, Long) Or CType(j * CType(&H10, Long), Long)
        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("TPAL2", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "HTAL1"
        'Salva Valor Histerese do Alarme 1
        sngValue = Convert.ToSingle(Math.Round(nUpDowHisterese1.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("HTAL1", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "HTAL2"
        'Salva Valor Histerese do Alarme 2
        sngValue = Convert.ToSingle(Math.Round(nUpDowHisterese2.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("HTAL2", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "T1AL1"
        'Salva Valor Tempo de Espera do Alarme 1
        sngValue = Convert.ToSingle(Math.Round(nUpDowA1TEspera1.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("T1AL1", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "T2AL1"
        'Salva Valor Tempo de Espera do Alarme 1
        sngValue = Convert.ToSingle(Math.Round(nUpDowA1TEspera2.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("T2AL1", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "T1AL2"
        'Salva Valor Tempo de Espera do Alarme 2
        sngValue = Convert.ToSingle(Math.Round(nUpDowA2TEspera1.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("T1AL2", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "T2AL2"
        'Salva Valor Tempo de Espera do Alarme 2
        sngValue = Convert.ToSingle(Math.Round(nUpDowA2TEspera2.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("T2AL2", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Set Point 1"
        'Salva Valor do Alarme Set Point 1
        sngValue = Convert.ToSingle(Math.Round(nUpDowSetPoint1.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("SPAL1", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Set Point 2"
        'Salva Valor do Alarme Set Point 2
        sngValue = Convert.ToSingle(Math.Round(nUpDowSetPoint2.Value, intPDMax))
        If sngValue < 0 Then
            sngValue = 65536 - sngValue * -1
        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("SPAL2", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Frequência máxima de entrada"
        'Salva valor da Frequência máxima de entrada
        sngValue = Convert.ToSingle(nUDEntradaFreqMax.Value)

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("FMXIN", sngValue) <= 0 Then
            ' Frequencies and the filter are written as the control values, with no rounding or
            ' negative encoding.
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Frequência mínima de entrada"
        'Salva valor da Frequência mínima de entrada
        sngValue = Convert.ToSingle(nUDEntradaFreqMin.Value)

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("FMNIN", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

#Region "Filtro de entrada"
        'Salva valor do Filtro de entrada
        sngValue = Convert.ToSingle(nUDFiltroEntrada.Value)

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("FLTIN", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If
#End Region

        ''Salva Função Grid Linearização
        If Not FunBln_SaveDBGridValueLin(intPDMax) Then
            FunBlnSalvarConfigDB_I210 = False
        End If

        ''Salva dados de saída analógica 
        If Not FunblnSaveDBCtrlRetrans(intPDMax) Then
            FunBlnSalvarConfigDB_I210 = False
        End If

        'Salva Temperatura Padrão
        If optTempC.Checked = True Then

            ' Writes 0 for Celsius and 1 otherwise. The load treats any non-zero value as
            ' Fahrenheit.
            sngValue = 0

        Else

            sngValue = 1

        End If

        'Atualiza parâmetro no Banco de Dados
        If Mod_I210.MDBFunInt_UpdateConfigI210("UNTMP", sngValue) <= 0 Then
            FunBlnSalvarConfigDB_I210 = False
        End If

        ' The grid and retransmission saves above only clear the result when they fail, so a
        ' failure recorded before them still reaches this return.
        Return If(FunBlnSalvarConfigDB_I210 = False, False, True)

    End Function

#End Region

    'Atribui um valor para o array de objetos na inicialização (opção de dwl STD Modbus)
    Private Sub frmI210_Config_Load_1(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Replaces the shared download array with a one-element array (index 0) each time the form
        ' loads, discarding whatever it held before.
        ReDim Mod_Comm.gDwlStdModbus(0)
    End Sub

#Region "Funções de Popula Grids"

    ''' <summary>
    ''' Fills 20 rows of the linearization table from LIN_IN_nn and LIN_OUT_nn. Each point uses the
    ''' same 16-bit sign decoding as the form fields and rounds to fintPDecimal, so ENGDP must be
    ''' loaded first. A failed read puts 0 in that cell and is not reported to the caller.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)

        'Variáveis
        Dim sngLinMnemonicOn As Single
        Dim strSQL As String = ""
        Dim strValueIN As String = ""
        Dim strValueOUT As String = ""
        Dim sngValueIN As Single = 0
        Dim sngValueOUT As Single = 0
        Dim intIDEqui As Integer = Nothing
        Dim strNomeEqui As String = ""
        Dim i As Byte


        'Pegando Id e Nome do Equipamento
        Call Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        'Limpa Grid
        dgViewLin.Rows.Clear()


        ' i is a Byte, and the table always has exactly 20 points, numbered from 1.
        For i = 1 To 20

            'Formata os Parametros de Escrita
            If i < 10 Then

                ' Mnemonics are zero-padded to two digits: point 5 reads LIN_IN_05 and point 12
                ' reads LIN_IN_12.
                strValueIN = "LIN_IN_0" & CType(i, String)

            Else

                strValueIN = "LIN_IN_" & CType(i, String)

            End If

            'Busca Parametro Linearização IN
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & strValueIN & "' ;"
            sngValueIN = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            'Verifica Retorno Leitura DB
            If sngValueIN <> -1 Then

                If sngValueIN > 32768 Then

                    sngValueIN = -1 * (65536 - sngValueIN)

                Else

                    Try

                        sngValueIN = sngValueIN

                    Catch ex As Exception

                        sngValueIN = 0

                    End Try

                End If

                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                sngValueIN = Math.Round(sngValueIN, fintPDecimal)
                '*********************************************************************************

            Else

                sngValueIN = 0

            End If

            'Formata os Parametros de Escrita
            If i < 10 Then

                strValueOUT = "LIN_OUT_0" & CType(i, String)

            Else

                strValueOUT = "LIN_OUT_" & CType(i, String)

            End If

            'Busca Parametro Linearização OUT
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = '" & strValueOUT & "' ;"
            sngValueOUT = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            'Verifica Retorno Leitura DB
            If sngValueOUT <> -1 Then

                If sngValueOUT > 32768 Then

                    sngValueOUT = -1 * (65536 - sngValueOUT)

                Else

                    Try

                        sngValueOUT = sngValueOUT

                    Catch ex As Exception

                        sngValueOUT = 0

                    End Try

                End If

                '*********************************************************************************
                'Inserido um formating para quantias de casas decimais acima de 2
                '*********************************************************************************
                sngValueOUT = Math.Round(sngValueOUT, fintPDecimal)
                '*********************************************************************************

            Else

                sngValueOUT = 0

            End If

            ' The numbers become strings through implicit conversion, which uses the current
            ' culture, so the decimal separator shown follows the Windows regional settings.
            Dim row As String() = New String() {i, sngValueIN, sngValueOUT}
            dgViewLin.Rows.Add(row)

        Next

        'Pega valor do Checkbox Habilita Linealização
        '**************************************************************************

        'Retorna valor Mnemonico On/Off
        strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'LINON' ;"
        ' A LINON value of 0 (vbFalse) unchecks the box and any other value checks it. A failed
        ' read leaves the checkbox as it was.
        sngLinMnemonicOn = Mod_DataBase.MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        'Verifica Erro
        '*************************************************************************************************
        If sngLinMnemonicOn <> -1 Then

            'Verifica se Equipamento está On/Off
            If sngLinMnemonicOn = vbFalse Then

                'Desabilita Checkbox
                chkHabilitaLin.Checked = vbFalse

            Else

                'Habilita Checkbox
                chkHabilitaLin.Checked = vbTrue


            End If

        End If

    End Sub

#End Region

#End Region


End Class
