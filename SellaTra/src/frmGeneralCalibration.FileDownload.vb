' Handles the calibration form's device commands and the loading and transfer of a calibration
' file. Most button handlers follow one pattern: they refuse while polling is active, and when the
' online bit is set they grow the shared gAsyncCmmdSend array by one slot. They fill that slot
' with a byte frame, a timeout of 1000 and a command index. cmdAbrir_Click reads a .dmc file of
' hex text into fstrDwlFileDefaultDM, stores one decoded string per line, and enables cmdDownload.
' FunBln_DwlDefaultFile later walks that array in order, passing each line to
' MCO_FunboolEnvRecDado with a record type. It then checks each reply's CRC and response code,
' stops at the first failure, and keeps both progress displays in step.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Queues an eight-character calibration frame: the device ID, "@", the password high and low
	''' bytes, the byte 18, the sub-code 6 and two null characters. Nothing is queued when offline.
	''' </summary>
	Private Sub cmdCorrPT100mAC7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrPT100mAC7.Click
		Dim NumElmts As Long
		Dim varElemento As Single
		Dim Buffer As String
		Dim StrBuff As String
		
		NumElmts = 0
		Buffer = ""
		
		' While polling is active, the handler only shows message 133 and queues nothing. The
		' message index is offset by gintLanguage to pick the language.
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		' And is a bitwise test here: the branch runs when gintOnLineStatus shares any set bit
		' with gcstOnlineState, because any nonzero result converts to True.
		If gintOnLineStatus And gcstOnlineState Then
			' The new slot index is one past the current upper bound, so ReDim Preserve appends
			' without overwriting queued entries. An array with upper bound 2 gets its new entry
			' at index 3.
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			varElemento = 0
			StrBuff = CStr(vbNullChar) & CStr(vbNullChar)
			' The password is split by integer division and Mod 256 into two bytes. For example, a
			' value of 1234 gives Chr(4) then Chr(210).
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(6) & StrBuff
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC7
			
		End If
	End Sub
	
	''' <summary>
	''' Same frame and flow as cmdCorrPT100mAC7_Click, with sub-code 7 and its own command index.
	''' </summary>
	Private Sub cmdCorrPT100mAC8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrPT100mAC8.Click
		Dim NumElmts As Long
		Dim varElemento As Single
		Dim Buffer As String
		Dim StrBuff As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		If gintOnLineStatus And gcstOnlineState Then
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			varElemento = 0
			StrBuff = CStr(vbNullChar) & CStr(vbNullChar)
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(7) & StrBuff
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC8
			
		End If
	End Sub
	
	''' <summary>
	''' Same frame and flow as cmdCorrPT100mAC7_Click, with sub-code 8 and its own command index.
	''' </summary>
	Private Sub cmdCorrPT100mAC9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrPT100mAC9.Click
		Dim NumElmts As Long
		Dim varElemento As Single
		Dim Buffer As String
		Dim StrBuff As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		If gintOnLineStatus And gcstOnlineState Then
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			varElemento = 0
			StrBuff = CStr(vbNullChar) & CStr(vbNullChar)
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(8) & StrBuff
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC9
			
		End If
	End Sub
	
	''' <summary>
	''' Same frame and flow as cmdCorrPT100mAC7_Click, with sub-code 9 and its own command index.
	''' </summary>
	Private Sub cmdCorrPT100mAC10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrPT100mAC10.Click
		Dim NumElmts As Long
		Dim varElemento As Single
		Dim Buffer As String
		Dim StrBuff As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		If gintOnLineStatus And gcstOnlineState Then
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			varElemento = 0
			StrBuff = CStr(vbNullChar) & CStr(vbNullChar)
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(9) & StrBuff
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC10
			
		End If
	End Sub
	
	''' <summary>
	''' Queues a frame with function byte 7 followed by three zero bytes instead of a sub-code and
	''' two nulls. The frame length stays at eight characters.
	''' </summary>
	Private Sub cmdSpan10V_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpan10V.Click
		Dim NumElmts As Long
		Dim Buffer As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		
		If gintOnLineStatus And gcstOnlineState Then
			' monta msg
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310Span10V
			
		End If
	End Sub
	
	Private Sub gbEscalaPT100350mV_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbEscalaPT100350mV.Enter
	End Sub
	
	''' <summary>
	''' Has no Handles clause, so this declaration alone does not attach it to any control event.
	''' </summary>
	Private Sub gbSpanSAnaCorr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	Private Sub gbCalibracao_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles gbCalibracao.Enter
	End Sub
	
	''' <summary>
	''' Queues a two-character frame with only the device ID and byte 17, without the "@" marker or
	''' password bytes used by the calibration commands.
	''' </summary>
	Private Sub cmdLerSerial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLerSerial.Click
		Dim NumElmts As Long
		Dim Buffer As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		
		If gintOnLineStatus And gcstOnlineState Then
			' monta msg
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			Buffer = Chr(gbytID) & Chr(17) '17 decimal "11" ler parametros DL
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendcmd11
		End If
		
	End Sub
	
	Private Sub cmdTensaoRefAD_CursorChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged
		
	End Sub
	
	Private Sub Label7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCriadoEm.Click
	End Sub
	
	''' <summary>
	''' Lets the user pick a .dmc file, shows its access, creation and write times and its size, and
	''' decodes each text line from hex pairs into characters. The result goes into
	''' fstrDwlFileDefaultDM. Any exception closes the file, clears the array and path, disables
	''' download and shows the exception message.
	''' </summary>
	Private Sub cmdAbrir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbrir.Click
		Dim z As String
		Dim NomeArquivo As String
		Dim openDwlFile As New OpenFileDialog
		Dim FileNumberBin As Short
		Dim AuxBin As String
		Dim ReadLastStrBin As String
		Dim StrHex As String
		Dim StrAscii As String
		Dim AuxHexHL As Short
		Dim AuxHexHH As Short
		Dim k As Integer
		Dim TamanhoLinha As Integer
		Dim AuxStrArray() As String
		Dim IndexNom As Short
		Dim NomAqr As String
		
		Try
			
			z = ""
			NomeArquivo = ""
			openDwlFile.InitialDirectory = gstrAppPath & "Working"
			openDwlFile.Filter = "Files (*.dmc)|*.dmc"
			openDwlFile.FilterIndex = 2
			openDwlFile.RestoreDirectory = True
			openDwlFile.Title = GetStrings(251 + gintLanguage)
			
			If openDwlFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
				NomeArquivo = openDwlFile.FileName
				StrAscii = ""
				Application.UseWaitCursor = True
				
				z = NomeArquivo
				
				Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(z)
				
				lblAcessadoEm.Text = finfo.LastAccessTime
				lblCriadoEm.Text = finfo.CreationTime
				lblModificadoEm.Text = finfo.LastWriteTime
				lblTamanho.Text = finfo.Length
				IndexNom = 0
				NomAqr = ""
				' The last backslash-separated piece is taken as the file name, and the text
				' before its first dot is kept. For example, C:\Working\cal.v2.dmc yields cal.
				AuxStrArray = NomeArquivo.Split("\"c)
				IndexNom = AuxStrArray.GetUpperBound(0)
				NomAqr = AuxStrArray(IndexNom)
				txtPathArquivoCal.Text = NomeArquivo
				AuxStrArray = NomAqr.Split("."c)
				NomAqr = AuxStrArray(0)
				FileNumberBin = 0
				AuxHexHH = 0
				ReadLastStrBin = ""
				AuxBin = ""
				StrHex = ""
				StrAscii = ""
				k = 0
				AuxHexHL = 0
				FileNumberBin = FreeFile()
				' The array is erased and re-created with one slot, so lines from a previously
				' loaded file never survive into a new load.
				Erase fstrDwlFileDefaultDM
				ReDim fstrDwlFileDefaultDM(0)
				FileOpen(FileNumberBin, z, OpenMode.Input)
				Do Until EOF(FileNumberBin)
					' LineInput returns the line without its terminator, so TamanhoLinha counts
					' only hex digits.
					ReadLastStrBin = LineInput(FileNumberBin)
					TamanhoLinha = Len(ReadLastStrBin)
					
					StrAscii = ""
					
					' Each pair of hex digits becomes one character, so "3031" gives "01". On an
					' odd-length line the last Mid returns a single digit, read as one hex value.
					' A non-hex pair makes CShort throw, which lands in the Catch block.
					For k = 1 To TamanhoLinha Step 2
						
						StrHex = Mid(ReadLastStrBin, k, 2)
						AuxHexHL = CShort("&H" & StrHex)
						StrAscii = StrAscii & (Chr(AuxHexHL))
						
					Next 
					
					' The current line fills the last slot, and a new slot is added only if more
					' lines follow. A three-line file therefore leaves upper bound 2 with no empty
					' trailing entry, and an empty file leaves slot 0 unset.
					fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0)) = StrAscii
					If Not EOF(FileNumberBin) Then
						ReDim Preserve fstrDwlFileDefaultDM(fstrDwlFileDefaultDM.GetUpperBound(0) + 1)
					End If
				Loop 
				FileClose(FileNumberBin)
				Application.UseWaitCursor = False
			End If
			
			' z stays empty when the dialog is cancelled. Cancelling therefore disables download,
			' even if an earlier file had been loaded.
			If z.Length > 0 Then
				cmdDownload.Enabled = True
			Else
				cmdDownload.Enabled = False
			End If
		Catch ex As Exception
			' FileNumberBin stays 0 until FreeFile has run, so the close is attempted only after a
			' file number was taken.
			If FileNumberBin > 0 Then
				FileClose(FileNumberBin)
			End If
			cmdDownload.Enabled = False
			Application.UseWaitCursor = False
			txtPathArquivoCal.Text = ""
			ReDim fstrDwlFileDefaultDM(0)
			Call MsgBox(ex.Message, MsgBoxStyle.Information)
		End Try
		
	End Sub
	
	''' <summary>
	''' Walks fstrDwlFileDefaultDM from index 0 to its upper bound and hands each line to
	''' MCO_FunboolEnvRecDado. It returns True only if every line got an accepted reply. The first
	''' rejected, failed or erroring line closes frmPrgBar, hides the status-bar progress and leaves
	''' the result False.
	''' </summary>
	Function FunBln_DwlDefaultFile() As Boolean
		Dim k As Integer
		Dim i As Integer
		Dim bytTries As Boolean
		Dim NumeroLinhas As Integer
		Dim NumeroTotalLinhas As Integer
		Dim ReadLastStrBin As String
		Dim intByteCount As Long
		Dim bytDwlDefaultFileFailed As Boolean
		Dim StrHex As String
		Dim varTipoRegistro As Short
		Dim auxTiporegistro As Integer
		'20/07/2006
		Dim bytTipoEnderecamento As Short
		Dim varEndereco As Single
		
		bytTries = False
		i = 0
		NumeroLinhas = 0
		StrHex = ""
		ReadLastStrBin = ""
		FunBln_DwlDefaultFile = False
		On Error GoTo ErrorHandler
		
		Application.UseWaitCursor = True
		frmPrgBar.Show()
		Call sub_EnableImg(True)
		frmPrgBar.imgRXOff.BringToFront()
		' The upper bound is the last line index, so both progress maximums are set to it plus
		' one. With three lines the bound is 2, both bars run to 3, and intByteCount reaches 3 on
		' the last line.
		NumeroTotalLinhas = fstrDwlFileDefaultDM.GetUpperBound(0)
		Call sub_SettingPartProg(1, NumeroTotalLinhas + 1)
		frmMain.sbStatusBar_Panel3.Minimum = 0
		frmMain.sbStatusBar_Panel3.Maximum = NumeroTotalLinhas + 1
		frmMain.sbStatusBar_Panel3.Visible = True
		intByteCount = 0
		Call sub_RxTxImg(False)
		For NumeroLinhas = 0 To NumeroTotalLinhas
			
			ReadLastStrBin = fstrDwlFileDefaultDM(NumeroLinhas)
			intByteCount = intByteCount + 1
			
			Call sub_UpdatePrgBar(intByteCount, False)
			frmMain.sbStatusBar_Panel3.Value = intByteCount
			varTipoRegistro = 0
			auxTiporegistro = 0
			' The line's second character picks the record type passed on: 16 maps to 8, "A" maps
			' to 4, and anything else stays 0. A line shorter than two characters makes Asc fail,
			' which jumps to ErrorHandler with the result still False.
			auxTiporegistro = Asc(Mid(ReadLastStrBin, 2, 1))
			Select Case auxTiporegistro
				Case 16 'tipo de enderecamento linear
					varTipoRegistro = 8
				Case Asc("A") 'registro interno do DLC
					varTipoRegistro = 4
			End Select
			StrHex = ""
			
			
			' The inner loop runs once with k = 1. Leaving it through Exit For accepts the line,
			' while reaching the end of its body aborts the whole transfer.
			For k = 1 To 1
				
				' A False result from the send routine aborts the transfer at once, with no
				' message shown.
				If Not MCO_FunboolEnvRecDado(CByte(k), (ReadLastStrBin), StrHex, varTipoRegistro, False, 10) Then
					frmPrgBar.Close()
					Application.UseWaitCursor = False
					frmMain.sbStatusBar_Panel3.Visible = False
					Exit Function
				End If
				
				' DoEvents keeps the form responsive only for connection types numbered below
				' tipoCONEXAO_ETHERNET.
				If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
					Application.DoEvents()
				End If
				
				Call MCO_Sub_GeraCRC_TCP_Com(StrHex)
				' A reply of two characters or fewer skips every check below and falls through to
				' the abort with message 99.
				If Len(StrHex) > 2 Then
					If MCO_funbool_ComparaCRC(StrHex) Then
						' A reply whose second byte equals the request's type byte plus 128 is
						' treated as an exception code and aborts. For byte 16 that code is 144;
						' for "A" (65) it is 193. Any other reply code accepts the line.
						If Asc(Mid(StrHex, 2, 1)) <> auxTiporegistro + 128 Then
							If auxTiporegistro <> Asc("A") Then
								Exit For
							End If
							' After an accepted "A" record, the code busy-waits until VB.Timer has
							' advanced by more than one second before moving on. Messages are not
							' pumped during this wait.
							Dim initTimer As Single
							initTimer = VB.Timer
							Do
							Loop Until VB.Timer - initTimer > 1
							Exit For
							
						ElseIf Asc(Mid(StrHex, 2, 1)) = auxTiporegistro + 128 Then
							'código de exceção
							Application.UseWaitCursor = False
							frmPrgBar.Close()
							frmMain.sbStatusBar_Panel3.Visible = False
							Exit Function
						End If
					Else
						' A reply that fails the CRC comparison stops the transfer with message
						' 106.
						Call MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
						Application.UseWaitCursor = False
						frmPrgBar.Close()
						frmMain.sbStatusBar_Panel3.Visible = False
						Exit Function
					End If
				End If
				
				' Reached only when the reply was too short to check, so the line counts as failed
				' and message 99 is shown.
				If k > 0 Then
					Call MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
					Application.UseWaitCursor = False
					frmPrgBar.Close()
					frmMain.sbStatusBar_Panel3.Visible = False
					Exit Function
				End If
			Next 
		Next 
		frmPrgBar.Close()
		frmMain.sbStatusBar_Panel3.Visible = False
		FunBln_DwlDefaultFile = True
		Application.UseWaitCursor = False
		Exit Function
' Any runtime error in the loop ends here with the result still False and the progress displays
' closed.
ErrorHandler: 
		frmPrgBar.Close()
		frmMain.sbStatusBar_Panel3.Visible = False
		Application.UseWaitCursor = False
	End Function
	
	''' <summary>
	''' Unlike the calibration handlers, this queued entry carries an empty buffer. The request is
	''' identified only by gcstAsyncOLSendDMFile, and the same polling and online checks apply.
	''' </summary>
	Private Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click
		Dim NumElmts As Long
		Dim Buffer As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		
		If gintOnLineStatus And gcstOnlineState Then
			' monta msg
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			
			Buffer = ""
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendDMFile
			
		End If
	End Sub
	
	Private Sub tabCalibracao_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabCalibracao.Click
		Select Case tabCalibracao.SelectedIndex
			Case 0
				
			Case 1
				
			Case 2
				' On the third tab, the download button is enabled only if a calibration file path
				' is present, matching the rule used after loading in cmdAbrir_Click.
				If txtPathArquivoCal.Text.Length > 0 Then
					cmdDownload.Enabled = True
				Else
					cmdDownload.Enabled = False
				End If
		End Select
        ' Any tab click stops tmrLerCanais if it was running and sets the text of cmdLerPT100_1 to
        ' "Parar".
        If tmrLerCanais.Enabled Then
            tmrLerCanais.Enabled = False
            cmdLerPT100_1.Text = "Parar"
        End If
    End Sub
	
	Private Sub tabZeroSpan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabGeral.Click
	End Sub
	
	''' <summary>
	''' Queues a frame with function byte 12 followed by three zero bytes, using the same ID, "@"
	''' and password prefix as the other calibration frames.
	''' </summary>
	Private Sub cmdCorrentePT100_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrentePT100_1.Click
		Dim NumElmts As Long
		Dim Buffer As String
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		
		If gintOnLineStatus And gcstOnlineState Then
			' monta msg
			NumElmts = UBound(gAsyncCmmdSend) + 1
			' incrementa cmmd q sera enviado
			'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
			ReDim Preserve gAsyncCmmdSend(NumElmts)
			
			Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
			gAsyncCmmdSend(NumElmts).Buffer = Buffer
			gAsyncCmmdSend(NumElmts).TimeOut = 1000
			gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310PT100Corrente_1
			
		End If
	End Sub
	
	''' <summary>
	''' One handler serves all sixteen span buttons. The sender is compared with each button,
	''' mapping C1 to C16 onto channel 0 to 15, which becomes the sub-code after byte 18. Pressing
	''' C5 gives lTipoCanal 4, so the frame ends with Chr(4) and two nulls.
	''' </summary>
	Private Sub cmdSpanCorrente_20mA_C1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C9.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C16.Click
		Dim NumElmts As Long
		Dim varElemento As Single
		Dim Buffer As String
		Dim StrBuff As String
		Dim lTipoCanal As Integer
		
		NumElmts = 0
		Buffer = ""
		
		If gblnIsCommPolling.IsCommPoll Then
			Call MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
        If gintOnLineStatus And gcstOnlineState Then
            lTipoCanal = 0
            NumElmts = UBound(gAsyncCmmdSend) + 1
            ' incrementa cmmd q sera enviado
            'UPGRADE_WARNING: Limite da matriz 'gAsyncCmmdSend' foi alterado desde a última vez que foi chamado 'LBound/UBound'. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ReDim Preserve gAsyncCmmdSend(NumElmts)
            varElemento = 0
            ' If the sender matches none of the buttons, lTipoCanal stays 0 and the slot's
            ' CommandIndex is left at its default value.
            If eventSender.Equals(cmdSpanCorrente_20mA_C1) Then
                lTipoCanal = 0
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C1
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C2) Then
                lTipoCanal = 1
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C2
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C3) Then
                lTipoCanal = 2
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C3
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C4) Then
                lTipoCanal = 3
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C4
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C5) Then
                lTipoCanal = 4
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C6) Then
                lTipoCanal = 5
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C6
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C7) Then
                lTipoCanal = 6
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C7
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C8) Then
                lTipoCanal = 7
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C8
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C9) Then
                lTipoCanal = 8
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C9
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C10) Then
                lTipoCanal = 9
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C10
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C11) Then
                lTipoCanal = 10
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C11
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C12) Then
                lTipoCanal = 11
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C12
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C13) Then
                lTipoCanal = 12
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C13
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C14) Then
                lTipoCanal = 13
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C14
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C15) Then
                lTipoCanal = 14
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C15
            ElseIf eventSender.Equals(cmdSpanCorrente_20mA_C16) Then
                lTipoCanal = 15
                gAsyncCmmdSend(NumElmts).CommandIndex = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C16
            End If
            StrBuff = CStr(vbNullChar) & CStr(vbNullChar)
            ' The channel sub-code sits in the same position as the fixed sub-codes 6 to 9 of the
            ' cmdCorrPT100mAC handlers. Those handlers and this one set their own distinct command
            ' indices.
            Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(lTipoCanal) & StrBuff
            gAsyncCmmdSend(NumElmts).Buffer = Buffer
            gAsyncCmmdSend(NumElmts).TimeOut = 1000
        End If
    End Sub
End Class
