' Reads a device's configuration over Modbus into the working database. It checks and opens the
' serial or Ethernet link, picks the rows of the equipment's "_Modbus" register table, splits them
' into blocks of gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 registers and sends one
' read-holding-registers request (function 3) per block. Each valid reply is written two bytes per
' row into the Valor field in offset order, and a few named registers are also kept aside for the
' equipment's own form-update routine once all blocks are in. The shared
' gblnIsCommPolling.IsCommPoll flag blocks a second concurrent exchange and is cleared on every
' exit after this function sets it. The result is False only after a completed run (copy to
' _Config_Atual, form update, Information row), and True on every early exit, failure and error.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Module Mod_Comm

    Function MCO_FunBoolUpload() As Boolean
        Dim MyMapCmd As Object
        Dim intcntretx As Integer
        Dim intcntretxMain As Integer
        Dim intcont1 As Integer
        Dim errorresult As Boolean
        Dim inttotaloffsetcount As Integer
        Dim intaddresoffsetMSW As Integer
        Dim intaddresoffsetLSW As Integer
        Dim intrecordsetcount As Integer = 0
        ' Holds the rows left over after the full blocks, which is the register count of the last
        ' request; zero means the rows divide evenly.
        Dim intblockscount As Integer = 0
        Dim inttotalblocks As Integer
        Dim bytReg1 As Integer
        Dim bytReg2 As Integer
        Dim strstringtemp As String
        Dim lngvalorrecebido As Integer
        Dim intcntlinemain As Integer
        Dim strstringenvrec As String
        Dim intcntlineaux As Integer
        Dim intposbyte As Integer
        Dim intlastaddress As Integer
        ' These three keep a copy of specific registers picked out during the block loop. They
        ' live for the whole call, so the last match across all blocks wins, and they reach the
        ' form update after the loop.
        Dim inttotalmenimum As Integer
        Dim inttotalmaximum As Integer
        Dim inttotaltemporario As Integer
        Dim intIndex As Short
        Dim strsmdb As String
        Dim strmsgporta As String
        ' Reused first to count the selection and then once per block; the error handler closes
        ' whichever one is open.
        Dim rsModbus As DAO.Recordset
        Dim rsInformation As DAO.Recordset

        intcntretx = 0
        errorresult = False

        inttotalblocks = 0
        intcntlinemain = 0
        intaddresoffsetMSW = 0
        intaddresoffsetLSW = 0
        bytReg1 = 0
        bytReg2 = 0
        inttotaloffsetcount = 0
        intcntlineaux = 0

        intposbyte = 0
        intlastaddress = 0
        lngvalorrecebido = 0
        intcntretxMain = 0
        intcont1 = 0
        inttotaltemporario = 0
        inttotalmenimum = 0
        inttotalmaximum = 0

        strstringenvrec = ""
        strstringtemp = ""
        strsmdb = ""
        strmsgporta = ""

        On Error GoTo ErrorSub

        ' Set before any exit, so every early return (including the busy check below) reports
        ' True; only the end of a complete upload sets False.
        MCO_FunBoolUpload = True

        ' When another exchange already owns the port, the function leaves without touching the
        ' flag, so that owner still clears it.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C4 + gintLanguage), MsgBoxStyle.Information)
            Exit Function
        Else
            gblnIsCommPolling.IsCommPoll = True
        End If

        frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)

        'DEFINIÇÃO DO METODO DE TRANSMISSÃO 
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1" '"EVEN,8,1" 'PARIDADE:EVEN /BIT DE PARIDADE:BIT /BITS STOP:1 BIT 
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1" '"ODD,8,1" 'PARIDADE:ODD /BIT DE PARIDADE:BIT /BITS STOP:1 BIT 
        Else
            gstrConfigPorta = "N,8,1" '"NONE,8,1" 'PARIDADE:NONE /BIT DE PARIDADE:BIT /BITS STOP:1 BIT 
        End If

        errorresult = False

        strmsgporta = Nothing

        ' The check reports through errorresult and strmsgporta, which are read right after the
        ' call; errorresult is cleared first so only this call's outcome counts.
        MCO_SubChecaPortaCom(errorresult, strmsgporta)
        If errorresult = True Then
            MsgBox(strmsgporta, MsgBoxStyle.Critical, MyMapCmd)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If


        ' Connection types below tipoCONEXAO_ETHERNET are set up as a serial port with the baud
        ' rate, the frame settings chosen above and the port number. gblnErrorPortNumber raised by
        ' that setup stops the upload before any progress UI exists, so only the flag needs
        ' resetting.
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, (CShort(Val(gstrNumPortaCom))))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            sub_ConnectEneth()
        End If

        'FORMULARIO DA BARRA DE PROGRESSO
        Application.UseWaitCursor = True
        ' DoEvents lets the wait cursor and status text paint before the blocking exchange starts.
        Application.DoEvents()

        frmPrgBar.Show()
        sub_EnableImg(True)


        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True


        Dim intIDEquipamento As Integer
        Dim strNomeEquipamento As String

        intIDEquipamento = 0
        strNomeEquipamento = ""


        ' Fills both values through its arguments: the ID selects the behaviour below and the name
        ' is the prefix of every table used, e.g. "<name>_Modbus" and "<name>_Config".
        Call Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEquipamento)

        Dim intfirmwareversion As Integer
        Dim intfirmwaresubversion As Integer
        Dim intfirmwaresubversionsign As Integer

        intfirmwareversion = 0
        intfirmwaresubversion = 0
        intfirmwaresubversionsign = 0

        Dim blngetversion As Boolean

        ' The ID decides which rows of <name>_Modbus form the upload, and so how many registers
        ' are requested. IDs not listed get no request at all.
        Select Case intIDEquipamento

            Case 1, 5, 6

                blngetversion = FunGetFirmwareVersion(intfirmwareversion, intfirmwaresubversion, intfirmwaresubversionsign)

                ' Firmware from 2.8 with sub-sign 8 upward keeps the MODR rows; older firmware has
                ' them deleted from the working table, so they drop out of both the count that
                ' sizes the requests and the per-block queries. E.g. 2.8.7 fails all three tests
                ' and deletes, 2.9.0 passes the second and 3.0.0 the first.
                If intfirmwareversion > 2 _
                    Or (intfirmwareversion = 2 And intfirmwaresubversion > 8) _
                    Or (intfirmwareversion = 2 And intfirmwaresubversion = 8 And intfirmwaresubversionsign >= 8) Then

                Else

                    Call gdbTrab.Execute("DELETE * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                         "WHERE Mnemonico = 'MODR'; ")
                End If

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; "

            Case 2

                blngetversion = FunGetFirmwareVersion(intfirmwareversion, intfirmwaresubversion, intfirmwaresubversionsign)

                ' Same rule for the BURNOUT rows with the threshold at 2.6 and sub-sign 3: 2.6.2
                ' deletes them, while 2.6.3 and 2.7.0 keep them.
                If intfirmwareversion > 2 Or _
                            (intfirmwareversion = 2 And intfirmwaresubversion > 6) Or _
                            (intfirmwareversion = 2 And intfirmwaresubversion = 6 And intfirmwaresubversionsign >= 3) Then

                Else

                    Call gdbTrab.Execute("DELETE * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                         "WHERE Mnemonico = 'BURNOUT'; ")
                End If

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; "

            Case 26

                ' ID 26 deletes the BURNOUT rows without reading the firmware version.
                Call gdbTrab.Execute("DELETE * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                         "WHERE Mnemonico = 'BURNOUT'; ")

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; "

            Case 3

            Case 4

                ' ID 4 counts only rows with Mostrar = -1, and its per-block query below keeps the
                ' same filter, so the counted rows are the ones written.
                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Mostrar = -1 ; " 'SELECTED UPLOAD

            Case 10

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; " 'FULL UPLOAD

            Case 11

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; " 'FULL UPLOAD

            Case 12, 13, 14, 15

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] ; " 'FULL UPLOAD

            Case 19, 34

                ' These IDs count only rows with Pertence = -1, while their per-block queries
                ' below select by offset alone, so every row inside a read range gets a value.
                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case 22

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case 24, 25

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case 27

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case 30

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case 31

                strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Pertence = -1; " 'FULL UPLOAD

            Case Else

                ' Undoes the progress form, status panel, polling flag and wait cursor set above;
                ' every later failure repeats this same cleanup before leaving.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Exit Function
        End Select

        ' The recordset is opened only to count rows. MoveLast is needed because a dynaset's
        ' RecordCount reflects only the rows visited so far.
        rsModbus = gdbTrab.OpenRecordset(strsmdb, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsModbus.EOF Then
            rsModbus.MoveFirst()
            rsModbus.MoveLast()
            intrecordsetcount = rsModbus.RecordCount
        End If
        rsModbus.MoveFirst()
        rsModbus.Close()


        strstringtemp = Nothing

        ' inttotalblocks is the number of full blocks plus one, and intblockscount the leftover.
        ' E.g. with a block size of B, 2B+3 rows give 3 blocks, the last asking for 3 registers,
        ' and 3 rows alone give 1 block of 3.
        inttotalblocks = intrecordsetcount \ gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + 1
        intblockscount = intrecordsetcount Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
        Call sub_SettingPartProg(2, inttotalblocks)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = inttotalblocks

        frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C5 + gintLanguage)

        ' When the rows divide evenly, the extra block would read zero registers, so it is
        ' dropped: 2B rows give 2 full blocks. An empty selection never gets here, because
        ' MoveFirst above raises on it.
        If intblockscount = 0 And inttotalblocks <> 1 Then
            inttotalblocks = inttotalblocks - 1
        End If

        For intcntlinemain = 1 To inttotalblocks

            ' Every block but the last asks for a full block. Its start address is (block-1) times
            ' the block size, split into high and low bytes with gcstOLXM101_Meter as the base.
            If intcntlinemain <= inttotalblocks - 1 Then

                intaddresoffsetMSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                intaddresoffsetLSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter

                bytReg1 = 0
                bytReg2 = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                ' Request frame: device ID, function 3, start address high and low, register count
                ' high and low. No CRC is added to the frame at this point.
                strstringtemp = Chr(gbytID) & Chr(3) & Chr(intaddresoffsetMSW) & Chr(intaddresoffsetLSW) & _
                                        Chr(bytReg1) & Chr(bytReg2)

            Else

                If inttotalblocks = 1 And intblockscount <> 0 Then

                    intaddresoffsetMSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intaddresoffsetLSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                Else

                    intaddresoffsetMSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) \ gcstOLXM101_Meter
                    intaddresoffsetLSW = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Mod gcstOLXM101_Meter
                End If

                bytReg1 = 0
                ' The last block asks only for the leftover registers, or a full block when the
                ' rows divide evenly.
                bytReg2 = intblockscount
                If intblockscount = 0 Then bytReg2 = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13

                strstringtemp = Chr(gbytID) & Chr(3) & Chr(intaddresoffsetMSW) & Chr(intaddresoffsetLSW) & _
                                        Chr(bytReg1) & Chr(bytReg2)
            End If

            ' Expected reply length: two bytes per register plus five for ID, function, byte count
            ' and the two CRC bytes. bytReg1 is always 0, so a 3-register block gives 3*2+5 = 11.
            intIndex = (bytReg1 * (gcstOLXM101_Meter) + (bytReg2)) * 2 + 5

            ' Progress advances once per block, not per attempt.
            intcntretxMain = intcntretxMain + 1
            Call Sub_UpdatePrgBar(intcntretxMain, False)

            frmMain.sbStatusBar_Panel3.Value = intcntretxMain

            ' Makes gbytNumRetrans+1 attempts: one send plus gbytNumRetrans retries. Only a reply
            ' of two bytes or fewer leads to another attempt. A CRC mismatch or a device-reported
            ' error ends the upload at once.
            For intcntretx = 1 To gbytNumRetrans + 1

                strstringenvrec = Nothing
                Call sub_RxTxImg(False)
                ' A False return from the send/receive call aborts without retrying. On serial
                ' links DoEvents keeps the UI responsive between attempts.
                If MCO_FunboolEnvRecDado(CByte(intcntretx), strstringtemp, strstringenvrec, intIndex, False, (gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    Exit Function
                Else
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If
                End If

                MCO_Sub_GeraCRC_TCP_Com(strstringenvrec)

                If Len(strstringenvrec) > 2 Then

                    If (MCO_funbool_ComparaCRC(strstringenvrec)) Then

                        ' A second byte equal to gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 is
                        ' treated as an error reported by the device; any other value is read as
                        ' data.
                        If Asc(Mid(strstringenvrec, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then

                            ' First table offset covered by this block, matching the start address
                            ' sent in the request.
                            inttotaloffsetcount = ((intcntlinemain - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13)

                            ' Byte 3 is the data byte count. The string is cut down to the data
                            ' alone, so intposbyte below starts at 1. E.g. block 1 with a count of
                            ' 6 covers offsets 0 to 0+6/2-1 = 2.
                            intcntlineaux = Asc(Mid(strstringenvrec, 3, 1))
                            strstringenvrec = Mid(strstringenvrec, 4, intcntlineaux)
                            intlastaddress = inttotaloffsetcount + (intcntlineaux / 2) - 1

                            ' The range comes from what the device actually returned, so rows past
                            ' a shorter reply are left untouched.
                            Select Case intIDEquipamento

                                Case 1, 5, 6

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 2, 26

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 3

                                Case 4    'CONFIGURAÇÃO MODBUS

                                    ' Also keeps the Mostrar = -1 filter used when counting ID 4's
                                    ' rows.
                                    strsmdb = "SELECT * FROM " & strNomeEquipamento & "_Modbus " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " AND " & _
                                    "Mostrar = -1 " & _
                                    "ORDER BY Offset ASC ;"

                                Case 10

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 11

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 12, 13, 14, 15

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 19, 34

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 22

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 24, 25

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 27

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 30

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                                Case 31

                                    strsmdb = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] " & _
                                    "WHERE Offset >= " & inttotaloffsetcount & " AND " & _
                                    "Offset <= " & intlastaddress & " " & _
                                    "ORDER BY Offset ASC ;"

                            End Select

                            rsModbus = gdbTrab.OpenRecordset(strsmdb, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If Not rsModbus.EOF Then
                                intposbyte = 1
                                ' The n-th row in offset order takes the n-th byte pair. Values
                                ' therefore line up with registers only while the table has
                                ' exactly one row per offset in the range.
                                Do While rsModbus.EOF = False
                                    rsModbus.Edit()

                                    ' Besides storing each value, one or two mnemonics per
                                    ' equipment are copied aside: PDCI and PDCO as minimum and
                                    ' maximum, PDMA as maximum, or ENGDP, PD0 or PD01 as
                                    ' inttotaltemporario. They feed the form update after the
                                    ' loop.
                                    If intIDEquipamento = gcstAsyncOLSendUploadDM310 Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "PDCI", CompareMethod.Text) = 0 Then
                                            inttotalmenimum = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "PDCO", CompareMethod.Text) = 0 Then
                                            inttotalmaximum = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    ElseIf intIDEquipamento = 19 Or intIDEquipamento = gcstAsyncOLSendCalibDM310SpanSAnaTensao Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "PDMA", CompareMethod.Text) = 0 Then
                                            inttotalmaximum = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    ElseIf intIDEquipamento = gcstAsyncOLSendCalibDM310Span88mV Or intIDEquipamento = gcstAsyncOLSendCalibDM310ZeroPT100_350mV Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "ENGDP", CompareMethod.Text) = 0 Then
                                            inttotaltemporario = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    ElseIf intIDEquipamento = 30 Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "ENGDP", CompareMethod.Text) = 0 Then
                                            inttotaltemporario = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    ElseIf intIDEquipamento = gcstAsyncOLSendCalibDM310SpanCorrente_20mA Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "PD0", CompareMethod.Text) = 0 Then
                                            inttotaltemporario = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    ElseIf intIDEquipamento = gcstAsyncOLSendCalibDM310Span44mV Or intIDEquipamento = 25 Then
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "ENGDP", CompareMethod.Text) = 0 Then
                                            inttotaltemporario = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    Else
                                        If StrComp(CStr(rsModbus.Fields("Mnemonico").Value), "PD01", CompareMethod.Text) = 0 Then
                                            inttotaltemporario = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                        End If
                                    End If

                                    ' Registers arrive high byte first: first byte times
                                    ' gcstOLXM101_Meter plus the second byte.
                                    lngvalorrecebido = Asc(Mid(strstringenvrec, intposbyte, 1)) * gcstOLXM101_Meter + Asc(Mid(strstringenvrec, intposbyte + 1, 1))
                                    rsModbus.Fields("Valor").Value = lngvalorrecebido
                                    intposbyte = intposbyte + 2
                                    rsModbus.Update()
                                    rsModbus.MoveNext()
                                Loop
                            End If
                            rsModbus.Close()

                            ' Leaves the retry loop after a good block; the outer loop moves on to
                            ' the next block.
                            Exit For

                        ElseIf Asc(Mid(strstringenvrec, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then
                            ' Shows the reply's third byte next to the message as the error code
                            ' the device reported.
                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strstringenvrec, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)

                            frmPrgBar.Close()

                            Application.UseWaitCursor = False
                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                            frmMain.sbStatusBar_Panel3.Visible = False
                            gblnIsCommPolling.IsCommPoll = False
                            ' These communication failures also call
                            ' MCO_FunBool_AbrirConexao(False, False), which the exits before the
                            ' first request do not.
                            MCO_FunBool_AbrirConexao(False, False)
                            Exit Function
                        End If
                    Else
                        ' A reply that fails the CRC check is not retried; it cancels the whole
                        ' upload.
                        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C6 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()

                        Application.UseWaitCursor = False
                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        MCO_FunBool_AbrirConexao(False, False)
                        Exit Function
                    End If
                End If

                ' Reached only when no attempt got past the length check. After the last attempt
                ' intcntretx equals gbytNumRetrans+1, so e.g. gbytNumRetrans = 2 gives up after
                ' the third short reply.
                If intcntretx > gbytNumRetrans Then
                    MsgBox((GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C6 + gintLanguage)), MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    MCO_FunBool_AbrirConexao(False, False)
                    Exit Function
                End If
            Next
        Next

        'END OF UPLOAD OF THE EQUIPMENTS
        '-UPLOADNAMEEQUIPMENTCONFIGFILE
        If MCO_FunBoolUploadNomeConfigEData() = True Then
            ' A True result from the name/config step is handled as a failure: the table copy,
            ' form update and history row are skipped, and EndOfSub returns True.
            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            frmPrgBar.Close()
            Application.UseWaitCursor = False
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            GoTo EndOfSub
        Else

            'CÓPIA DOS DADOS DO UPLOAD PARA O BANCO DE CONFIGURAÇÕES ATUAIS (backup de segurança para uso de newpoint na construção de alguns formulários)
            Call Mod_DataBase.ModSub_CopiaTabela(strNomeEquipamento & "_Config", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquipamento & "_Config_Atual")

        End If

        'UPDATE DOS DADOS NO FORMULÁRIO
        Select Case intIDEquipamento

            ' Form update per ID using the values captured during the block loop. A failure here
            ' only shows a message and hides the panel; the run still logs its history row and
            ' returns False.
            Case 1, 5, 6

                If Mod_Funbool_UpdateUpload() = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 2, 26

                If Mod_Funbool_UpdateUploadXM210() = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 3

            Case 4

                If Mod_Funbool_UpdateUploadPSM750A() = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 10

                If Mod_I200.Mod_Funbool_UpdateUploadI200(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 11

                ' ID 11 is the only one that passes both the minimum and the maximum captured
                ' above.
                If Mod_Funbool_UpdateUploadKM710(inttotalmenimum, inttotalmaximum) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 12, 13, 14, 15

                If Mod_XM101.Mod_Funbool_UpdateUploadXM101(inttotaltemporario, strNomeEquipamento) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 19, 34

                ' IDs 19 and 34 pass the captured maximum together with the equipment name.
                If Mod_SD3000.Mod_Funbool_UpdateUploadSD3000(inttotalmaximum, strNomeEquipamento) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 22

                If Mod_IM111.Mod_Funbool_UpdateUploadIM111(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 24, 25

                If Mod_XM112.Mod_Funbool_UpdateUploadXM112(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 27

                If Mod_I210.Mod_Funbool_UpdateUploadI210(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 30

                If Mod_XJ102.Mod_Funbool_UpdateUploadXJ102(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

            Case 31

                If Mod_XM152.Mod_Funbool_UpdateUploadXM152(inttotaltemporario) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

        End Select

        'REGISTRO DA VERSÃO E DATA/HORA DO UPLOAD PARA MANTER UM HISTÓRICO

        gintFlagControl = 1

        ' Each completed upload appends one row with the application version parts and the current
        ' time.
        rsInformation = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rsInformation.AddNew()
        rsInformation.Fields("VersionMajor").Value = My.Application.Info.Version.Major
        rsInformation.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
        rsInformation.Fields("VersionBuild").Value = My.Application.Info.Version.Build
        rsInformation.Fields("Revision").Value = My.Application.Info.Version.Revision
        rsInformation.Fields("Data").Value = System.DateTime.Now
        rsInformation.Update()
        rsInformation.Close()

        ' The success path sets the status text to "Online"; the error handler sets "Offline".
        frmMain.stBarLblOnOff.Text = "Online"
        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' False marks a completed upload.
        MCO_FunBoolUpload = False

Exit Function

ErrorSub:

        ' Any runtime error, such as a failed query, lands here. rsModbus is closed through
        ' Sub_FechaRecordset, the UI and polling flag are reset, and control falls through to
        ' EndOfSub with the result still True.
        Call Sub_FechaRecordset(rsModbus)
        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Critical)

        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

EndOfSub:

        Exit Function

    End Function

End Module
