' Saves the SD3000 configuration form to per-mnemonic rows of the equipment's "[name_Config]"
' table in Trab.mdb, and reads some of those rows back into the form. Saving starts in
' FunBlnSalvarConfigDB_SD3000, which the close button calls. It rounds numeric controls to the
' chosen decimal count and stores negatives as 65536 minus their magnitude. It packs combo
' selections into bit fields and branches on the equipment model from Sub_GetIDandNomeEqui before
' writing the linearization grids. Sub_PopulateGridLin and Sub_AtualizaGridAlarmeSD3000 reverse
' that encoding into the grids and relay combos. Changing the decimal-point combo rescales the
' indication limits, value and increment.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each setting through MDBFunInt_UpdateConfigSD3000 and treats a return of zero or less
    ''' as a failed write. A failure only clears the result flag; the remaining settings are still
    ''' written, so a False result can leave some rows updated and others not. PDMA is written first
    ''' because its index is also the rounding digit count for every later numeric field.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_SD3000() As Boolean

        Dim blnretorno As Boolean
        Dim dblAux As Single = 0
        Dim bytLoc As Byte
        Dim intCtrlSD3000 As Integer
        Dim intModeloEquipamento As Integer = 0
        Dim intVersion As Integer = 0
        Dim intYear As Integer = 0
        Dim intPontoDecimal As Integer
        Dim intTotal As Integer = 0
        Dim intAL2TpoEnerg As Integer = 0
        Dim intVarAl1 As Integer = 0
        Dim intVarAl2 As Integer = 0
        Dim intAlm1Manual As Integer = 0
        Dim intAlm2Manual As Integer = 0
        Dim intAl1Auto As Integer = 0
        Dim intAl2Auto As Integer = 0
        Dim nome As String = ""

        blnretorno = True

        ' The model number picks the branch below, and the name builds the table name
        ' "[name_Config]" used for the CTRL lookup.
        Call Sub_GetIDandNomeEqui(intModeloEquipamento, nome)
        ' Version, year and total are used only to decide whether SRET is written in the model
        ' branches.
        FunGetFirmwareVersion(intVersion, intYear, intTotal)

        ' The selected index doubles as the number of decimals: index 2 rounds 12.346 to 12.35
        ' before it is stored.
        intPontoDecimal = cmbPontoDecimal.SelectedIndex
        dblAux = intPontoDecimal
        If MDBFunInt_UpdateConfigSD3000("PDMA", dblAux) <= 0 Then blnretorno = False

        ' Off Set
        dblAux = CSng(Math.Round(nUpDowOffSet.Value, intPontoDecimal))
        ' Negative values are stored in a 16-bit unsigned form, so -5 becomes 65536 - 5 = 65531.
        ' Sub_PopulateGridLin turns stored values above 32768 back into negatives.
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("OSETMA", dblAux) <= 0 Then blnretorno = False

        ' Indicação Máxima
        dblAux = CSng(Math.Round(nUpDowIndMax.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("ENGH", dblAux) <= 0 Then blnretorno = False

        ' Indicação Mínima (Fundo de Escala)
        dblAux = CSng(Math.Round(nUpDowIndMin.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("ENGL", dblAux) <= 0 Then blnretorno = False

        ' Controle Alarme - CAL
        bytLoc = 0
        ' CAL holds alarm 1's condition index in the low nibble and alarm 2's in the high nibble:
        ' indices 3 and 2 give 3 Or 32 = 35.
        dblAux = fcmbCondAlarme(1).SelectedIndex
        bytLoc = fcmbCondAlarme(2).SelectedIndex
        bytLoc = bytLoc * 16
        dblAux = dblAux Or bytLoc
        If MDBFunInt_UpdateConfigSD3000("CAL", dblAux) <= 0 Then blnretorno = False

        ' Histerese 1
        dblAux = CSng(Math.Round(nUpDowHisterese1.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("HAL1", dblAux) <= 0 Then blnretorno = False

        ' Histerese 2
        dblAux = CSng(Math.Round(nUpDowHisterese2.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("HAL2", dblAux) <= 0 Then blnretorno = False

        ' Tempo de Espera 1
        dblAux = CSng(Math.Round(nUpDowTEspera1.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("DAL1", dblAux) <= 0 Then blnretorno = False

        ' SetPoint 1
        dblAux = CSng(Math.Round(nUpDowSetPoint1.Value, intPontoDecimal))
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("SPAL1", dblAux) <= 0 Then blnretorno = False

        ' These parts are reset before the model branches. For a model that is neither 34 nor 19,
        ' only the fields outside the branches are written.
        intVarAl1 = 0
        intAL2TpoEnerg = 0
        intAlm1Manual = 0
        intAlm2Manual = 0
        intAl1Auto = 0
        intAl2Auto = 0

        ' For model 34, DAL2 and SPAL2 take the interval and injection controls instead of the
        ' wait-time-2 and set-point-2 controls used by model 19.
        If intModeloEquipamento = 34 Then
            ' Intervalo
            dblAux = CSng(Math.Round(nUpDownIntervalo.Value, intPontoDecimal))
            If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
            If MDBFunInt_UpdateConfigSD3000("DAL2", dblAux) <= 0 Then blnretorno = False

            ' Injeção
            dblAux = CSng(Math.Round(nUpDownInjec.Value, intPontoDecimal))
            If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
            If MDBFunInt_UpdateConfigSD3000("SPAL2", dblAux) <= 0 Then blnretorno = False

            ' Variavel do Alarme 1
            intVarAl1 = cmbVarAlarm1.SelectedIndex

            ' Tipo de Operacao
            intAL2TpoEnerg = cmbAutoManual.SelectedIndex

            ' CTRLA puts the operation type in bits 4 and up and alarm 1's variable in the low
            ' nibble: operation 1 with variable 2 gives 16 Or 2 = 18.
            dblAux = (intAL2TpoEnerg * 16) Or intVarAl1
            If MDBFunInt_UpdateConfigSD3000("CTRLA", dblAux) <= 0 Then blnretorno = False

            dblAux = CSng(Math.Round(nUpDownTempDescongelar.Value, intPontoDecimal))
            If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
            If MDBFunInt_UpdateConfigSD3000("TMDESC", dblAux) <= 0 Then blnretorno = False

            ' For this model the relay modes are fixed rather than read from the relay combos, so
            ' MASRL is 1 Or (2 * 4) = 9, with both auto fields 0.
            intAlm1Manual = 1
            intAlm2Manual = 2

            ' MASRL layout: bits 0-1 hold alarm 1's relay, bits 2-3 alarm 2's, and bits 4-5 and
            ' 6-7 the two auto fields. Sub_AtualizaGridAlarmeSD3000 decodes the first two.
            dblAux = (intAlm1Manual) Or (intAlm2Manual * 4) Or (intAl1Auto * 16) Or (intAl2Auto * 64)
            If MDBFunInt_UpdateConfigSD3000("MASRL", dblAux) <= 0 Then blnretorno = False

            ' SRET is written only when the version is above 1, or is 1 with year at least 1.
            ' Otherwise the stored SRET row keeps its old value.
            If (intVersion > 1) Or ((intVersion = 1) And (intYear >= 1)) Then
                ' Retanssmissão
                dblAux = trbRetVal.Value
                If MDBFunInt_UpdateConfigSD3000("SRET", dblAux) <= 0 Then blnretorno = False
            End If

        ElseIf intModeloEquipamento = 19 Then
            ' Tempo de Espera 2
            dblAux = CSng(Math.Round(nUpDowTEspera2.Value, intPontoDecimal))
            If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
            If MDBFunInt_UpdateConfigSD3000("DAL2", dblAux) <= 0 Then blnretorno = False

            ' SetPpoint 2
            dblAux = CSng(Math.Round(nUpDowSetPoint2.Value, intPontoDecimal))
            If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
            If MDBFunInt_UpdateConfigSD3000("SPAL2", dblAux) <= 0 Then blnretorno = False

            ' Variavel do Alarme 1
            intVarAl1 = cmbVarAlarm1.SelectedIndex
            ' Variavel do Alarme 2
            intVarAl2 = cmbVarAlarm2.SelectedIndex

            ' Alarm 2's variable moves to the high nibble: variables 1 and 3 give 1 Or 48 = 49.
            intVarAl2 = intVarAl2 * 16
            dblAux = intVarAl1 Or intVarAl2
            If MDBFunInt_UpdateConfigSD3000("CTRLA", dblAux) <= 0 Then blnretorno = False

            ' The relay combo indices are written as they stand. Indices 2 and 1 give MASRL 2 Or 4
            ' = 6.
            intAlm1Manual = cmbAl1Rele.SelectedIndex
            intAlm2Manual = cmbAl2Rele.SelectedIndex

            dblAux = (intAlm1Manual) Or (intAlm2Manual * 4) Or (intAl1Auto * 16) Or (intAl2Auto * 64)
            If MDBFunInt_UpdateConfigSD3000("MASRL", dblAux) <= 0 Then blnretorno = False

            ' Compared with model 34, this gate also admits version 1, year 0 when the total is 24
            ' or more.
            If (intVersion > 1) Or _
                ((intVersion = 1) And (intYear > 0)) Or _
                ((intVersion = 1) And (intYear = 0) And (intTotal >= 24)) Then

                ' Retanssmissão
                dblAux = trbRetVal.Value
                If MDBFunInt_UpdateConfigSD3000("SRET", dblAux) <= 0 Then blnretorno = False

            End If

        End If


        ' CTRL is a read-modify-write. Bit 0 is kept from the stored CTRL row, and bit 1 comes
        ' from the digital output option.
        Dim strSqlComand As String

        ' Função que resgata o Valor para guardar
        strSqlComand = "SELECT * FROM [" & nome & "_Config] WHERE Mnemonico = 'CTRL' ;"

        ' A result of -1 is treated as "not found". In that case intVarAl1 keeps its earlier
        ' value: 0, or the alarm 1 variable index set in a model branch.
        dblAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlComand, "Mnemonico")
        If dblAux <> -1 Then
            intCtrlSD3000 = dblAux And 1
            If intCtrlSD3000 = 0 Then
                intVarAl1 = 0
            Else
                intVarAl1 = 1
            End If
        End If

        ' Tipo de Saida Digital
        If optCtrlLinHabilita.Checked = True Then
            intAL2TpoEnerg = 1
        Else
            intAL2TpoEnerg = 0
        End If
        ' The option moves to bit 1. With the option checked and stored bit 0 set, CTRL becomes 1
        ' Or 2 = 3.
        intAL2TpoEnerg = intAL2TpoEnerg * 2

        dblAux = intVarAl1 Or intAL2TpoEnerg
        If MDBFunInt_UpdateConfigSD3000("CTRL", dblAux) <= 0 Then blnretorno = False

        ' Tipo de Massa
        If optMassaA.Checked = True Then
            dblAux = 0
        Else
            dblAux = 1
        End If
        ' TMASS is 0 when optMassaA is checked and 1 for any other choice.
        If MDBFunInt_UpdateConfigSD3000("TMASS", dblAux) <= 0 Then blnretorno = False

        'Meta em x a %
        dblAux = CSng(nDUMetaXs.Value)
        ' Unlike the fields above, these values are not rounded to the decimal count, but
        ' negatives get the same 65536 encoding.
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("MXS", dblAux) <= 0 Then blnretorno = False

        ' Ponto Vale 1
        dblAux = CSng(nDUDA1.Value)
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("DA1", dblAux) <= 0 Then blnretorno = False

        ' Ponto Vale 2
        dblAux = CSng(nDUDA2.Value)
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("DA2", dblAux) <= 0 Then blnretorno = False

        ' Ponto Vale 4
        dblAux = CSng(nDUDA4.Value)
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("DA4", dblAux) <= 0 Then blnretorno = False

        ' Filtro
        dblAux = CSng(nDUFiltroDefa.Value)
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("FILD", dblAux) <= 0 Then blnretorno = False

        ' Erro
        dblAux = CSng(nDUErroDefa.Value)
        If dblAux < 0 Then dblAux = 65536 - (dblAux * -1)
        If MDBFunInt_UpdateConfigSD3000("ERRD", dblAux) <= 0 Then blnretorno = False

        ' Grava Linearização
        If Not FunBln_SaveDBGridValueLin(intPontoDecimal) Then blnretorno = False

        ' The grid rows and retransmission settings are saved last. Their failures only clear the
        ' result, like the single fields.
        If Not FunblnSaveDBCtrlRetrans(intPontoDecimal) Then blnretorno = False

        ' The main form is flagged as changed only while a file is open or has been saved. This
        ' happens whether or not the writes succeeded.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        If blnretorno = False Then Return False

        Return True

    End Function

#Region "Eventos Parial"

    ''' <summary>
    ''' Resets gDwlStdModbus to a single element, initializes, and fills the controls from storage.
    ''' It then takes tabControle out of the tab strip so that page is not shown.
    ''' </summary>
    Private Sub frmSD3000_Config_Load_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReDim gDwlStdModbus(0)
        Call Sub_InicializaSD3000()
        FunBlnUpdateControlsSD3000()
        tabSD3000.TabPages.Remove(tabControle)
    End Sub

    ''' <summary>
    ''' Shows or hides four items of the XS grid's popup menu. The items are looked up by key, and
    ''' an unknown key gives Nothing from Item, which would fail when Visible is set.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpXS(ByVal pblnControl As Boolean)

        Dim ldlgEhIgual As Integer = 0

        MnuSD3000_AddLineXS.Items.Item("MnuAddLineDownXS").Visible = pblnControl
        MnuSD3000_AddLineXS.Items.Item("MnuAddValorXS").Visible = pblnControl
        MnuSD3000_AddLineXS.Items.Item("MnuDelLineXS").Visible = pblnControl
        MnuSD3000_AddLineXS.Items.Item("MnuOrdenarCrescenteLIN_XS").Visible = pblnControl

    End Sub

    ''' <summary>
    ''' The RS grid's popup has only one item toggled here.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUpRS(ByVal pblnControl As Boolean)

        Dim ldlgEhIgual As Integer = 0

        MnuSD3000_AddLineRS.Items.Item("MnuAddLineDownRS").Visible = pblnControl

    End Sub

    ''' <summary>
    ''' Reads the MASRL row and selects both relay combos from its low four bits. It opens its own
    ''' Jet 4.0 connection to Trab.mdb for this.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeSD3000()

        Dim lcmdComando As OleDbCommand
        Dim lcnnConexao As OleDbConnection
        Dim lrdrReader As OleDbDataReader
        Dim intIntervaloBtnRoller As Integer
        Dim lstrSqlComand As String
        Dim bytLocIDEqui As Byte
        Dim intAddress As Integer = 0
        Dim strAl1Notacao As String = ""
        Dim strAl2Notacao As String = ""
        Dim bytLoc As Byte
        Dim lintAL2TpoEnerg As Integer = 0
        Dim intVarAl1 As Integer = 0
        Dim intVarAl2 As Integer = 0
        Dim intAlm1Manual As Integer = 0
        Dim intAlm2Manual As Integer = 0
        Dim intAl1Auto As Integer = 0
        Dim intAl2Auto As Integer = 0
        Dim strEvento As String = ""
        Dim intOpcao As Integer

        Dim strAlarm As String
        Dim bytReleAlarmes As Byte


        'The connection and command objects to the selected db. from the list
        On Error GoTo ExceptionHandler

        lcnnConexao = New OleDbConnection
        lcmdComando = New OleDbCommand

        lcnnConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

        Dim intEstadoConexao As ConnectionState

        ' The state is captured before Open, so the handler closes the connection only when it was
        ' closed at this point.
        intEstadoConexao = lcnnConexao.State

        If lcnnConexao.State = ConnectionState.Closed Then lcnnConexao.Open()

        lcmdComando.Connection = lcnnConexao

        Call Sub_GetIDandNomeEqui(bytLocIDEqui, strAlarm)

        lstrSqlComand = "SELECT * FROM [" & strAlarm & "_Config] WHERE Mnemonico =  'MASRL' ;"

        lcmdComando.CommandText = lstrSqlComand
        lrdrReader = lcmdComando.ExecuteReader()

        ' The result of Read is not checked. When no MASRL row exists, reading the field raises an
        ' error that jumps to ExceptionHandler.
        lrdrReader.Read()

        If Not IsDBNull((lrdrReader("Valor"))) Then

            bytReleAlarmes = CByte(lrdrReader("Valor"))

            ' Bits 0-1 give alarm 1's relay: a stored 6 gives 6 And 3 = 2 here, and (6 And 12) / 4
            ' = 1 for alarm 2.
            bytLoc = bytReleAlarmes And &H3S
            If bytLoc = 0 Then
                strAlarm = GetStrings(89 + gintLanguage)
            ElseIf bytLoc = 1 Then
                strAlarm = GetStrings(90 + gintLanguage)
            ElseIf bytLoc = 2 Then
                strAlarm = GetStrings(91 + gintLanguage)
            End If

            ' The SelectedIndex setter raises an error for an index beyond the combo's items, and
            ' the handler catches it.
            cmbAl1Rele.SelectedIndex = CInt(bytLoc)

            ' Dividing the masked bits by 4 is exact, since bits 2-3 are multiples of 4, so the
            ' conversion back to Byte loses nothing.
            bytLoc = (bytReleAlarmes And &HCS) / &H4S
            If bytLoc = 0 Then
                strAl2Notacao = GetStrings(89 + gintLanguage)
            ElseIf bytLoc = 1 Then
                strAl2Notacao = GetStrings(90 + gintLanguage)
            ElseIf bytLoc = 2 Then
                strAl2Notacao = GetStrings(91 + gintLanguage)
            End If

            cmbAl2Rele.SelectedIndex = CInt(bytLoc)

        Else
            ' With a NULL value the relay combos keep their current selections.
            strAlarm = GetStrings(89 + gintLanguage)
            strAl2Notacao = GetStrings(89 + gintLanguage)
        End If


        ' The reader, connection and command are closed and disposed only on this success path.
        lrdrReader.Close()

        lcnnConexao.Close()

        lcnnConexao.Dispose()
        lcmdComando.Dispose()

        Exit Sub

ExceptionHandler:

        ' The message box is the only report of the failure. The sub returns without changing the
        ' combos any further.
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)

        If intEstadoConexao = ConnectionState.Closed Then
            lcnnConexao.Close()
        End If

    End Sub

    ''' <summary>
    ''' Fills both linearization grids with 50 rows each, using four lookups per row index. The
    ''' mnemonics are padded to two digits: index 7 reads LINIXS07 and index 12 reads LINIXS12. The
    ''' XS grid gets LINIXS/LINOXS pairs and the RS grid gets LINIRS/LINORS pairs.
    ''' </summary>
    Public Sub Sub_PopulateGridLin()

        Dim intIndex As Byte
        Dim sngVal1 As Single
        Dim sngVal2 As Single
        Dim sngVal3 As Single
        Dim sngVal4 As Single
        Dim sngVal5 As Single
        Dim strSqlComand As String = ""
        Dim strLocCampoXS As String = ""
        Dim strLocCampoYS As String = ""
        Dim strLocCampoXR As String = ""
        Dim strLocCampoYR As String = ""
        Dim intValor As Integer = 0
        Dim strNome As String = ""
        Dim row(2) As String

        sngVal1 = 0
        sngVal2 = 0
        sngVal3 = 0
        sngVal4 = 0
        sngVal5 = 0

        intValor = 0

        Call Sub_GetIDandNomeEqui(intValor, strNome)

        ' Clearing first keeps repeated calls from appending a second set of 50 rows.
        dgViewLinXS.Rows.Clear()
        dgViewLinRS.Rows.Clear()

        For intIndex = 1 To 50S

            If intIndex < 10 Then
                strLocCampoXS = "LINIXS0" & CStr(intIndex)
            Else
                strLocCampoXS = "LINIXS" & CStr(intIndex)
            End If

            strSqlComand = "SELECT * FROM [" & strNome & "_Config] WHERE Mnemonico = '" & strLocCampoXS & "' ;"
            sngVal5 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlComand, "Mnemonico")
            If sngVal5 <> -1 Then
                ' This reverses the save encoding: 65531 becomes -(65536 - 65531) = -5. Exactly
                ' 32768 stays positive, and a missing row (-1) shows as 0.
                If sngVal5 > 32768 Then
                    sngVal5 = -1 * (65536 - sngVal5)
                Else
                    Try
                        sngVal5 = sngVal5
                    Catch ex As Exception
                        sngVal5 = 0
                    End Try
                End If
                sngVal1 = sngVal5
            Else
                sngVal1 = 0
            End If

            If intIndex < 10 Then
                strLocCampoYS = "LINOXS0" & CStr(intIndex)
            Else
                strLocCampoYS = "LINOXS" & CStr(intIndex)
            End If

            strSqlComand = "SELECT * FROM [" & strNome & "_Config] WHERE Mnemonico = '" & strLocCampoYS & "' ;"
            sngVal5 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlComand, "Mnemonico")
            If sngVal5 <> -1 Then
                If sngVal5 > 32768 Then
                    sngVal5 = -1 * (65536 - sngVal5)
                Else
                    Try
                        sngVal5 = sngVal5
                    Catch ex As Exception
                        sngVal5 = 0
                    End Try
                End If
                sngVal2 = sngVal5
            Else
                sngVal2 = 0
            End If

            ' A fresh array is built for each row. Its three entries fill the index, input and
            ' output columns in that order.
            ReDim row(2)
            row(0) = CStr(intIndex)
            row(1) = CStr(sngVal1)
            row(2) = CStr(sngVal2)

            ' Column 0 holds the row's position number. FunBln_SaveDBGridValueLin builds the
            ' mnemonic back from that cell.
            dgViewLinXS.Rows.Add(row)

            If intIndex < 10 Then
                strLocCampoXR = "LINIRS0" & CStr(intIndex)
            Else
                strLocCampoXR = "LINIRS" & CStr(intIndex)
            End If

            strSqlComand = "SELECT * FROM [" & strNome & "_Config] WHERE Mnemonico = '" & strLocCampoXR & "' ;"
            sngVal5 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlComand, "Mnemonico")
            If sngVal5 <> -1 Then
                If sngVal5 > 32768 Then
                    sngVal5 = -1 * (65536 - sngVal5)
                Else
                    Try
                        sngVal5 = sngVal5
                    Catch ex As Exception
                        sngVal5 = 0
                    End Try
                End If
                sngVal3 = sngVal5
            Else
                sngVal3 = 0
            End If

            If intIndex < 10 Then
                strLocCampoYR = "LINORS0" & CStr(intIndex)
            Else
                strLocCampoYR = "LINORS" & CStr(intIndex)
            End If

            strSqlComand = "SELECT * FROM [" & strNome & "_Config] WHERE Mnemonico = '" & strLocCampoYR & "' ;"
            sngVal5 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSqlComand, "Mnemonico")
            If sngVal5 <> -1 Then
                If sngVal5 > 32768 Then
                    sngVal5 = -1 * (65536 - sngVal5)
                Else
                    Try
                        sngVal5 = sngVal5
                    Catch ex As Exception
                        sngVal5 = 0
                    End Try
                End If
                sngVal4 = sngVal5
            Else
                sngVal4 = 0
            End If

            ReDim row(2)
            row(0) = CStr(intIndex)
            row(1) = CStr(sngVal3)
            row(2) = CStr(sngVal4)


            dgViewLinRS.Rows.Add(row)

        Next intIndex

    End Sub

#End Region

#Region "Métodos "
    ''' <summary>
    ''' Writes every row of both grids back under mnemonics built from cell 0. The padding test uses
    ''' the row's position, which matches cell 0 for rows added by Sub_PopulateGridLin.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean

        Dim blnretorno As Boolean = True
        Dim bytGroup As Byte
        Dim bytLine As Byte
        Dim sngValIx As Single
        Dim sngValOx As Single
        Dim sngValIR As Single
        Dim sngValOR As Single
        Dim strLocCampoII As String
        Dim strLocCampoIO As String
        Dim strLocCampoRI As String
        Dim strLocCampoRO As String
        Dim strSqlComand As String = ""
        Dim intValor As Integer = 0
        Dim strNome As String = ""

        Call Sub_GetIDandNomeEqui(intValor, strNome)

        For bytLine = 1 To dgViewLinXS.Rows.Count

            strLocCampoII = ""
            strLocCampoIO = ""

            If bytLine < 10 Then
                strLocCampoII = "LINIXS0" & dgViewLinXS.Rows(bytLine - 1).Cells(0).Value
                strLocCampoIO = "LINOXS0" & dgViewLinXS.Rows(bytLine - 1).Cells(0).Value
            Else
                strLocCampoII = "LINIXS" & dgViewLinXS.Rows(bytLine - 1).Cells(0).Value
                strLocCampoIO = "LINOXS" & dgViewLinXS.Rows(bytLine - 1).Cells(0).Value
            End If

            ' CSng turns an empty (Nothing) cell into 0. Non-numeric text raises an error that is
            ' not caught here.
            sngValIx = CSng(dgViewLinXS.Rows(bytLine - 1).Cells(1).Value)
            sngValOx = CSng(dgViewLinXS.Rows(bytLine - 1).Cells(2).Value)

            ' This uses the same 16-bit encoding as the single fields, so Sub_PopulateGridLin
            ' decodes it back to the negative value.
            If sngValIx < 0 Then sngValIx = 65536 - (sngValIx * -1)
            If MDBFunInt_UpdateConfigSD3000(strLocCampoII, sngValIx) <= 0 Then blnretorno = False

            If sngValOx < 0 Then sngValOx = 65536 - (sngValOx * -1)
            If MDBFunInt_UpdateConfigSD3000(strLocCampoIO, sngValOx) <= 0 Then blnretorno = False
        Next bytLine

        For bytGroup = 1 To dgViewLinRS.Rows.Count

            strLocCampoRI = ""
            strLocCampoRO = ""

            If bytGroup < 10 Then
                strLocCampoRI = "LINIRS0" & dgViewLinRS.Rows(bytGroup - 1).Cells(0).Value
                strLocCampoRO = "LINORS0" & dgViewLinRS.Rows(bytGroup - 1).Cells(0).Value
            Else
                strLocCampoRI = "LINIRS" & dgViewLinRS.Rows(bytGroup - 1).Cells(0).Value
                strLocCampoRO = "LINORS" & dgViewLinRS.Rows(bytGroup - 1).Cells(0).Value
            End If

            sngValIR = CSng(dgViewLinRS.Rows(bytGroup - 1).Cells(1).Value)
            sngValOR = CSng(dgViewLinRS.Rows(bytGroup - 1).Cells(2).Value)

            If sngValIR < 0 Then sngValIR = 65536 - (sngValIR * -1)
            If MDBFunInt_UpdateConfigSD3000(strLocCampoRI, sngValIR) <= 0 Then blnretorno = False

            If sngValOR < 0 Then sngValOR = 65536 - (sngValOR * -1)
            If MDBFunInt_UpdateConfigSD3000(strLocCampoRO, sngValOR) <= 0 Then blnretorno = False
        Next bytGroup

        Return blnretorno

    End Function
#End Region

#Region "Eventos"

    Private Sub cmdfechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdfechar.Click
        ' The result is ignored, so the form closes even when some writes failed.
        Call FunBlnSalvarConfigDB_SD3000() ' Grava todas as configurações no banco de dados
        Me.Close()
    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        ' Setting KeyChar to Chr(0) discards the typed character, so the value can only be changed
        ' from the list.
        eventArgs.KeyChar = Chr(0)
    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Bound to the decimal-point combo so its index, which drives rounding and limits, can only be
    ''' picked from the list.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        eventArgs.KeyChar = Chr(0)
    End Sub


#Region "   Métodos de Teste de Limite"


    ''' <summary>
    ''' Checks column 2 of the XS grid row by row. Odd rows (1-based) must lie within the rounded
    ''' psngMin..psngMax and are otherwise set to psngMin. Even rows get fixed bounds from
    ''' fintPDecimal, which are also written into columns 3 and 4. The warning appears once, after
    ''' the loop, if any row was changed.
    ''' </summary>
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)

        Dim blnErro As Boolean = False

        Dim i As Integer

        Dim sngValorMax As Single
        Dim sngValorMin As Single
        Dim sngValAplic As Single
        Dim sngMinAux As Single
        Dim sngMaxAux As Single
        Dim strAux As String


        ' Rounding both limits to the current decimal count avoids rejecting a value that differs
        ' from a limit only past the shown decimals.
        psngMax = Math.Round(psngMax, fintPDecimal)
        psngMin = Math.Round(psngMin, fintPDecimal)


        For i = 1 To dgViewLinXS.Rows.Count()

            sngValAplic = CSng(dgViewLinXS.Rows(i - 1).Cells(2).Value)
            sngValorMin = CSng(nUpDowIndMin.Value)
            sngValorMax = CSng(nUpDowIndMax.Value)

            If ((i Mod 2) <> 0) Then

                If sngValAplic > psngMax Or sngValAplic < psngMin Then
                    blnErro = True
                    sngValAplic = psngMin
                End If
                ' The flag is set before each cell write. It is reset to False only when an error
                ' was found.
                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows.Item(i - 1).Cells(2).Value = sngValAplic

            Else

                sngMaxAux = CSng(dgViewLinXS.Rows(i - 1).Cells(3).Value)
                sngMinAux = CSng(dgViewLinXS.Rows(i - 1).Cells(4).Value)
                strAux = ""

                ' Here sngMaxAux holds the lower bound and sngMinAux the upper bound. With 2
                ' decimals the range is -300..300. When fintPDecimal is outside 0-3, the bounds
                ' stay as read from columns 3 and 4.
                Select Case fintPDecimal

                    Case 0S
                        sngMaxAux = -30000S
                        sngMinAux = 30000S
                        strAux = ""
                    Case 1S
                        sngMaxAux = -3000S
                        sngMinAux = 3000S
                        strAux = ".0"
                    Case 2S
                        sngMaxAux = -300S
                        sngMinAux = 300S
                        strAux = ".00"
                    Case 3S
                        sngMaxAux = -30S
                        sngMinAux = 30S
                        strAux = ".000"
                End Select

                ' An out-of-range even row is replaced by the lower bound: with 2 decimals, 350
                ' becomes -300.
                If sngValAplic > sngMinAux Or sngValAplic < sngMaxAux Then
                    blnErro = True
                    sngValAplic = sngMaxAux
                End If

                fblnCameFromAjustaMaxMinLin = True
                dgViewLinXS.Rows.Item(i - 1).Cells(3).Value = sngMaxAux
                dgViewLinXS.Rows.Item(i - 1).Cells(4).Value = sngMinAux
                ' Refresh runs after the bound columns are written and before column 2 is set.
                dgViewLinXS.Refresh()
                dgViewLinXS.Rows.Item(i - 1).Cells(2).Value = sngValAplic

            End If
        Next i

        If blnErro = True Then

            fblnCameFromAjustaMaxMinLin = False

            MsgBox(GetStrings(522 + gintLanguage), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

        End If

    End Sub

#End Region
    ''' <summary>
    ''' Sets both indication controls to a range of ±30000 / 10^d with an increment of 10^-d. Index
    ''' 2, for example, gives -300..300 in steps of 0.01. Any error is caught and dropped, leaving
    ''' whatever properties were already set.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged

        Dim strMnemonicoTemp As String = ""
        Dim intExpoente As Integer = 0
        Dim intMaxAux As Integer = 30000
        Dim intMinAux As Integer = -30000
        Dim sngIncremento As Single = 0
        Dim intIdEqui As Integer = 0
        Dim strNome As String = ""
        Dim intCtrlSD3000 As Integer = 0
        Dim intVarAl1 As Integer = 0
        Dim intDecimalCtrl As Integer = 0
        Dim intExpoenteAnt As Integer = 1
        Dim decValor As Decimal = 0

        Call Sub_GetIDandNomeEqui(intIdEqui, strNome)


        Try


        Select Case cmbPontoDecimal.SelectedIndex

            Case 0S
                    intExpoente = 1S
                    ' The division gives a Double that is stored back in an Integer. The results
                    ' are exact: 30000 / 1000 = 30.
                    intMaxAux = intMaxAux / intExpoente
                    intMinAux = intMinAux / intExpoente
                    sngIncremento = 1 / intExpoente
                    intDecimalCtrl = 0S
            Case 1S
                    intExpoente = 10
                    intMaxAux = intMaxAux / intExpoente
                    intMinAux = intMinAux / intExpoente
                    sngIncremento = 1 / intExpoente
                    intDecimalCtrl = 1S
            Case 2S
                    intExpoente = 100
                    intMaxAux = intMaxAux / intExpoente
                    intMinAux = intMinAux / intExpoente
                    sngIncremento = 1 / intExpoente
                    intDecimalCtrl = 2S
            Case 3S
                    intExpoente = 1000S
                    intMaxAux = intMaxAux / intExpoente
                    intMinAux = intMinAux / intExpoente
                    sngIncremento = 1 / intExpoente
                    intDecimalCtrl = 3S

        End Select

        ' The current value is rescaled from the decimals the controls still show to the new ones,
        ' e.g. 5 at none becomes 0.05 at two and 5 again at none. The new limits are set first;
        ' as the value was inside the old ones (30000 / 10^old), the rescaled value is inside them.
        intExpoenteAnt = CInt(10 ^ nUpDowIndMax.DecimalPlaces)
        ' The old exponent is read once, before DecimalPlaces changes at the next lines. The
        ' minimum control is therefore rescaled by the same old factor, which assumes both
        ' controls showed the same decimals.
        decValor = nUpDowIndMax.Value * intExpoenteAnt / intExpoente
        nUpDowIndMax.Increment = sngIncremento
            nUpDowIndMax.DecimalPlaces = intDecimalCtrl
        nUpDowIndMax.Maximum = CDec(intMaxAux)
        nUpDowIndMax.Minimum = CDec(intMinAux)
        nUpDowIndMax.Value = decValor

        decValor = nUpDowIndMin.Value * intExpoenteAnt / intExpoente
        nUpDowIndMin.Increment = sngIncremento
            nUpDowIndMin.DecimalPlaces = intDecimalCtrl
        nUpDowIndMin.Maximum = CDec(intMaxAux)
        nUpDowIndMin.Minimum = CDec(intMinAux)
        nUpDowIndMin.Value = decValor

        ' A decimal change counts as a file modification only while a file is open or has been
        ' saved.
        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then frmMain.Sub_IndicarMudanca(True)

        Catch ex As Exception

        End Try


    End Sub

#End Region

End Class
