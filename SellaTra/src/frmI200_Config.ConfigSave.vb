Option Strict Off
Option Explicit On

Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_I200

Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

#Region "Programador 1"

#Region "Functions"
    Function FunBlnSalvarConfigDB_I200() As Boolean

        Dim Bytes() As Byte

        Dim blnProgSucess As Boolean
        Dim intOff, index As Integer
        Dim bytByte1, bytByte2, bytByte3, bytByte4 As Integer
        Dim bytFirsBytTxt12, bytScndBytTxt12, bytFirsBytTxt34, bytScndBytTxt34, bytFirsBytTxt56, bytScndBytTxt56 As Integer
        Dim sngValueFloat As Single
        Dim strPntDecimal As String
        Dim bytPontoDecimal As Byte
        Dim bytPntDecimal As Integer
        Dim Len_String As Integer
        Dim Nova_String As String
        Dim bytEqInd As Integer
        Dim strNomeEqui As String
        Dim strTextoDisplay As String

        Dim intEstadoCond1, intEstadoCond2, intEstadoTot1, intEstadoTot2, intVal1Tot, intVal2Tot As Integer
        Dim sngValTotSP_Al1, sngValTotSP_Al2 As Single
        Dim strTextoTotSP_Al1, strTextoTotSP_Al2, strCT01, strCT02 As String
        Dim byte0x1234, byte0x5678 As Integer

        blnProgSucess = True
        bytEqInd = 0 ' Passando toda a vez o id do equipamento igual a 0, quando for chamado pelo monitor de comunicação, ará uma chamda sincrona de todos os equipamentos
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(bytEqInd, strNomeEqui)
        ' Verifica qual é tipo de sensor em funcionamento
        sngValueFloat = cmbTipoSensor.SelectedIndex
        ' A return of zero or less marks the save as failed, but the remaining keys are still
        ' written.
        If MDBFunInt_UpdateConfigI200("TS01", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando indicação de ponto decimal
        bytPntDecimal = cmbPontoDecimal.SelectedIndex
        sngValueFloat = bytPntDecimal
        If MDBFunInt_UpdateConfigI200("PD01", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando indicação do Off

        sngValueFloat = System.Math.Round(nUpDowOffSet.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            ' Negative values are stored as a 16-bit two's complement word, so -25 is written as
            ' 65511. The same rule applies to every signed field below, and the grid reader turns
            ' values above 32768 back into negatives.
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("OF01", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando indicação de Ind. Maximo

        sngValueFloat = System.Math.Round(nUpDowIndMax.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("IH01", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando indicação de Ind. Minimo

        sngValueFloat = System.Math.Round(nUpDowIndMin.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("IL01", sngValueFloat) <= 0 Then blnProgSucess = False


        '==== Salvando codigo do Programador 1 para alarme 1 e 2

        ' Salvando alarme 1  (bytfirst byte)

        bytFirsBytTxt12 = 0

        ' Monstando byte que indica condição de alarme 1
        sngValueFloat = fcmbCondAlarme(1).SelectedIndex

        ' Monstando byte que indica condição de alarme 2
        bytFirsBytTxt12 = CByte(fcmbCondAlarme(2).SelectedIndex)
        ' Alarm 2 condition starts at bit 3 and alarm 1 takes the low bits, so an alarm 1 index of
        ' 2 and an alarm 2 index of 3 give 2 Or 24 = 26. CByte below needs the alarm 2 index times
        ' 8 to stay within 255.
        bytFirsBytTxt12 = bytFirsBytTxt12 * 8

        ' Monstando byte que indica condição de alarme 1 e 2
        sngValueFloat = CLng(sngValueFloat) Or CLng(CByte(bytFirsBytTxt12))

        If MDBFunInt_UpdateConfigI200("C101", sngValueFloat) <= 0 Then blnProgSucess = False


        ' Salvando histerese  ------------------------------------------------------------------------------------------------------------------

        ' Salvando histerese 1
        sngValueFloat = System.Math.Round(nUpDowHisterese1.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("H101", sngValueFloat) <= 0 Then blnProgSucess = False

        'Salvando histerese 2
        sngValueFloat = System.Math.Round(nUpDowHisterese2.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("H201", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando Tempo de Espera ------------------------------------------------------------------------------------------------------------

        ' Salvando Tempo de espera 1
        sngValueFloat = System.Math.Round(nUpDowTEspera1.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("T101", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando Tempo de espera 2
        sngValueFloat = System.Math.Round(nUpDowTEspera2.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("T201", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando SetPoint  ------------------------------------------------------------------------------------------------------------------

        ' Salvando SetPoint 1

        sngValueFloat = System.Math.Round(nUpDowSetPoint1.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("S101", sngValueFloat) <= 0 Then blnProgSucess = False

        ' Salvando SetPoint 2
        sngValueFloat = System.Math.Round(nUpDowSetPoint2.Value, bytPntDecimal)
        If sngValueFloat < 0 Then
            sngValueFloat = 65536 - (sngValueFloat * -1)
        End If

        If MDBFunInt_UpdateConfigI200("S201", sngValueFloat) <= 0 Then blnProgSucess = False

        'Salvando Frequencia de entrada
        sngValueFloat = CSng(nUDEntradaFreq.Value)
        If MDBFunInt_UpdateConfigI200("FREQ1", sngValueFloat) <= 0 Then blnProgSucess = False

        'Salvando Configuraçao de Saida

        Dim strSaidaRele_str, strSaidaNPN2_str, strAlarme1_str, strAlarme2_str, strIndLuz_str As String

        Dim intContSaidas, intSaidaRele, intSaidaNPN2, intAlarme1, intAlarme2, intIndLuz As Integer

        Dim intSaidaRele_val, intSaidaNPN2_val, intAlarme1_val, intAlarme2_val, intIndLuz_val As Integer

        Dim intRelTotAlarme1_val, intRelTotAlarme2_val As Integer

        Dim strRelTotAlarme1_str, strRelTotAlarme2_str As String

        strSaidaRele_str = ""
        strSaidaNPN2_str = ""
        strRelTotAlarme1_str = ""
        strRelTotAlarme2_str = ""

        'Inicializando todas as Linhas de cada sensor com "Desligada"
        intContSaidas = 0
        intSaidaRele = 0
        intSaidaNPN2 = 0
        intAlarme1 = 0
        intAlarme2 = 0
        intIndLuz = 0 ' este para o I100

        intRelTotAlarme1_val = 0
        intRelTotAlarme2_val = 0

        ' verificação das configurações das saidas para cada linha
        For intContSaidas = 0 To dgViewSaida.Rows.Count - 1
            ' Cell 1 holds the relay action and cell 2 the NPN2 action. Both are matched
            ' case-insensitively against the texts of the current language.
            strSaidaRele_str = CStr(dgViewSaida.Rows(intContSaidas).Cells(1).Value)
            ' Verificando atuação do rele
            If StrComp(strSaidaRele_str, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                ' Each row overwrites these values, so only the last row reaches MA11. A text that
                ' matches none of the three keeps the value from the previous row.
                intSaidaRele = 0
            ElseIf StrComp(strSaidaRele_str, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                intSaidaRele = 1
            ElseIf StrComp(strSaidaRele_str, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                intSaidaRele = 2
            End If

            ' Verificando atuação do Saida Npn2
            strSaidaNPN2_str = CStr(dgViewSaida.Rows(intContSaidas).Cells(2).Value)
            If StrComp(strSaidaNPN2_str, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                intSaidaNPN2 = 0
            ElseIf StrComp(strSaidaNPN2_str, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                intSaidaNPN2 = 1
            ElseIf StrComp(strSaidaNPN2_str, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
                intSaidaNPN2 = 2
            End If
        Next


        ' If the selected text matches none of the three strings, the value stays 0.
        strRelTotAlarme1_str = CStr(cmbReleTotalizacaoA1.SelectedItem)
        If StrComp(strRelTotAlarme1_str, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme1_val = 0
        ElseIf StrComp(strRelTotAlarme1_str, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme1_val = 1
        ElseIf StrComp(strRelTotAlarme1_str, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme1_val = 2
        End If

        strRelTotAlarme2_str = CStr(cmbReleTotalizacaoA2.SelectedItem)
        If StrComp(strRelTotAlarme2_str, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme2_val = 0
        ElseIf StrComp(strRelTotAlarme2_str, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme2_val = 1
        ElseIf StrComp(strRelTotAlarme2_str, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then 'Faz comparacao textual tendo como base o lenguage selecionado
            intRelTotAlarme2_val = 2
        End If

        ' Each 0..2 value takes two bits: relay in bits 0-1, NPN2 in bits 2-3, totalizer alarm 1
        ' relay in bits 4-5, alarm 2 relay in bits 6-7. Relay 1, NPN2 2 and alarm 2 relay 1 give 1
        ' Or 8 Or 64 = 73.
        sngValueFloat = CLng(intSaidaRele) _
       Or CLng(intSaidaNPN2 * 4) _
      Or CLng(intRelTotAlarme1_val * 16) _
       Or CLng(intRelTotAlarme2_val * 64)

        If MDBFunInt_UpdateConfigI200("MA11", sngValueFloat) <= 0 Then blnProgSucess = False

        'Salvando valor de Filtro de entrada
        sngValueFloat = CSng(nUDFiltroEntrada.Value)
        If MDBFunInt_UpdateConfigI200("IN_FIL", sngValueFloat) <= 0 Then blnProgSucess = False

        'salva linearização ***
        If Not FunBln_SaveDBGridValueLin(bytPntDecimal) Then blnProgSucess = False

        'salva parametros do controle
        'Controle e parametros da retrasnmissão linear esta na função

        If Not FunblnSaveDBCtrlRetrans(bytPntDecimal) Then blnProgSucess = False

        'Salva parametros de totalização 
        If Not FunblnSaveDBTot() Then blnProgSucess = False

        'Salvando texto para display
        strTextoDisplay = txtTextoDisplay.Text
        Len_String = Len(strTextoDisplay)
        ' The text is padded with spaces to five characters, so an empty box saves five spaces.
        ' Text longer than five is not padded, and only its first five characters are written.
        For intOff = 1 To 5 - (Len_String)
            strTextoDisplay = strTextoDisplay + Chr(32)
        Next intOff


        'Salvando texto e ponto decimal 
        bytByte1 = Asc(Mid$(strTextoDisplay, 1, 1))
        bytByte2 = Asc(Mid$(strTextoDisplay, 2, 1))
        bytFirsBytTxt12 = 0

        bytByte1 = bytByte1 * 256
        ' Two characters share one word, the first in the high byte. "AB" gives 65*256 Or 66 =
        ' 16706.
        bytFirsBytTxt12 = bytByte1 Or bytByte2

        If MDBFunInt_UpdateConfigI200("TXT12", bytFirsBytTxt12) <= 0 Then blnProgSucess = False

        bytByte3 = Asc(Mid$(strTextoDisplay, 3, 1))
        bytByte4 = Asc(Mid$(strTextoDisplay, 4, 1))
        bytFirsBytTxt34 = 0

        bytByte3 = bytByte3 * 256
        bytFirsBytTxt34 = bytByte3 Or bytByte4
        If MDBFunInt_UpdateConfigI200("TXT34", bytFirsBytTxt34) <= 0 Then blnProgSucess = False

        bytByte1 = Asc(Mid$(strTextoDisplay, 5, 1))
        bytByte2 = 0
        bytFirsBytTxt56 = 0
        bytByte1 = bytByte1 * 256
        ' The fifth character goes in the high byte, and the low byte of TXT56 is always 0.
        bytFirsBytTxt56 = bytByte1 Or bytByte2
        If MDBFunInt_UpdateConfigI200("TXT56", bytFirsBytTxt56) <= 0 Then blnProgSucess = False

        'Salva configurações do controle de Raiz Quadrada

        If optSQR_Habilita.Checked = True Then
            sngValueFloat = 1
        Else
            sngValueFloat = 0
        End If
        If MDBFunInt_UpdateConfigI200("CRT_RQ", sngValueFloat) <= 0 Then blnProgSucess = False

        'salva Constante da Raiz Quadrada
        sngValueFloat = CSng(nUD_SQR_Fator.Value)
        If MDBFunInt_UpdateConfigI200("RQ_CTN", sngValueFloat) <= 0 Then blnProgSucess = False

        'Salva fator de Raiz Quandrad. Limite Superior e Inferior
        sngValueFloat = CSng(nUDLimiteHi.Value)
        If MDBFunInt_UpdateConfigI200("RQ_LIM_H", sngValueFloat) <= 0 Then blnProgSucess = False

        sngValueFloat = CSng(nUDLimiteLow.Value)
        If MDBFunInt_UpdateConfigI200("RQ_LIM_L", sngValueFloat) <= 0 Then blnProgSucess = False

        'salva a escala de temp
        If optTempC.Checked = True Then
            ' Celsius is saved as 0, and any other choice as 1.
            sngValueFloat = 0
        Else
            sngValueFloat = 1
        End If
        If MDBFunInt_UpdateConfigI200("CRT_TEMP", sngValueFloat) <= 0 Then blnProgSucess = False


        ' Salvando o estado dos Relés de cada totalizador. Relés sem alarme com valor 0 e Relés com alarmes e totalização  com valor 1.

        intEstadoCond1 = 0
        intEstadoCond2 = 0
        intEstadoTot1 = 0
        intEstadoTot2 = 0

        ' Monstando byte que indica condição de Alarme 1, Alarme 2, e Rele totalizador
        sngValueFloat = cmbTotCondAl1.SelectedIndex
        intEstadoCond2 = cmbTotCondAl2.SelectedIndex
        ' Alarm 1 condition takes the low two bits and alarm 2 starts at bit 2, so indexes 1 and 2
        ' give 1 Or 8 = 9. CByte below needs the alarm 2 index times 4 to stay within 255.
        intEstadoCond2 = intEstadoCond2 * 4


        ' Monstando byte a ser enviado
        sngValueFloat = CLng(sngValueFloat) Or CLng(CByte(intEstadoCond2))

        'salvando condição de Alarme e Rele de totalização 
        If MDBFunInt_UpdateConfigI200("CAT1", sngValueFloat) <= 0 Then blnProgSucess = False


        byte0x1234 = 0
        byte0x5678 = 0

        strCT01 = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator

        ' A numeric text is read with the current culture's decimal separator, the rule IsNumeric
        ' uses when the form is closed, so "1,5" under a comma culture gives 1.5. Other text goes
        ' through Val, so an empty box still gives 0.
        sngValTotSP_Al1 = If(IsNumeric(txtTotSP_Al1.Text), CSng(txtTotSP_Al1.Text), Val(txtTotSP_Al1.Text))

        sngValTotSP_Al2 = If(IsNumeric(txtTotSP_Al2.Text), CSng(txtTotSP_Al2.Text), Val(txtTotSP_Al2.Text))

        ' Segregando dado de SP Alarme 1 em um array de 4 posições com dado da convercao de Float para Binário
        Call FunBln_Convert_FloatTo4Bytes(sngValTotSP_Al1, Bytes)

        'Esvaziado variável
        sngValTotSP_Al1 = 0

        'Montando itens para o Set Point do 
        FunBln_Convert_4BytesToFloat(Bytes, sngValTotSP_Al1)

        ' The four bytes of the float are split into two 16-bit words. Bytes 3 and 2 form the word
        ' written to W1, and bytes 1 and 0 the word written to W2.
        byte0x5678 = (Bytes(1) * 256) + Bytes(0)
        byte0x1234 = (Bytes(3) * 256) + Bytes(2)


        ' Writes SPT1_W1 and then SPT1_W2. A failed write sets blnProgSucess to False.
        For index = 1 To 2 'O loop envia os 2 bytes 
            strTextoTotSP_Al1 = ""
            strTextoTotSP_Al1 = "SPT1_W" & index

            intVal1Tot = 0
            If index = 1 Then

                intVal1Tot = byte0x1234
            Else
                intVal1Tot = byte0x5678
            End If

            If MDBFunInt_UpdateConfigI200(strTextoTotSP_Al1, intVal1Tot) <= 0 Then ' Esta funcao atualiza no arquivo de configuração
                blnProgSucess = False
            End If

        Next

        ' Segregando dado de SP Alarme 2 em um array de 4 posições com dado da convercao de Float para Binário
        Call FunBln_Convert_FloatTo4Bytes(sngValTotSP_Al2, Bytes)

        'Esvaziado variável
        byte0x5678 = 0
        byte0x1234 = 0

        ' Same split as for alarm 1: bytes 3 and 2 go to SPT2_W1, bytes 1 and 0 to SPT2_W2.
        byte0x5678 = (Bytes(1) * 256) + Bytes(0)
        byte0x1234 = (Bytes(3) * 256) + Bytes(2)

        For index = 1 To 2 'O loop envia os 2 bytes 
            strTextoTotSP_Al2 = ""
            strTextoTotSP_Al2 = "SPT2_W" & index
            intVal2Tot = 0
            If index = 1 Then
                intVal2Tot = byte0x1234
            Else
                intVal2Tot = byte0x5678
            End If

            If MDBFunInt_UpdateConfigI200(strTextoTotSP_Al2, intVal2Tot) <= 0 Then ' Esta funcao atualiza no arquivo de configuração
                blnProgSucess = False
            End If

        Next

        'Sendo assim, a decisão de gravar ou não os valores 
        If blnProgSucess = False Then GoTo erro:

        FunBlnSalvarConfigDB_I200 = True
        Exit Function
erro:
        FunBlnSalvarConfigDB_I200 = False

    End Function


    Private Sub frmI200_Config_Load_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' ReDim without Preserve leaves the shared array with one empty element each time the form
        ' loads.
        ReDim gDwlStdModbus(0)

    End Sub


    ''' <summary>
    ''' Builds 40 rows, alternating LIN_IN_nn and LIN_OUT_nn for nn = 01..20. Input rows carry the
    ''' indication limits, and output rows carry fixed limits of -30000 and 30000.
    ''' </summary>
    Private Sub Sub_PopulateGridLin(ByVal psngIndMax As Single, ByVal psngIndMin As Single)

        Dim intContLinIn As Byte
        Dim strItemLinIn, strItemLinOut, _
        strQuery As String
        Dim sngValLin As Single
        Dim intIDEquip As Integer
        Dim objDataRowLin(), _
            objDatRowOut() As String
        Dim StrNomeEqui As String

        strQuery = ""
        strItemLinIn = ""
        strItemLinOut = ""
        sngValLin = 0
        intIDEquip = 0
        StrNomeEqui = ""

        'Identificando o ID e o Nome do Equipamento
        Sub_GetIDandNomeEqui(intIDEquip, StrNomeEqui)
        dgViewLin.Rows.Clear()
        ' Mono raises CellValueChanged while rows are added (.NET does not); the fill is not an edit.
        RemoveHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged1

        'Populando o GridLin
        For intContLinIn = 1 To 20
            ' The number is zero-padded to two digits, so mnemonics run LIN_IN_01 through
            ' LIN_IN_20.
            If intContLinIn < 10 Then
                strItemLinIn = "LIN_IN_0" & CStr(intContLinIn)
            Else
                strItemLinIn = "LIN_IN_" & CStr(intContLinIn)
            End If

            ' The equipment name becomes part of the table name, giving [name_Config].
            strQuery = "SELECT * FROM [" & StrNomeEqui & "_Config] WHERE Mnemonico = '" & strItemLinIn & "' ;"

            sngValLin = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
            ' A result of -1 is treated as no stored value, and the cell shows 0.
            If sngValLin <> -1 Then
                ' This reverses the 16-bit storage of negatives: 65511 becomes -25. Exactly 32768
                ' stays positive.
                If sngValLin > 32768 Then
                    sngValLin = -1 * (65536 - sngValLin)

                Else
                    Try
                        sngValLin = sngValLin
                    Catch ex As Exception
                        sngValLin = 0
                    End Try

                End If

                sngValLin = System.Math.Round(sngValLin, fintPDecimal)

            Else
                sngValLin = 0
            End If

            ' Columns are mnemonic, type, value, minimum and maximum. The save routine relies on
            ' cell 0 for the key and cell 2 for the value.
            objDataRowLin = {strItemLinIn, "REAL", CStr(sngValLin), CStr(psngIndMin), CStr(psngIndMax)}
            dgViewLin.Rows.Add(objDataRowLin)


            ' Lida com a saida
            If intContLinIn < 10 Then
                strItemLinOut = "LIN_OUT_0" & CStr(intContLinIn)
            Else
                strItemLinOut = "LIN_OUT_" & CStr(intContLinIn)
            End If

            strQuery = "SELECT * FROM [" & StrNomeEqui & "_Config] WHERE Mnemonico = '" & strItemLinOut & "' ;"

            sngValLin = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValLin <> -1 Then

                If sngValLin > 32768 Then
                    sngValLin = -1 * (65536 - sngValLin)

                Else
                    Try
                        sngValLin = sngValLin
                    Catch ex As Exception
                        sngValLin = 0
                    End Try

                End If

                sngValLin = System.Math.Round(sngValLin, fintPDecimal)

            Else
                sngValLin = 0
            End If

            objDatRowOut = {strItemLinOut, "REAL", CStr(sngValLin), "-30000", "30000"}
            dgViewLin.Rows.Add(objDatRowOut)

        Next
        AddHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged1

        ' CRTLIN left unchanged if no value is found, otherwise any nonzero value checks the box.
        strQuery = "SELECT * FROM [" & StrNomeEqui & "_Config] WHERE Mnemonico = 'CRTLIN' ;"
        sngValLin = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        If sngValLin <> -1 Then
            If sngValLin = 0 Then
                chkHabilitaLin.Checked = False
            Else
                chkHabilitaLin.Checked = True
            End If
        End If

        ' Row 0 is LIN_IN_01, and its value cannot be edited in the grid.
        dgViewLin.Rows(0).Cells("ColValor").ReadOnly = True

    End Sub

    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean

        Dim blnProgSucess As Boolean
        Dim intLinId As Integer
        Dim intFlag As Single
        Dim sngVal, sngValAux As Single
        Dim strItemLin As String
        Dim bytIndice As Byte
        Dim intIDEquip As Integer
        Dim StrNomeEqui As String

        blnProgSucess = True
        strItemLin = ""
        intFlag = 0
        intIDEquip = 0
        intLinId = 0
        StrNomeEqui = ""

        Sub_GetIDandNomeEqui(intIDEquip, StrNomeEqui)

        ' Every grid row is saved under the mnemonic in cell 0. The first failed write returns
        ' False at once, which leaves earlier rows saved and CRTLIN unwritten.
        For bytIndice = 1 To dgViewLin.Rows.Count

            strItemLin = CStr(dgViewLin.Rows(bytIndice - 1).Cells(0).Value)

            sngValAux = CSng(dgViewLin.Rows(bytIndice - 1).Cells(2).Value)

            sngValAux = System.Math.Round(sngValAux, pintPDecimal)

            ' Modificando para permitir numero negativo ******-------------

            If sngValAux < 0 Then
                ' Same two's complement word as the main save, so -25 is stored as 65511.
                sngVal = 65536 - (sngValAux * -1)
            Else
                sngVal = sngValAux
            End If

            If MDBFunInt_UpdateConfigI200(strItemLin, sngVal) <= 0 Then
                blnProgSucess = False
                Exit Function
            End If

        Next

        If chkHabilitaLin.Checked = True Then
            sngVal = 1
        Else
            sngVal = 0
        End If

        If MDBFunInt_UpdateConfigI200("CRTLIN", sngVal) <= 0 Then blnProgSucess = False

        FunBln_SaveDBGridValueLin = blnProgSucess

    End Function

    Private Function FunblnSaveDBTot() As Boolean

        Dim blnProgSucess As Boolean
        Dim intTotalizador, intNumCasDec, intAtuaTecDeslica, intEntDigDeslica As Integer
        Dim sngVal As Single
        Dim strItemTot As String
        Dim bytIndice, bytDatReg As Byte
        Dim intIDEquip As Integer
        Dim StrNomeEqui As String

        blnProgSucess = True
        strItemTot = ""
        intIDEquip = 0
        StrNomeEqui = ""

        Sub_GetIDandNomeEqui(intIDEquip, StrNomeEqui)

        'Pegando info do grid para o banco
        For bytIndice = 1 To dgTot.Rows.Count
            strItemTot = CStr(dgTot.Rows(bytIndice - 1).Cells(0).Value) 'Nomeando item do banco

            sngVal = CSng(dgTot.Rows(bytIndice - 1).Cells(3).Value) 'Pegando valor na celula

            If MDBFunInt_UpdateConfigI200(strItemTot, sngVal) <= 0 Then
                blnProgSucess = False
                Exit Function
            End If
        Next


        '* ****************************************************************************

        intTotalizador = 0

        If optLigaTot.Checked = True Then 'Verficando se esta habilitado
            intTotalizador = 1
        Else
            intTotalizador = 0
        End If

        intNumCasDec = 0


        'Montando informação de Atuação da Tecla e Entrada Digital
        intAtuaTecDeslica = 0  'Inicialisadno o Byte de informação
        intEntDigDeslica = 0 'Inicialsando o byte de informação
        If optAtuaTecDesab.Checked = True Then ' Verficando se esta marcado
            intAtuaTecDeslica = 4
        Else
            intAtuaTecDeslica = 0
        End If

        If optEnDigDesab.Checked = True Then ' verficando se esta marcado
            intEntDigDeslica = 8
        Else
            intEntDigDeslica = 0
        End If

        ' Bit 0 enables the totalizer, bit 2 disables the key and bit 3 disables the digital
        ' input. The decimal count is always 0 here, so it adds nothing. Enabled with the key
        ' disabled gives 1 Or 4 = 5.
        bytDatReg = CLng(intTotalizador) Or CLng(intNumCasDec * 1) Or intAtuaTecDeslica Or intEntDigDeslica
        ' A failed write makes the function return False.
        If MDBFunInt_UpdateConfigI200("TOT_CTRL", bytDatReg) <= 0 Then
            blnProgSucess = False
        End If

        FunblnSaveDBTot = blnProgSucess

    End Function


#End Region

#Region "Comandos"

    Private Sub cmdfechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdfechar.Click

        ' The three checks cover both texts invalid, only the first, and only the second. Focus
        ' goes to the first invalid box, and the form stays open.
        If (Not (IsNumeric(txtTotSP_Al1.Text)) And Not (IsNumeric(txtTotSP_Al2.Text))) Then
            MsgBox("Os valores dos parâmetros Set Point Alarme 1 e Set Point Alarme 2 não são númericos. É necessário alterar estes parâmetros por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
            Exit Sub
        End If

        If Not (IsNumeric(txtTotSP_Al1.Text)) And (IsNumeric(txtTotSP_Al2.Text)) Then
            MsgBox("Valor do parâmetro Set Point Alarme 1 não é númerico. É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al1.Focus()
            txtTotSP_Al1.Show()
            Exit Sub
        End If

        ' Entao txtTotSP_Al1 is numeric but txtTotSP_Al2 is not numeric.
        If (IsNumeric(txtTotSP_Al1.Text)) And Not (IsNumeric(txtTotSP_Al2.Text)) Then
            MsgBox("Valor do parâmetro Set Point Alarme 2 não é númerico. É necessário alterar este parâmetro por um valor correto.", MsgBoxStyle.Exclamation)
            txtTotSP_Al2.Focus()
            txtTotSP_Al2.Show()
            Exit Sub
        End If

        ' The save runs only when both setpoints pass IsNumeric. The form closes afterwards
        ' only when the save succeeds.
        If Not FunBlnSalvarConfigDB_I200() Then
            MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            Exit Sub
        End If


        Me.Close()
    End Sub


#End Region

#Region "Eventos"

    Private Sub cmbTipoSensor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress


        ' Every character typed in the combo is replaced with an empty character.
        eventArgs.KeyChar = ""

    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Dim intTipoSeOld As Integer

        intTipoSeOld = cmbTipoSensor.SelectedIndex

        ' Sensor index 17 renames the totalizer tab to "Contador", and every other index uses
        ' "Totalização". The min and max enabling runs in both branches.
        If intTipoSeOld = 17 Then
            tabTot.Text = "Contador"
            Sub_HabilitaIndMinEIndMax()
        Else
            Sub_HabilitaIndMinEIndMax()
            tabTot.Text = "Totalização"


        End If

        ' The maximum frequency group is enabled only for sensor index 16.
        If intTipoSeOld = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False

        End If

        ' A change is flagged only when the new index differs from the business object's sensor
        ' type and a file is opened or saved.
        If intTipoSeOld <> sObjBussinesI200.GetTipoSensor Then
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

#End Region

#End Region

End Class
