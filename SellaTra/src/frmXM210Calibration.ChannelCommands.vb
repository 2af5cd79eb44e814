' Builds calibration command frames for the form's buttons and appends each one to the shared
' gAsyncCmmdSend array, together with a command index and a timeout of 1000. Each sending handler
' first refuses to act while gblnIsCommPolling.IsCommPoll is true, showing a localized message. It
' then does nothing at all unless gintOnLineStatus And gcstOnlineState is nonzero. Every frame has
' the same layout: the gbytID character, "@", the high and low bytes of gintSenhaCalibDM310, a
' command byte, a channel byte and two data bytes. Each per-channel button group shares one
' handler, which maps the clicked button to a zero-based channel and the matching
' enumXM210_Commands value. The zero PT100 handler appends two entries per click, in a fixed
' order.
Partial Public Class frmXM210Calibration
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Shared by all sixteen cmdCorrentePT100_Cn buttons. The sender picks the zero-based channel
	''' and the CANAL command of the same number, so C1 gives 0 and CANAL1, and C16 gives 15 and
	''' CANAL16. The frame then carries command byte 12, that channel and two zero data bytes.
	''' </summary>
	Private Sub cmdCorrentePT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_C1.Click, cmdCorrentePT100_C10.Click, cmdCorrentePT100_C11.Click, cmdCorrentePT100_C12.Click, cmdCorrentePT100_C13.Click, cmdCorrentePT100_C14.Click, cmdCorrentePT100_C15.Click, cmdCorrentePT100_C16.Click, cmdCorrentePT100_C2.Click, cmdCorrentePT100_C3.Click, cmdCorrentePT100_C4.Click, cmdCorrentePT100_C5.Click, cmdCorrentePT100_C6.Click, cmdCorrentePT100_C7.Click, cmdCorrentePT100_C8.Click, cmdCorrentePT100_C9.Click
		Dim lint_Ch As Integer
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		lint_Ch = 0

		' While polling is active the click is rejected with message string 133 offset by
		' gintLanguage. The method returns before anything is appended, so the array is left
		' exactly as it was.
		Select Case gblnIsCommPolling.IsCommPoll
			Case True
				MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
				Exit Sub
		End Select

		' The status test is a bitwise And, so any shared bit counts as online. When no bit is
		' shared, the click is ignored without any message.
		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line
			' Appends one slot. UBound plus one becomes the new last index, and ReDim Preserve
			' keeps the entries already waiting. For example, with slots 0 to 2 present, this
			' writes slot 3.
			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' Comparison is against the exact button object that raised Click. Each branch sets
			' the channel to the button number minus one and the command index of that same
			' number.
			If sender.Equals(cmdCorrentePT100_C1) Then
				lint_Ch = 0
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL1
			ElseIf sender.Equals(cmdCorrentePT100_C2) Then
				lint_Ch = 1
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL2
			ElseIf sender.Equals(cmdCorrentePT100_C3) Then
				lint_Ch = 2
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL3
			ElseIf sender.Equals(cmdCorrentePT100_C4) Then
				lint_Ch = 3
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL4
			ElseIf sender.Equals(cmdCorrentePT100_C5) Then
				lint_Ch = 4
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL5
			ElseIf sender.Equals(cmdCorrentePT100_C6) Then
				lint_Ch = 5
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL6
			ElseIf sender.Equals(cmdCorrentePT100_C7) Then
				lint_Ch = 6
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL7
			ElseIf sender.Equals(cmdCorrentePT100_C8) Then
				lint_Ch = 7
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL8
			ElseIf sender.Equals(cmdCorrentePT100_C9) Then
				lint_Ch = 8
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL9
			ElseIf sender.Equals(cmdCorrentePT100_C10) Then
				lint_Ch = 9
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL10
			ElseIf sender.Equals(cmdCorrentePT100_C11) Then
				lint_Ch = 10
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL11
			ElseIf sender.Equals(cmdCorrentePT100_C12) Then
				lint_Ch = 11
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL12
			ElseIf sender.Equals(cmdCorrentePT100_C13) Then
				lint_Ch = 12
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL13
			ElseIf sender.Equals(cmdCorrentePT100_C14) Then
				lint_Ch = 13
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL14
			ElseIf sender.Equals(cmdCorrentePT100_C15) Then
				lint_Ch = 14
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL15
			ElseIf sender.Equals(cmdCorrentePT100_C16) Then
				lint_Ch = 15
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_PT100_CANAL16
			End If

			' "\!ID"@SENHA" & CHR$(egCALIBRA_PT100_EXC_I) & CHAR$(canal) & passo e data[2]

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(12) & Chr(lint_Ch) + Chr(0) & Chr(0)

			' The password is split into two bytes with integer division and Mod, high byte first.
			' A value of 1000 gives Chr(3) then Chr(232), since 3 * 256 + 232 = 1000. The full
			' frame is eight characters, ending with the channel and two zero bytes.
			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			' Every entry built in this file uses the same timeout value of 1000.
			gAsyncCmmdSend(llngIndex).TimeOut = 1000

		End If
	End Sub

	''' <summary>
	''' Shared by the sixteen cmdSpanCorrente_20mA_Cn buttons, using the same button-to-channel
	''' mapping as the PT100 current handler. It differs only in command byte 18 and the
	''' XM210_CALIB_CORRENTE_CANALn indexes.
	''' </summary>
	Private Sub cmdSpanCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C16.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C9.Click
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		Select Case gblnIsCommPolling.IsCommPoll
			Case True
				MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
				Exit Sub
		End Select

		' Same guards as the other handlers: a polling rejection comes first, then a silent no-op
		' when offline.
		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line

			Dim lfltSpan_Corrente_P1 As Single = 0, lstrSpan_Corrente_P1 As String = ""
			Dim lint_Ch As Integer

			lint_Ch = 0

			' The slot is appended before the sender is examined, so the new entry is always the
			' last one in gAsyncCmmdSend.
			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			If sender.Equals(cmdSpanCorrente_20mA_C1) Then
				lint_Ch = 0
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL1
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C2) Then
				lint_Ch = 1
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL2
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C3) Then
				lint_Ch = 2
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL3
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C4) Then
				lint_Ch = 3
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL4
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C5) Then
				lint_Ch = 4
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL5
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C6) Then
				lint_Ch = 5
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL6
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C7) Then
				lint_Ch = 6
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL7
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C8) Then
				lint_Ch = 7
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL8
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C9) Then
				lint_Ch = 8
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL9
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C10) Then
				lint_Ch = 9
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL10
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C11) Then
				lint_Ch = 10
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL11
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C12) Then
				lint_Ch = 11
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL12
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C13) Then
				lint_Ch = 12
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL13
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C14) Then
				lint_Ch = 13
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL14
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C15) Then
				lint_Ch = 14
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL15
			ElseIf sender.Equals(cmdSpanCorrente_20mA_C16) Then
				lint_Ch = 15
				gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORRENTE_CANAL16
			End If

			' The two data bytes are fixed at zero; no value is read from the form for this step.
			lstrSpan_Corrente_P1 = Chr(0) & Chr(0)
			' "\!ID"@SENHA" & CHR$(egCALIBRA_CORRENTE-12) & CHAR$(canal) & passo e Leitura do Terminal[2]

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(18) & Chr(lint_Ch) & lstrSpan_Corrente_P1

			' For C3, the buffer is ID, "@", two password bytes, Chr(18), Chr(2), Chr(0), Chr(0).
			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000

		End If

	End Sub

	Private Sub cmdSpanCorrente_20mA_C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C6.Click
	End Sub

	Private Sub cmdSpanCorrente_20mA_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C2.Click
	End Sub

	Private Sub frmGeneralCalibration_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub tabPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub tabCorrente_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCorrente.Click
	End Sub

	''' <summary>
	''' Shared by the sixteen cmdZeroPT100_Cn buttons. Each click appends two consecutive entries
	''' for the same channel rather than one.
	''' </summary>
	Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click, cmdZeroPT100_C10.Click, cmdZeroPT100_C11.Click, cmdZeroPT100_C12.Click, cmdZeroPT100_C13.Click, cmdZeroPT100_C14.Click, cmdZeroPT100_C15.Click, cmdZeroPT100_C16.Click, cmdZeroPT100_C2.Click, cmdZeroPT100_C3.Click, cmdZeroPT100_C4.Click, cmdZeroPT100_C5.Click, cmdZeroPT100_C6.Click, cmdZeroPT100_C7.Click, cmdZeroPT100_C8.Click, cmdZeroPT100_C9.Click
		Dim lint_Ch As Integer
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		lint_Ch = 0

		Select Case gblnIsCommPolling.IsCommPoll
			Case True
				MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
				Exit Sub
		End Select

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line

			' j_Count starts at 1, and the Do...Loop While tests at the bottom. So the body runs
			' exactly twice, with j_Count equal to 1 and then 2, and each pass appends its own new
			' slot.
			Dim j_Count As Integer = 1
			Do

				llngIndex = UBound(gAsyncCmmdSend) + 1
				ReDim Preserve gAsyncCmmdSend(llngIndex)

				' On pass 1 the plain ZERO_PT100 index is chosen, and on pass 2 the _FUNCTION
				' index of the same channel. For example, C4 yields CANAL4 followed by
				' CANAL4_FUNCTION, adjacent in gAsyncCmmdSend in that order.
				If sender.Equals(cmdZeroPT100_C1) Then
					lint_Ch = 0
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL1
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL1_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C2) Then
					lint_Ch = 1
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL2
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL2_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C3) Then
					lint_Ch = 2
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL3
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL3_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C4) Then
					lint_Ch = 3
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL4
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL4_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C5) Then
					lint_Ch = 4
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL5
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL5_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C6) Then
					lint_Ch = 5
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL6
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL6_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C7) Then
					lint_Ch = 6
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL7
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL7_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C8) Then
					lint_Ch = 7
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL8
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL8_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C9) Then
					lint_Ch = 8
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL9
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL9_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C10) Then
					lint_Ch = 9
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL10
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL10_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C11) Then
					lint_Ch = 10
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL11
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL11_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C12) Then
					lint_Ch = 11
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL12
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL12_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C13) Then
					lint_Ch = 12
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL13
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL13_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C14) Then
					lint_Ch = 13
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL14
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL14_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C15) Then
					lint_Ch = 14
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL15
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL15_FUNCTION
					End If
				ElseIf sender.Equals(cmdZeroPT100_C16) Then
					lint_Ch = 15
					If j_Count = 1 Then
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL16
					Else
						gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_ZERO_PT100_CANAL16_FUNCTION
					End If
				End If
				' The pass number also chooses the command byte: 13 for the first entry and 21 for
				' the second. Both entries carry the channel and two zero data bytes.
				If j_Count = 1 Then
					' "\!ID"@SENHA" + chr(egCALIBRA_ZERO_PT100_MV) & canal + dado +func [2]

					lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(13) & Chr(lint_Ch) + Chr(0) & Chr(0)
					gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
					gAsyncCmmdSend(llngIndex).TimeOut = 1000
				Else
					' "\!ID"@SENHA" + chr(egCALIBRA_ZERO_PT100_MV_FUNC) & canal + dado +func [2]

					lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(21) & Chr(lint_Ch) + Chr(0) & Chr(0)
					gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
					gAsyncCmmdSend(llngIndex).TimeOut = 1000
				End If
				' Incrementing here is what ends the loop after the second pass, because the
				' condition 3 <= 2 is false.
				j_Count = j_Count + 1
			Loop While j_Count <= 2
		End If

	End Sub

	''' <summary>
	''' Single button with no channel choice. It sends command byte 14 followed by three zero bytes,
	''' so the channel position is 0 and both data bytes are 0.
	''' </summary>
	Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		If gblnIsCommPolling.IsCommPoll Then
			MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line
			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' "\!ID"@SENHA" & CHR$(egCALIBRA_PT100_MV) + leitura do Terminal[2]

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(14) + Chr(0) & Chr(0) + Chr(0)

			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000
			' The command index is assigned after the buffer here, but it still targets the same
			' new slot.
			gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_SPAN_PT100_620mV
		End If
	End Sub

	''' <summary>
	''' Same shape as the 620mV step, but with command byte 22 and XM210_CALIB_SPAN_PT100_1linha.
	''' </summary>
	Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		If gblnIsCommPolling.IsCommPoll Then
			MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line
			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' "\!ID"@SENHA"  & CHR$(egCALIBRA_PT100_ZERO_1_LINHA) leitura do Terminal[2]

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(22) + Chr(0) & Chr(0) + Chr(0)

			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000
			gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_SPAN_PT100_1linha
		End If
	End Sub

	Private Sub txtSpanPT100_75mV_Linha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

	End Sub

	''' <summary>
	''' Sends the temperature typed into txtPT100_1Temp_In. Validation happens before any slot is
	''' appended. Empty or non-numeric text only shows message 250 offset by gintLanguage and leaves
	''' gAsyncCmmdSend unchanged.
	''' </summary>
	Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
		Dim llngIndex As Long = 0,
				lstrBuffer As String = ""

		If gblnIsCommPolling.IsCommPoll Then
			MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line

			Dim lfltPt100_Temp_P1 As Single = 0, lstrPt100_Temp_P1 As String = "", lint_Ch As Integer
			lint_Ch = 0

			' An empty box and a non-numeric box both end in the same message and exit.
			If txtPT100_1Temp_In.Text.Length > 0 Then
				If Not IsNumeric(txtPT100_1Temp_In.Text) Then
					MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
					Exit Sub
				Else
					' The text is converted to Single, scaled by ten, then converted to Integer
					' with rounding, so "25.3" becomes 253. lint_Ch is reused to hold this scaled
					' value, not a channel.
					lfltPt100_Temp_P1 = txtPT100_1Temp_In.Text
					lfltPt100_Temp_P1 = lfltPt100_Temp_P1 * 10
					lint_Ch = lfltPt100_Temp_P1
					' Only the low 16 bits are sent, high byte first. 253 gives Chr(0) Chr(253).
					' An input of -5 gives -50, which masks to 65486 and becomes Chr(255)
					' Chr(206), the two's complement form.
					lstrPt100_Temp_P1 = Chr((lint_Ch And &HFFFF) \ 256) & Chr((lint_Ch And &HFFFF) Mod 256)
				End If
			Else
				MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
				Exit Sub
			End If

			' The slot is appended only after the two temperature bytes exist, so a rejected input
			' never leaves a half-filled entry.
			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' "\!ID"@SENHA" & CHR$(egCALIBRA_PT100_1_LINHA) temp

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(23) & Chr(0) + lstrPt100_Temp_P1

			' The channel byte is fixed at 0. The frame is therefore command byte 23, Chr(0), then
			' the two temperature bytes.
			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000
			gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_TEMPERATURA_PT100_1linha

			' The output box is emptied each time a new temperature entry is appended.
			txtPT100_1Temp_Out.Text = String.Empty
		End If
	End Sub

	Private Sub txtPT100_1Temp_Out_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPT100_1Temp_Out.TextChanged

	End Sub

	''' <summary>
	''' Sends command byte 18 with 12 in the channel position and two zero data bytes. The buffer
	''' matches the one the 20mA handler builds for C13; only the command index,
	''' XM210_CALIB_RET_PADRAO, differs.
	''' </summary>
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		If gblnIsCommPolling.IsCommPoll Then
			MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line
			Dim lfltSpan_P1 As Single = 0, lstrSpan_P1 As String = ""

			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' "\!ID"@SENHA" & CHR$(egRETORNO_PADRAO) Leitura terminal[2]

			lstrSpan_P1 = Chr(0) & Chr(0)

			' Byte 18 with channel byte 12 and two zero data bytes, eight characters in all like
			' the other frames.
			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(18) & Chr(12) + lstrSpan_P1

			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000
			gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_RET_PADRAO
		End If
	End Sub

	''' <summary>
	''' Same frame as the previous method except that the channel position holds 10. The buffer
	''' therefore equals the 20mA handler's frame for C11, distinguished only by the index
	''' XM210_CALIB_CORR_PT100mAC11.
	''' </summary>
	Private Sub cmdCorrPT100mAC11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim llngIndex As Long = 0
		Dim lstrBuffer As String = ""

		If gblnIsCommPolling.IsCommPoll Then
			MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If

		If (gintOnLineStatus And gcstOnlineState) Then 'Se o terminal está on-line
			Dim lfltSpan_P1 As Single = 0, lstrSpan_P1 As String = ""

			llngIndex = UBound(gAsyncCmmdSend) + 1
			ReDim Preserve gAsyncCmmdSend(llngIndex)

			' "\!ID"@SENHA" & CHR$(egRSTORNO_PADRAO) Leitura terminal[2]

			lstrSpan_P1 = Chr(0) & Chr(0)

			lstrBuffer = Chr(gbytID) + "@" & Chr((Mod_General.gintSenhaCalibDM310 \ 256)) & Chr((Mod_General.gintSenhaCalibDM310 Mod 256)) + Chr(18) & Chr(10) + lstrSpan_P1

			gAsyncCmmdSend(llngIndex).Buffer = lstrBuffer
			gAsyncCmmdSend(llngIndex).TimeOut = 1000
			' As elsewhere, Buffer, TimeOut and CommandIndex all go to the slot appended just
			' above.
			gAsyncCmmdSend(llngIndex).CommandIndex = Mod_XM210_Comm.enumXM210_Commands.XM210_CALIB_CORR_PT100mAC11
		End If
	End Sub
End Class
