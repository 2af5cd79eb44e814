' Reads the KM710's configuration registers from the device page by page and stores each value in
' the equipment's _Modbus table. FunBlnUploadConfigKM710 prepares the serial or Ethernet link and
' counts the table's rows to size the upload. For each page it builds a read request, sends it
' with retries and writes the two-byte register values into the matching rows by offset. The PDCI
' and PDCO values met along the way go to Mod_Funbool_UpdateUploadKM710 once every page is done. A
' port error, send failure, CRC mismatch, error reply or exhausted retries ends it early,
' returning False.
Option Compare Text

Partial Module Mod_Comm

#Region " Global Variables "

#End Region '============================================================================================================================

#Region " Constants "


	'Mnemotecnico

#End Region '============================================================================================================================

#Region " Functions "

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'' Name   : FunBlnUploadConfigKM710                                                      ''
	''                                                                                       ''
	'' Purpose: To upload the KM710 configuration registers                                  ''
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

	Function FunBlnUploadConfigKM710() As Boolean

		Dim Funbool_UploadconfigKM710_AT As Boolean = False
		Dim lngLoopControl As Integer = 0
		Dim intForCount, intOldOffset, lngTempOffset As Integer
		Dim lngRegsToRead As Integer = 0
		Dim lngRegisterNo As Integer = 0
		Dim lngLoop As Integer
		Dim intNumPagesToPrg, intNumRegsInLastPage As Integer
		Dim dblAuxTempVal, dblAuxBoundLow, dblAuxBoundHigh As Double
		Dim sngValue As Single
		Dim lngTotalLoopCount As Integer = 0
		Dim strTCP_Com_BufferOut As String = String.Empty
		Dim strTCP_Com_BufferIn As String = String.Empty
		Dim strBufOutID, VBIDString As String
		Dim intOldPageFirstReg, intNewPageFirstReg As Integer
		Dim intTempValue, intTempOffset As Integer
		Dim intAuxPos As Integer = 0
		Dim intTempByte As Integer
		Dim rsModbus As DAO.Recordset
		Dim intNumBytesToSend, intCountLoop As Integer
		Dim intFirmwareRev As Integer = 0
		Dim dblWAARev, dblTextileRev, dblPrgRPMRev As Double
		Dim strSQLModbus As String = String.Empty
		Dim strEquipDescription As String = String.Empty
		Dim strSQLSelectvalue As String = String.Empty
		Dim intID, intPDCIValue, intIDCOValue As Integer
		Dim strSelectSQL As String = String.Empty


		' Checks the parity
		If gstrParidade = gcstPar Then
			' Framing string: parity letter E, O or N from gstrParidade, then 8 data bits and 1
			' stop bit; any value other than gcstPar or gcstImpar falls back to no parity.
			gstrConfigPorta = "E,8,1"
		ElseIf gstrParidade = gcstImpar Then
			gstrConfigPorta = "O,8,1"
		Else
			gstrConfigPorta = "N,8,1"
		End If

		' Sets the UPLOAD variable
		FunBlnUploadConfigKM710 = False
		gblnUpload = True

		Funbool_UploadconfigKM710_AT = False
		strSelectSQL = Nothing

		' Checks the COM port avalability 
		MCO_SubChecaPortaCom(Funbool_UploadconfigKM710_AT, strSelectSQL)
		' A True flag after the check means the port can't be used, and the text left in
		' strSelectSQL is the message shown.
		If Funbool_UploadconfigKM710_AT = True Then
			MsgBox(strSelectSQL, MsgBoxStyle.Critical, gcstPrgExcp)
			Application.UseWaitCursor = False
			gblnIsCommPolling.IsCommPoll = False
			Exit Function
		End If

		' Types below tipoCONEXAO_ETHERNET are serial and get baud rate, framing and port number;
		' the Ethernet type connects through sub_ConnectEneth, and no other type is handled.
		If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
			MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
			If gblnErrorPortNumber Then
				gblnIsCommPolling.IsCommPoll = False
				Exit Function
			End If

		ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then

			sub_ConnectEneth()

		End If


		Application.UseWaitCursor = True
		frmPrgBar.Show()

		If MGE_CheckIsFormOpened("frmKM710_ConfigR") Then
			frmKM710_ConfigR.Close()
		End If

		'---Show Rx Tx images
		sub_EnableImg(True)

		'---Show progress meter

		frmPrgBar.Show()

		With frmPrgBar
			.imgRXOff.BringToFront()
		End With
		frmMain.sbStatusBar_Panel3.Visible = True

		intID = 0
		strEquipDescription = ""
		' The equipment description names the table [description]_Modbus that is read here and
		' updated below.
		Sub_GetIDandNomeEqui(intID, strEquipDescription)
		'---Begin to upload data
		strSQLModbus = "SELECT * FROM [" & strEquipDescription & "_Modbus] ; "

		rsModbus = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)

		If Not rsModbus.EOF Then
			' DAO counts only records already visited, so MoveLast is needed before RecordCount
			' gives the full row count; an empty table leaves lngRegsToRead at 0.
			rsModbus.MoveFirst()
			rsModbus.MoveLast(False)
			lngRegsToRead = rsModbus.RecordCount
			rsModbus.MoveFirst()
		End If
		rsModbus.Close()

		strBufOutID = Nothing

		' With P as gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13, pages are rows \ P + 1 and the
		' last page holds the remainder; 2*P+7 rows give 3 pages, the third reading 7 registers.
		intNumPagesToPrg = lngRegsToRead \ gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + 1 'divide by 100 want to know how many pages read
		intNumRegsInLastPage = lngRegsToRead Mod gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 'have remainer value after perform divide by 100

		sub_SettingPartProg(2, intNumPagesToPrg)

		frmMain.sbStatusBar_Panel3.Minimum = 0
		frmMain.sbStatusBar_Panel3.Maximum = intNumPagesToPrg
		frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C5 + gintLanguage)

		' An exact multiple of P would leave an empty extra page, so it is dropped and the last
		' page is full: 2*P rows give 3 pages and remainder 0, corrected to 2 pages with P in the
		' last. With 0 rows, one page of 0 registers remains.
		If intNumRegsInLastPage = 0 And intNumPagesToPrg <> 1 Then
			intNumPagesToPrg = intNumPagesToPrg - 1
			intNumRegsInLastPage = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
		End If
		For intForCount = 1 To intNumPagesToPrg '---Perform read loop until complete
			If intForCount <= (intNumPagesToPrg - 1) Then
				intOldPageFirstReg = (intForCount - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
				intOldOffset = intOldPageFirstReg \ gcstOLXM101_Meter
				lngTempOffset = intOldPageFirstReg Mod gcstOLXM101_Meter
				intTempValue = 0
				intTempByte = gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
				' Request: ID, function code 3, start register split into a high part (\
				' gcstOLXM101_Meter) and low part (Mod), then the count as a zero high character
				' and a low character. A page starts at register (page-1)*P.
				strBufOutID = Chr(gbytID) & Chr(3) & Chr(intOldOffset) & Chr(lngTempOffset) & Chr(intTempValue) & Chr(intTempByte)
			Else
				If intNumPagesToPrg = 1 And intNumRegsInLastPage <> 0 Then
					intNewPageFirstReg = (intForCount - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
					intOldOffset = intNewPageFirstReg \ gcstOLXM101_Meter
					lngTempOffset = intNewPageFirstReg Mod gcstOLXM101_Meter
				Else
					intNewPageFirstReg = (intForCount - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
					intOldOffset = intNewPageFirstReg \ gcstOLXM101_Meter
					lngTempOffset = intNewPageFirstReg Mod gcstOLXM101_Meter
				End If
				' Both branches above give the same start register; the last page differs only in
				' taking its count from intNumRegsInLastPage.
				intTempValue = 0
				intTempByte = intNumRegsInLastPage
				strBufOutID = Chr(gbytID) & Chr(3) & Chr(intOldOffset) & Chr(lngTempOffset) & Chr(intTempValue) & Chr(intTempByte)
			End If
			' Expected reply length: two bytes per register plus five for ID, function, byte count
			' and the two CRC bytes; intTempValue is 0 here, so only intTempByte counts.
			intNumBytesToSend = (intTempValue * gcstOLXM101_Meter + intTempByte) * 2 + 5
			lngTotalLoopCount = lngTotalLoopCount + 1
			Call sub_UpdatePrgBar(lngTotalLoopCount, False)
			frmMain.sbStatusBar_Panel3.Value = lngTotalLoopCount

			' Each page gets gbytNumRetrans + 1 attempts; a good reply leaves through Exit For,
			' while a reply of two characters or fewer falls through to the retry check below.
			For intCountLoop = 1 To gbytNumRetrans + 1 'Loop retransmission
				strTCP_Com_BufferIn = Nothing
				Call sub_RxTxImg(False)
				' A failed send/receive ends the whole upload at once, without further attempts.
				If Not MCO_FunboolEnvRecDado(intCountLoop, strBufOutID, strTCP_Com_BufferIn, intNumBytesToSend, False, gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13) Then
					MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), vbCritical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
					frmPrgBar.Close()
					frmMain.sbStatusBar_Panel3.Visible = False
					Application.UseWaitCursor = False
					Exit Function
				End If
				MCO_Sub_GeraCRC_TCP_Com(strTCP_Com_BufferIn) ' Calculates the CRC of the received buffer
				If Len(strTCP_Com_BufferIn) > 2 Then

					If MCO_funbool_ComparaCRC(strTCP_Com_BufferIn) = True Then

						' The second character is the reply's function byte; when it equals
						' gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 the device sent an error,
						' whose code in the third character is shown below.
						If Asc(Mid(strTCP_Com_BufferIn, 2, 1)) <> gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 Then

							intAuxPos = (intForCount - 1) * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
							' The third character is the data byte count; cutting from the fourth
							' character leaves position 1 at the first register's high byte.
							intTempByte = Asc(Mid(strTCP_Com_BufferIn, 3, 1))
							strTCP_Com_BufferIn = Mid(strTCP_Com_BufferIn, 4, intTempByte)

							' The page covers offsets intAuxPos to intAuxPos + bytes/2 - 1; page 2
							' with 14 data bytes updates offsets P to P+6.
							intTempOffset = intAuxPos + (intTempByte / 2) - 1
							strSQLModbus = "SELECT * FROM [" & strEquipDescription & "_Modbus] WHERE Offset >= " & CStr(intAuxPos) & " AND Offset <= " & CStr(intTempOffset) & " ORDER BY Offset ASC ;"

							rsModbus = gdbTrab.OpenRecordset(strSQLModbus, DAO.RecordsetTypeEnum.dbOpenDynaset)

							If Not rsModbus.EOF Then
								intAuxPos = 1

								' Rows are walked by ascending Offset and each takes the next two
								' characters as high * gcstOLXM101_Meter + low, so gaps in the
								' table's offsets would shift later rows onto the wrong data.
								Do While Not rsModbus.EOF
									rsModbus.Edit()
									' PDCI and PDCO are kept aside, PDCO in intIDCOValue, as well
									' as being stored, for the final update call.
									If StrComp(rsModbus.Fields("Mnemonico").Value, "PDCI", vbTextCompare) = 0 Then
										intPDCIValue = Asc(Mid(strTCP_Com_BufferIn, intAuxPos, 1)) * gcstOLXM101_Meter + Asc(Mid(strTCP_Com_BufferIn, intAuxPos + 1, 1))
									End If
									If StrComp(rsModbus.Fields("Mnemonico").Value, "PDCO", vbTextCompare) = 0 Then
										intIDCOValue = Asc(Mid(strTCP_Com_BufferIn, intAuxPos, 1)) * gcstOLXM101_Meter + Asc(Mid(strTCP_Com_BufferIn, intAuxPos + 1, 1))
									End If
									intTempValue = Asc(Mid(strTCP_Com_BufferIn, intAuxPos, 1)) * gcstOLXM101_Meter + Asc(Mid(strTCP_Com_BufferIn, intAuxPos + 1, 1))
									rsModbus.Fields("Valor").Value = intTempValue

									intAuxPos = intAuxPos + 2
									rsModbus.Update()
									rsModbus.MoveNext()
								Loop

							End If
							rsModbus.Close()
							' Exit For leaves only the retry loop, so the next page follows.
							Exit For


						ElseIf (Asc(Mid(strTCP_Com_BufferIn, 2, 1)) = gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12) Then
							MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strTCP_Com_BufferIn, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", vbCritical, Nothing)
							frmPrgBar.Close()
							Application.UseWaitCursor = False
							frmMain.sbStatusBar_Panel3.Visible = False
							' Both frames are logged in readable form through DebugBin.
							Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufOutID))
							Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTCP_Com_BufferIn))
							Exit Function
						End If
					Else
						' A CRC mismatch ends the upload at once rather than trying again.
						MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C6 + gintLanguage), vbCritical, Nothing)
						frmPrgBar.Close()
						Application.UseWaitCursor = False
						frmMain.sbStatusBar_Panel3.Visible = False
						Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufOutID))
						Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTCP_Com_BufferIn))
						Exit Function
					End If
				End If

				' Reached only when the attempt's reply was two characters or fewer; after the
				' last attempt the upload is abandoned.
				If intCountLoop > gbytNumRetrans Then
					MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C6 + gintLanguage), vbCritical, Nothing)
					frmPrgBar.Close()
					Application.UseWaitCursor = False
					frmMain.sbStatusBar_Panel3.Visible = False
					Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufOutID))
					Mod_SubRegistraLogError("BufferIn: " & DebugBin(strTCP_Com_BufferIn))
					Exit Function
				End If
			Next
		Next

		' Runs once every page has been stored; if it reports failure a message is shown, yet the
		' function still returns True below.
		If Not Mod_Funbool_UpdateUploadKM710(intPDCIValue, intIDCOValue) Then
			MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C7 + gintLanguage), vbCritical, Nothing)
			frmMain.sbStatusBar_Panel3.Visible = False
		End If
		' Shared ending for success and update failure: status shows Offline, progress form
		' closes, wait cursor and status progress bar are hidden.
		frmMain.stBarLblOnOff.Text = "Offline"
		frmPrgBar.Close()
		Application.UseWaitCursor = False
		frmMain.sbStatusBar_Panel3.Visible = False

		FunBlnUploadConfigKM710 = True

	End Function
#End Region '============================================================================================================================

End Module
