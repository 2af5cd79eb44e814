' Moves XM101 configuration between the local Jet database and the device over Modbus. The upload
' reads every register listed in the equipment's _Modbus table from the device in pages of up to
' 100 with function 3 and stores the raw 16-bit words. Mod_Funbool_UpdateUploadXM101 then copies
' each word into the _Config row with the same Modbus_End, scaling it by the decimal count read
' from the PD01 register. The download walks the writable _Config rows in offset order and writes
' each one with function 6, then sends a closing command carrying the configuration name and
' timestamp. Each routine takes the equipment's table prefix from Sub_GetIDandNomeEqui and shares
' gdbTrab, gbytID, the retry count and the progress form.
Option Strict Off
Option Explicit On


Imports System.Data.SqlClient
Imports System.Data.OleDb

Module Mod_XM101


#Region "Funçoes XM101"

    ''' <summary>
    ''' Second stage of the upload. For each _Modbus row it opens the _Config rows whose Modbus_End
    ''' equals that row's, edits only the first of them, copies the raw word into Valor and then
    ''' rewrites it in place. Returns True unless an exception occurs. In that case both recordsets
    ''' are closed and False is returned, while rows already updated stay updated.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadXM101(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean
        'A mesma função converte passando ponto decimal
        Dim rstRecordUp As DAO.Recordset
        Dim rstRecordEvtUp As DAO.Recordset
        Dim lngEndModUp As Integer
        Dim strSQLMod As String
        Try
            Mod_Funbool_UpdateUploadXM101 = True
            strSQLMod = ""

            lngEndModUp = 0

            rstRecordUp = gdbTrab.OpenRecordset(pstrNome & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rstRecordUp.EOF = False Then

                While rstRecordUp.EOF = False
                    ' A fresh recordset is opened for each _Modbus row and closed further down.
                    ' Modbus_End is concatenated without quotes, so it has to be numeric.
                    rstRecordEvtUp = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config]" & " WHERE Modbus_End = " & rstRecordUp.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If Not rstRecordEvtUp.EOF Then
                        rstRecordEvtUp.Edit()
                        rstRecordEvtUp.Fields("Valor").Value = rstRecordUp.Fields("Valor").Value
                        ' Rows without the decimal flag are not divided. Only the 32768-and-up
                        ' shift below applies to them.
                        If rstRecordEvtUp.Fields("Tempontodecimal").Value Then
                            ' A decimal count of 0 to 3 selects the divisor 1, 10, 100 or 1000.
                            ' Any other pintPontoDecimal leaves the copied raw word unchanged.
                            Select Case pintPontoDecimal
                                Case 0
                                    ' Raw values below 32768 are divided by 10 to the power of
                                    ' pintPontoDecimal, so 1234 with 2 decimals becomes 12.34.
                                    ' Values from 32768 up take the Else branch.
                                    If rstRecordEvtUp.Fields("Valor").Value < 32768 Then
                                        rstRecordEvtUp.Fields("Valor").Value = rstRecordEvtUp.Fields("Valor").Value / 1
                                    Else
                                        ' Words from 32768 up are first turned into a negative
                                        ' scaled number, and the next line shifts them back by
                                        ' 65536. With 0 decimals and a word of 65526: -(65536 -
                                        ' 65526) = -10, then 65536 - 10 = 65526.
                                        rstRecordEvtUp.Fields("Valor").Value = -1 * ((65536 - rstRecordEvtUp.Fields("Valor").Value) / 1)
                                        rstRecordEvtUp.Fields("Valor").Value = 65536 - (rstRecordEvtUp.Fields("Valor").Value * -1)
                                    End If
                                Case 1
                                    If rstRecordEvtUp.Fields("Valor").Value < 32768 Then
                                        rstRecordEvtUp.Fields("Valor").Value = rstRecordEvtUp.Fields("Valor").Value / 10
                                    Else
                                        ' Example with 1 decimal and a word of 65516: (65536 -
                                        ' 65516) / 10 = 2, stored as -2. The next line gives 65536
                                        ' - 2 = 65534.
                                        rstRecordEvtUp.Fields("Valor").Value = -1 * ((65536 - rstRecordEvtUp.Fields("Valor").Value) / 10)
                                        rstRecordEvtUp.Fields("Valor").Value = 65536 - (rstRecordEvtUp.Fields("Valor").Value * -1)
                                    End If
                                Case 2
                                    If rstRecordEvtUp.Fields("Valor").Value < 32768 Then
                                        rstRecordEvtUp.Fields("Valor").Value = rstRecordEvtUp.Fields("Valor").Value / 100
                                    Else
                                        rstRecordEvtUp.Fields("Valor").Value = -1 * ((65536 - rstRecordEvtUp.Fields("Valor").Value) / 100)
                                        rstRecordEvtUp.Fields("Valor").Value = 65536 - (rstRecordEvtUp.Fields("Valor").Value * -1)
                                    End If
                                Case 3
                                    If rstRecordEvtUp.Fields("Valor").Value < 32768 Then
                                        rstRecordEvtUp.Fields("Valor").Value = rstRecordEvtUp.Fields("Valor").Value / 1000
                                    Else
                                        rstRecordEvtUp.Fields("Valor").Value = -1 * ((65536 - rstRecordEvtUp.Fields("Valor").Value) / 1000)
                                        rstRecordEvtUp.Fields("Valor").Value = 65536 - (rstRecordEvtUp.Fields("Valor").Value * -1)
                                    End If
                            End Select
                        Else
                            If rstRecordEvtUp.Fields("Valor").Value < 32768 Then
                                rstRecordEvtUp.Fields("Valor").Value = rstRecordEvtUp.Fields("Valor").Value / 1
                            Else
                                ' Same shift as case 0. A word of 65535 gives -1, then 65536 - 1 =
                                ' 65535.
                                rstRecordEvtUp.Fields("Valor").Value = -1 * (65536 - rstRecordEvtUp.Fields("Valor").Value)
                                rstRecordEvtUp.Fields("Valor").Value = 65536 - (rstRecordEvtUp.Fields("Valor").Value * -1)
                            End If
                        End If
                        rstRecordEvtUp.Update(1)
                    End If
                    ' The _Config recordset is closed whether or not a row matched, before moving
                    ' to the next _Modbus row.
                    rstRecordEvtUp.Close()
                    rstRecordUp.MoveNext()
                End While
            End If
            rstRecordUp.Close()
        Catch ex As Exception
            ' The error itself is not reported here. FunBlnUploadConfigXM101 shows a message when
            ' it receives False.
            Mod_Funbool_UpdateUploadXM101 = False
            Call Sub_FechaRecordset(rstRecordEvtUp)
            Call Sub_FechaRecordset(rstRecordUp)
        End Try
    End Function

    ''' <summary>
    ''' Writes psngValue as text into Valor of the current equipment's _Config row whose Mnemonico
    ''' matches. Returns 1 once the statement runs, even if no row matched, and 0 if building or
    ''' executing it throws.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigXM101(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Dim lngOffset As Integer
        Dim strTabela As String
        Dim ex As Exception

        Try
            lngOffset = 0
            strTabela = ""
            ' Supplies the table prefix in strTabela, which names the _Config table in the
            ' statement below.
            Mod_Comm.Sub_GetIDandNomeEqui(lngOffset, strTabela)

            MDBFunInt_UpdateConfigXM101 = 1
            ' Single quotes in the mnemonic are doubled, so it stays one SQL literal. CStr follows
            ' the current culture, so the decimal separator in the stored text depends on that
            ' culture.
            gdbTrab.Execute("UPDATE [" & strTabela & "_Config] SET Valor = '" & CStr(psngValue) & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex
            ' Any exception, such as a missing table, yields 0.
            MDBFunInt_UpdateConfigXM101 = 0
        End Try
    End Function

#End Region

#Region "Funçoes da FormXM101_Config"

    ''' <summary>
    ''' Download. Sends every _Config row marked Escrita to the device as one write-single-register
    ''' request per row, in ascending Offset, then sends a closing command with the configuration
    ''' name and timestamp. Returns True only after the closing command gets a valid non-exception
    ''' reply. A failed send, a bad CRC, an exception reply or running out of retries shows a
    ''' message, closes the progress form and leaves False. Only RM01, RM02, RL01 and RL02 are
    ''' multiplied back using the PD01 resolution.
    ''' </summary>
    Function FunBln_DownConfigXM101() As Boolean
        'purpose:   Se algum teste não validar o verdadeiro ativo do form, o cursor ampulheta é desativado
        '           e uma nota de erro mostrada. A mesma função convertente passando ponto, só que o valor
        '           fica ampliado, conforme a resolução escolhida 0-3, acrescentando 999 e 000 como certeza do
        '           arredondamento.
        'date:      23-04-04

        'purpose:   Conversao de valores, retira os decimais em certos pontos
        'date:      06/19/05

        'purpose:   Tratamento de valor menor que zero ao gravar no equipamento
        'date:      02/04/06

        Dim blnTestConvert As Boolean
        Dim intID As Integer
        Dim intRx As Integer
        Dim byteContaTR As Short

        Dim strValue As String
        Dim strValuex As String
        Dim strValue2 As String
        Dim strValueModbus As String
        Dim bytSizeDados As Short
        Dim intVerMaior As Integer
        Dim intVerMenor As Integer
        Dim intVerStatus2 As Integer
        Dim bln41Or43 As Boolean
        Dim lngAbsDif As Integer
        Dim lngAbsDif2 As Integer
        Dim lngResult As Integer
        Dim lngResult2 As Integer
        Dim intExp As Integer
        Dim intcont2 As Integer = 0
        Dim intcont As Integer = 0
        Dim intNumRegMod As Integer
        Dim lngAddTab As Long
        Dim rstRecord As DAO.Recordset
        Dim sngResolucaoXM As Single
        Dim sngTempDecimal As Single
        Dim blnTrataRM01_02_RL01_02 As Boolean
        Dim strParteBuffer As String
        Dim strParteBuffer2 As String
        Dim strParteBuffer3 As String
        Dim intQuantRegRepetidos As Integer
        Dim strQueryRepet As String
        Dim strFormatVersionConfig As String
        Dim strDataTimeConfig As String
        Dim strCompare As String
        Dim intIsXM101Config As Integer
        Dim decConvert As Decimal
        On Error GoTo FunBln_DownConfig_Error
        FunBln_DownConfigXM101 = False

        Application.UseWaitCursor = True

        strFormatVersionConfig = ""
        strDataTimeConfig = ""
        strCompare = ""
        intIsXM101Config = 0
        ' strCompare, the name followed by the timestamp, is the payload of the closing command
        ' sent after the loop.
        Call Sub_GetConfigurationNameAndDataTime(strFormatVersionConfig, strDataTimeConfig)
        strCompare = strFormatVersionConfig & strDataTimeConfig

        '*** Pegando o id do equipamento
        intID = 0
        intVerMaior = 0
        intcont2 = 0
        intVerStatus2 = 0
        intNumRegMod = 0

        ' intID is compared with 11 when an exception reply comes back. strValue receives the
        ' table prefix here and is later reused as the reply buffer and as the closing frame.
        Call Sub_GetIDandNomeEqui(intID, strValue)

        intRx = 1

        ' Obtenção do Modbus Config --------------------------------------------
        strValue2 = "SELECT * FROM [" & strValue & "_Config] Where Escrita = " & True & " ORDER BY Offset ASC; "

        '*** Determinar o total de regs solicitados pelo equipamento
        byteContaTR = 0
        ' Moving to the last record makes RecordCount exact. The count sets the progress range,
        ' with one extra step for the closing command because intRx is 1 here.
        rstRecord = gdbTrab.OpenRecordset(strValue2, DAO.RecordsetTypeEnum.dbOpenDynaset)
        lngAddTab = 0
        If rstRecord.EOF = False Then
            rstRecord.MoveLast()
            lngAddTab = rstRecord.RecordCount
            rstRecord.MoveFirst()
        End If
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call Sub_SettingPartProg(1, lngAddTab + intRx)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lngAddTab + intRx

        strValue2 = "SELECT * FROM [" & strValue & "_Config]" & " WHERE Mnemonico = 'PD01' ;"

        ' PD01 holds the decimal count (0 to 3) that selects the multiplier for the four scaled
        ' mnemonics. Any other value leaves them unscaled.
        sngResolucaoXM = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strValue2, "Mnemonico")

        blnTrataRM01_02_RL01_02 = False
        frmMain.sbStatusBar_Panel3.Visible = True

        intcont = 0
        intcont2 = 0
        intExp = 0
        Do While rstRecord.EOF = False

            Call sub_RxTxImg(False)

            intcont += 1
            Call Sub_UpdatePrgBar(intcont, False)
            frmMain.sbStatusBar_Panel3.Value = intcont

            'Offset
            lngAbsDif = rstRecord.Fields("Offset").Value

            'Preparando o DataBuffer
            If IsDBNull(rstRecord.Fields("Valor").Value) = False Then
                ' The default word is the stored value, or 0 for a null. Rows that none of the
                ' branches below rework are sent with this value.
                intExp = rstRecord.Fields("Valor").Value
            Else
                intExp = 0
            End If

            If Not IsDBNull(rstRecord.Fields("Valor").Value) Then
            ' Values below 32768 are positive. RM01, RM02, RL01 and RL02 with the decimal flag are
            ' multiplied by 10 to the power of PD01, so 12.34 with PD01 = 2 becomes 1234. Other
            ' flagged rows keep the default from above.
            If rstRecord.Fields("Valor").Value < 32768 Then
                If rstRecord.Fields("TemPontoDecimal").Value = True Then

                    If rstRecord.Fields("Mnemonico").Value = "RM01" _
                        Or rstRecord.Fields("Mnemonico").Value = "RM02" _
                        Or rstRecord.Fields("Mnemonico").Value = "RL01" _
                        Or rstRecord.Fields("Mnemonico").Value = "RL02" Then

                        Select Case sngResolucaoXM
                            Case 0
                                intExp = rstRecord.Fields("Valor").Value * 1
                            Case 1
                                intExp = rstRecord.Fields("Valor").Value * 10
                            Case 2
                                intExp = rstRecord.Fields("Valor").Value * 100
                            Case 3
                                intExp = rstRecord.Fields("Valor").Value * 1000
                        End Select
                    End If
                Else
                    intExp = rstRecord.Fields("Valor").Value
                End If
            Else
                decConvert = 0
                ' Values from 32768 up become negative first, so 65534 gives -2. Only the four
                ' scaled mnemonics are reworked below; other rows keep the default word.
                decConvert = (65536 - CDbl(rstRecord.Fields("Valor").Value)) * -1

                If rstRecord.Fields("Mnemonico").Value = "RM01" _
                    Or rstRecord.Fields("Mnemonico").Value = "RM02" _
                    Or rstRecord.Fields("Mnemonico").Value = "RL01" _
                    Or rstRecord.Fields("Mnemonico").Value = "RL02" Then

                    If rstRecord.Fields("TemPontoDecimal").Value = True Then
                        Select Case sngResolucaoXM
                            Case 0
                                intExp = CInt(decConvert * 1)
                            Case 1
                                intExp = CInt(decConvert * 10)
                            Case 2
                                intExp = CInt(decConvert * 100)
                            Case 3
                                intExp = CInt(decConvert * 1000)
                        End Select

                        ' Adds 65536 back to get the unsigned word. For 65534 with PD01 = 1: -2,
                        ' then -20, then 65536 - 20 = 65516.
                        intExp = 65536 - (intExp * -1)
                    Else
                        ' Without the decimal flag, the shift simply restores the stored value, so
                        ' -2 goes back to 65534.
                        intExp = CInt(decConvert * 1)
                        intExp = 65536 - (intExp * -1)
                    End If
                End If
            End If
            End If

            strValue2 = ""
            strValueModbus = ""
            ' Function 6 request: device ID, function code, register offset high and low byte,
            ' then value high and low byte. Offset 300 with value 1234 gives 1, 44, 4, 210.
            strParteBuffer = Chr(gbytID) & Chr(6) & Chr(lngAbsDif \ 256) & Chr(lngAbsDif Mod (256)) & Chr(intExp \ 256) & Chr(intExp Mod (256))
            strValue2 = strParteBuffer
            If (rstRecord.Fields("Mnemonico").Value.ToString = "TS01" And (rstRecord.Fields("Valor").Value <= 8)) Then
                blnTrataRM01_02_RL01_02 = True

            End If

            '---------> Trecho que envia pra equipamento ateNumRetrans vezes
            bytSizeDados = 8
            strValue = ""
            ' Makes up to gbytNumRetrans + 1 attempts. A valid reply ends the loop. A failed send,
            ' a bad CRC or an exception reply ends the function. A reply of two bytes or fewer
            ' falls through to the retry check.
            For intRx = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(intRx, strValue2, strValue, bytSizeDados, False, 50) = False Then
                    Call Sub_FechaRecordset(rstRecord)
                    MsgBox(GetStrings((102 + gintLanguage)), MsgBoxStyle.Critical, GetStrings((103 + gintLanguage)))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

                ' DoEvents is called only for connection types numbered below
                ' tipoCONEXAO_ETHERNET.
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strValue)

                If Len(strValue) > 2 Then
                    If MCO_funbool_ComparaCRC(strValue) = True Then
                        ' 134 is function 6 with the exception bit (128) set. Any other function
                        ' byte with a good CRC counts as accepted. The exception code sits in the
                        ' third byte.
                        If Asc(Mid(strValue, 2, 1)) <> 134 Then
                            Exit For
                        ElseIf Asc(Mid(strValue, 2, 1)) = 134 Then
                            If intID = 11 Then
                                ' For equipment ID 11, exception code 6 is reported as the
                                ' configuration being edited by another user. Modbus defines code
                                ' 6 as server device busy.
                                If Asc(Mid(strValue, 3, 1)) = 6 Then
                                    MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)
                                Else
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strValue, 3, 1)) & "", MsgBoxStyle.Information)
                                End If
                            Else
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strValue, 3, 1)) & "", MsgBoxStyle.Information)
                            End If
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Call Sub_FechaRecordset(rstRecord)
                            Exit Function
                        End If
                    Else
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Call Sub_FechaRecordset(rstRecord)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Reached on the last attempt only when its reply was two bytes or shorter, since
                ' every other outcome has already left the loop.
                If intRx > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Call Sub_FechaRecordset(rstRecord)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next intRx

            '<--------- Trecho que envia pra equipamento ateNumRetrans vezes

            'purpose:   Leitura do próximo registro da tabela do banco de dados.
            'date:      13/01/2006
            rstRecord.MoveNext()

        Loop
        Call Sub_FechaRecordset(rstRecord)

        intcont += 1
        Call Sub_UpdatePrgBar((intcont), False)
        frmMain.sbStatusBar_Panel3.Value = intcont

        '<-------- Manda comando para update

        '-------> Trecho que manda pra equipamento até o numero de retrans vezes
        intVerMaior = 0
        intVerMenor = 0
        intVerStatus2 = 0
        bln41Or43 = FunGetFirmwareVersion(intVerMaior, intVerMenor, intVerStatus2)

        ' Firmware 1.3 or later, or any major version above 1, gets a function 16 write. Older
        ' firmware gets a frame made of the ID, the letter A and the raw payload, with a reply
        ' size of 4.
        If intVerMaior > 1 Or (intVerMaior = 1 And intVerMenor >= 3) Then
            ' Function 16 to register address 170, 170: the register count is half the payload
            ' length, followed by the byte count and the payload. A 20-character strCompare gives
            ' count bytes 0 and 10 and a byte count of 20.
            strValue = Chr(gbytID) & Chr(16) & Chr(170) & Chr(170) & Chr(Len(strCompare) / 2 \ 256) & Chr(Len(strCompare) / 2 Mod (256)) & Chr(Len(strCompare)) & strCompare
            ' Comando para fazer update -------------------------
            bytSizeDados = 8
        Else
            strValue = Chr(gbytID) & "A" & strCompare
            ' Comando para fazer update -------------------------
            bytSizeDados = 4
        End If

        lngResult = 0
        strValueModbus = ""
        ' Uses the same retry pattern as the per-register writes, but checks for the exception
        ' forms of functions 65 and 16. No recordset is open at this point.
        For intRx = 1 To gbytNumRetrans + 1
            If MCO_FunboolEnvRecDado(intRx, strValue, strValueModbus, bytSizeDados, False, 0) = False Then
                MsgBox(GetStrings((102 + gintLanguage)), MsgBoxStyle.Critical, GetStrings((103 + gintLanguage)))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strValueModbus)

            If Len(strValueModbus) > 2 Then
                If MCO_funbool_ComparaCRC(strValueModbus) = True Then
                    ' Any valid reply whose function byte is neither 193 nor 144 counts as success.
                    ' 193 is function 65 ("A") and 144 is function 16, each with the exception bit
                    ' set. Such a reply shows its exception code and stops the download.
                    If Asc(Mid(strValueModbus, 2, 1)) <> 193 And Asc(Mid(strValueModbus, 2, 1)) <> 144 Then
                        Exit For
                    ElseIf Asc(Mid(strValueModbus, 2, 1)) = 193 Or Asc(Mid(strValueModbus, 2, 1)) = 144 Then
                        MsgBox(GetStrings((104 + gintLanguage)) & " " & Asc(Mid(strValueModbus, 3, 1)) & Chr(10))
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings((106 + gintLanguage)), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only when every reply was two bytes or shorter.
            If intRx > gbytNumRetrans Then
                MsgBox(GetStrings((99 + gintLanguage)), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next intRx


        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' Success is reached only after the closing command has been acknowledged.
        FunBln_DownConfigXM101 = True
        Application.UseWaitCursor = False

        Exit Function
' Any runtime error in the function lands here. The message is shown, the recordset is closed, the
' UI is reset and the result stays False.
FunBln_DownConfig_Error:

        MsgBox(GetStrings((99 + gintLanguage)))
        Call Sub_FechaRecordset(rstRecord)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' If the XM101 configuration form is open, shows frmXM101_Dwl_Up, closing and reopening it
    ''' when it is already open. It then has the configuration form save its data through
    ''' FunBlnSalvarConfigDB_XM101. Does nothing when the configuration form is not open.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalXM101()
        Dim ofrm As Form
        Dim strformname As String

        For Each ofrm In My.Application.OpenForms
            strformname = ofrm.Name
            If strformname = "frmXM101_Config" Then
                With frmXM101_Config
                    If MGE_CheckIsFormOpened("frmXM101_Dwl_Up") = False Then
                        frmXM101_Dwl_Up.Show()
                    Else
                        frmXM101_Dwl_Up.Close()
                        frmXM101_Dwl_Up.Show()
                    End If
                    Call .FunBlnSalvarConfigDB_XM101()
                End With
                ' Stops at the first match, so the form collection is not enumerated again after
                ' forms were shown or closed.
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Função de rotina Upload de configuração.
    ''' </summary>
    ''' <returns>Boolean.</returns>
    ''' <remarks></remarks>
    Function FunBlnUploadConfigXM101() As Boolean
        'formname:  frmXM101_Config
        'actioname: FunBlnUploadConfig
        'date:      23-04-04

        'purpose:   Conversao de valores,  0=0 / 1=0.0 / 2=0.00 / 3=0.000
        'date:      06/19/05

        'purpose:   Tratamento no campo unsigned
        'date:      15/01/06
        Dim intTatImg As Integer = 0
        ' Upload. Sets up the port, reads every register listed in the _Modbus table from the
        ' device page by page into that table, then converts the words into _Config through
        ' Mod_Funbool_UpdateUploadXM101. Returns True once all pages are read, even if the
        ' conversion step fails, which only shows a message. A send failure, exception reply, bad
        ' CRC or exhausted retries shows a message, logs the buffers and returns False.
        Dim bolExpPar As Boolean
        Dim intID As Integer
        Dim intRx As Integer
        Dim intLin As Integer = 0
        Dim intQtdLin As Integer = 0
        Dim intPosBuffer As Integer = 0
        Dim intTotPages As Integer = 0
        Dim intStartPos As Integer = 0
        Dim intStartPag As Integer = 0
        Dim intPagNum As Integer = 0
        Dim intFract As Integer = 0
        Dim lngAbsDif As Integer
        Dim lngAbsDif2 As Integer
        Dim lngResult As Integer
        Dim lngOffset As Integer
        Dim lngEndMod As Integer
        Dim rstRecord As DAO.Recordset
        Dim rstRecordEvt As DAO.Recordset
        Dim lngNumRegMod As Integer = 0
        Dim lngResolucaoXM101 As Integer = 0
        Dim lngRegInit As Integer = 0
        Dim strRx As String
        Dim strModbus As String
        Dim strSQLEvt As String
        Dim strSQLMod As String
        Dim strPathLocalDb As String
        Dim strValue As String
        Dim bytSizeDados As Short
        Dim strBuffer As String
        Dim sngResolucaoXM As Single
        Dim intResoucao As Integer

        Dim intVerMaior As Integer
        Dim intVerMenor As Integer
        Dim intVerStatus2 As Integer
        Dim bln41Or43 As Boolean
        Dim blnExiste10A As Boolean

        FunBlnUploadConfigXM101 = False
        gblnUpload = True
        ' The parity text decides the port frame: EVEN gives E,8,1, ODD gives O,8,1, and anything
        ' else gives no parity. The comparison ignores case.
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        bolExpPar = False
        strPathLocalDb = ""
        ' When bolExpPar comes back True, strPathLocalDb is shown as the message text and the
        ' upload stops with polling switched off.
        Call MCO_SubChecaPortaCom(bolExpPar, strPathLocalDb)
        If bolExpPar = True Then
            MsgBox(strPathLocalDb, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        Else

            ' Serial connections set the port from the baud rate, the frame and the port number,
            ' and a port-number error aborts with False. Ethernet connects through
            ' sub_ConnectEneth instead.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                Call sub_ConnectEneth()
            End If
            Application.UseWaitCursor = True
            frmPrgBar.Show()
            If MGE_CheckIsFormOpened("frmXM101_Config") = True Then
                frmXM101_Config.Close()
            End If
            Call sub_EnableImg(True)

            frmPrgBar.Show()
            frmPrgBar.imgRXOff.BringToFront()

            frmMain.sbStatusBar_Panel3.Visible = True

            ' Obtenção do Modbus Config --------------------------------------------
            lngOffset = 0
            strValue = ""
            Call Sub_GetIDandNomeEqui(lngOffset, strValue)

            strSQLMod = "SELECT * FROM [" & strValue & "_Modbus]" & " ; "

            ' Only the row count is needed here; the recordset is closed right after.
            rstRecord = gdbTrab.OpenRecordset(strSQLMod, DAO.RecordsetTypeEnum.dbOpenDynaset)
            'Faz a descoberta do numero de registros do banco de dados e numero de páginas necessárias.
            If rstRecord.EOF = False Then
                rstRecord.MoveFirst()
                rstRecord.MoveLast(0)
                lngNumRegMod = rstRecord.RecordCount
                rstRecord.MoveFirst()
            End If
            rstRecord.Close()

            strModbus = ""
            ' Pages hold 100 registers, so 250 rows give 3 pages with 50 in the last. An exact
            ' multiple such as 200 first gives 3 pages and a remainder of 0, which is corrected
            ' below to 2 pages with 100 in the last. An empty table keeps 1 page with a quantity
            ' of 0.
            intTotPages = (lngNumRegMod \ 100) + 1
            intLin = lngNumRegMod Mod 100

            Call Sub_SettingPartProg(2, intTotPages)
            ' Define iníciO e fim da barra de progresso 
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = intTotPages

            frmPrgBar.lblStatus.Text = GetStrings((108 + gintLanguage))

            If intLin = 0 And intTotPages <> 1 Then
                intTotPages = intTotPages - 1
                intLin = 100
            End If

            ' Each page is one function 3 request, retried up to gbytNumRetrans + 1 times.
            For intPagNum = 1 To intTotPages

                '*** PROGRAMAÇÃO POUCO OTIMIZADA-------------------------
                '*** PROGRAMAÇÃO POUCO OTIMIZADA-------------------------
                If intPagNum <= intTotPages - 1 Then
                    ' The start address is (page - 1) * 100 split into high and low bytes, so page
                    ' 4 starts at 300 and is sent as 1 and 44.
                    intStartPag = ((intPagNum - 1) * 100) \ 256
                    intStartPos = ((intPagNum - 1) * 100) Mod 256
                    intFract = 0
                    intQtdLin = 100
                    ' Function 3 request: ID, function code, start high and low, then quantity
                    ' high (intFract, 0 in both branches) and low. The reply size set below is
                    ' quantity * 2 + 5, covering ID, function, byte count, the data and two CRC
                    ' bytes, so 100 registers give 205.
                    strModbus = Chr(gbytID) & Chr(3) & Chr(intStartPag) & Chr(intStartPos) & Chr(intFract) & Chr(intQtdLin)
                Else
                    ' Both branches compute the same start. The last page differs from the others
                    ' only in taking intLin as its quantity.
                    If intTotPages = 1 And intLin <> 0 Then
                        intStartPag = ((intPagNum - 1) * 100) \ 256
                        intStartPos = ((intPagNum - 1) * 100) Mod 256
                    Else
                        intStartPag = ((intPagNum - 1) * 100) \ 256
                        intStartPos = ((intPagNum - 1) * 100) Mod 256
                    End If
                    intFract = 0
                    intQtdLin = intLin
                    strModbus = Chr(gbytID) & Chr(3) & Chr(intStartPag) & Chr(intStartPos) & Chr(intFract) & Chr(intQtdLin)
                End If

                '*** PROGRAMAÇÃO POUCO OTIMIZADA-------------------------
                '*** PROGRAMAÇÃO POUCO OTIMIZADA-------------------------

                'Acrescentado o calculo extra para byteSizeDados
                bytSizeDados = CShort((intFract * 256 + intQtdLin) * 2 + 5)


                ' lngEndMod counts pages for the progress bar. As an Integer local it starts at 0.
                lngEndMod += 1
                Call Sub_UpdatePrgBar(lngEndMod, False)
                frmMain.sbStatusBar_Panel3.Value = lngEndMod

                '*** Comando de solicitação de listo de registros do equipamentoLimitados por numero de retrans-----------------------------
                For intRx = 1 To gbytNumRetrans + 1
                    strRx = ""

                    Call sub_RxTxImg(False)

                    If MCO_FunboolEnvRecDado(CByte(intRx), strModbus, strRx, bytSizeDados, False, 100) = False Then
                        MsgBox(GetStrings((102 + gintLanguage)), MsgBoxStyle.Critical, GetStrings((103 + gintLanguage)))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        Exit Function
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRx)

                    If Len(strRx) > 2 Then
                        If MCO_funbool_ComparaCRC(strRx) = True Then
                            ' 131 is function 3 with the exception bit set. Any other function
                            ' byte with a good CRC is treated as data.
                            If Asc(Mid(strRx, 2, 1)) <> 131 Then
                                '*** Le valores do buffer e coloca no bando de dados
                                lngAbsDif2 = (intPagNum - 1) * 100
                                ' The third byte is the data byte count. The data starts at the
                                ' fourth byte, and the string is cut down to just the data.
                                intResoucao = Asc(Mid(strRx, 3, 1))
                                strRx = Mid(strRx, 4, intResoucao)
                                ' Last offset covered by this page: page 2 with 200 data bytes
                                ' covers offsets 100 to 199.
                                lngAbsDif = lngAbsDif2 + (intResoucao / 2) - 1

                                ' The page's rows are read in offset order and paired with the
                                ' words by position. This relies on the table holding one row per
                                ' offset in the range.
                                strSQLEvt = "SELECT * FROM [" & strValue & "_Modbus]" & " WHERE " & "Offset" & " >= " & lngAbsDif2 & " AND " & "Offset" & " <= " & lngAbsDif & " ORDER BY Offset ASC ;"
                                rstRecord = gdbTrab.OpenRecordset(strSQLEvt, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If rstRecord.EOF = False Then
                                    intPosBuffer = 1
                                    While rstRecord.EOF = False

                                        'Coloqueo condição do Ponte decimal na resolução
                                        rstRecord.Edit()


                                        ' The raw PD01 word becomes the decimal count passed to
                                        ' the conversion after the loop. If PD01 is never read, 0
                                        ' is passed.
                                        If StrComp(rstRecord.Fields("Mnemonico").Value, "PD01", vbTextCompare) = 0 Then
                                            lngResolucaoXM101 = (Asc(Mid(strRx, intPosBuffer, 1)) * 256) + Asc(Mid(strRx, intPosBuffer + 1, 1))
                                        End If

                                        ' Words are big-endian, so bytes 4 and 210 give 1234.
                                        ' Valor receives the raw unsigned word; sign and decimals
                                        ' are handled in Mod_Funbool_UpdateUploadXM101.
                                        lngResult = (Asc(Mid(strRx, intPosBuffer, 1)) * 256) + Asc(Mid(strRx, intPosBuffer + 1, 1))
                                        rstRecord.Fields("Valor").Value = lngResult

                                        intPosBuffer = intPosBuffer + 2
                                        rstRecord.Update(1)
                                        rstRecord.MoveNext()

                                    End While
                                End If

                                rstRecord.Close()
                                ' Once a page is stored, the retry loop for that page ends.
                                Exit For
                                '*** Escreve nova informação no bando de dados

                            Else
                                ' Exception reply: the code from the third byte is shown, the
                                ' request and reply are logged through DebugBin, and the upload
                                ' stops with False.
                                If Asc(Mid(strRx, 2, 1)) = 131 Then
                                    MsgBox((GetStrings((104 + gintLanguage)) & " " & Asc(Mid(strRx, 3, 1)) & Chr(10) & Chr(13) & "Upload de configuração cancelado!"), MsgBoxStyle.Critical, vbNullString)
                                    frmPrgBar.Close()
                                    Application.UseWaitCursor = False
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strModbus))
                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strRx))
                                    Exit Function
                                End If
                            End If
                        Else
                            ' A bad CRC aborts at once without using the remaining retries.
                            MsgBox((GetStrings((106 + gintLanguage)) & Chr(10) & Chr(13) & GetStrings((109 + gintLanguage))), MsgBoxStyle.Critical, vbNullString)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strModbus))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strRx))
                            Exit Function
                        End If
                    End If

                    ' Reached only when every attempt returned two bytes or fewer.
                    If intRx > gbytNumRetrans Then
                        MsgBox((GetStrings((99 + gintLanguage)) & Chr(10) & Chr(13) & GetStrings((109 + gintLanguage))), MsgBoxStyle.Critical, vbNullString)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strModbus))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strRx))

                        Exit Function
                    End If
                Next intRx
                '**** INFORMAÇÕESS TEMPORARIAS-----------------------------------------------------------------
                '*** Comando de solicitação de informação do equipamento--------------------------------------
            Next intPagNum

            ' The conversion uses the PD01 word read above and the same table prefix. A failure
            ' there is reported, but the upload still returns True.
            If Mod_Funbool_UpdateUploadXM101(lngResolucaoXM101, strValue) = False Then
                MsgBox(GetStrings((110 + gintLanguage)), MsgBoxStyle.Critical)
                frmMain.sbStatusBar_Panel3.Visible = False
            End If
            frmMain.stBarLblOnOff.Text = "Offline"
            frmPrgBar.Close()
            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False
            FunBlnUploadConfigXM101 = True
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Looks up the Offset of the current equipment's _Config row with the given mnemonic, using
    ''' its own OleDb connection to Trab.mdb. Returns -1 when Offset is null or when anything
    ''' throws. With no matching row, Read returns False and reading the column throws, so that case
    ''' also gives -1. A null mnemonic is searched as an empty string.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetXM101(ByVal pstrMnemonico As String) As Integer
        Dim ConnectionBD As OleDbConnection
        Dim CommandBD As OleDbCommand
        Dim ReadData As OleDbDataReader
        Dim Tstate As ConnectionState
        Dim lngOffset As Integer
        Dim strTabela As String
        Dim ex As Exception
        Try
            ConnectionBD = New OleDbConnection
            CommandBD = New OleDbCommand
            ConnectionBD.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"


            Tstate = ConnectionBD.State
            If ConnectionBD.State = ConnectionState.Closed Then
                ConnectionBD.Open()
            End If

            lngOffset = 0
            strTabela = ""
            Call Sub_GetIDandNomeEqui(lngOffset, strTabela)

            CommandBD.Connection = ConnectionBD
            CommandBD.CommandText = "SELECT * FROM [" & strTabela & "_Config]" & " WHERE Mnemonico = ?; "
            ' OleDb matches ? placeholders by position, not by the name given. The table name
            ' cannot be a parameter, so it is concatenated in brackets.
            CommandBD.Parameters.AddWithValue("@Mnemonico", If(pstrMnemonico, ""))

            ReadData = CommandBD.ExecuteReader
            ' Only the first matching row is read.
            ReadData.Read()

            If Not IsDBNull(ReadData("Offset")) Then
                MDBFunInt_GetOffsetXM101 = ReadData("Offset")
            Else
                MDBFunInt_GetOffsetXM101 = -1
            End If
            ReadData.Close()
            CommandBD.Dispose()
            ConnectionBD.Dispose()

        Catch ex
            ' Each object is released here only if it was created; the normal path disposes them
            ' above.
            MDBFunInt_GetOffsetXM101 = -1
            If ReadData IsNot Nothing Then ReadData.Close()
            If CommandBD IsNot Nothing Then CommandBD.Dispose()
            If ConnectionBD IsNot Nothing Then ConnectionBD.Dispose()
        End Try

    End Function

#End Region

End Module
