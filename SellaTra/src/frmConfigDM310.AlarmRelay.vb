Option Explicit On
Partial Friend Class frmConfigDM310
	Inherits System.Windows.Forms.Form

#Region "Variáveis Globais"
#End Region 'Variáveis Globais

#Region "Eventos dos Controls"


	Private Sub nUpDowTEspera_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDowTEspera.ValueChanged
		Dim intIndCanal As Integer
		Dim intIndEvento As Integer

		intIndCanal = tabConfig.SelectedItem.Index
		intIndEvento = tabAlarm.SelectedItem.Index

		' Espera is stored as a 16-bit two's-complement value, so with bit 15 set it is shown
		' negative. For example, 65534 (&HFFFE) compares as -2.
		If gStrParamAlarm(intIndCanal, intIndEvento).Espera And &H8000 Then
			If nUpDowTEspera.Value <> CStr(-1 * (&H10000 - gStrParamAlarm(intIndCanal, intIndEvento).Espera)) Then
				' Only a value that differs from the stored one updates the array, so setting the
				' control back to the stored value does not mark the file as changed.
				AtualizaArrayDMSemAlarme()

				' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
				If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
			End If
		Else
			If nUpDowTEspera.Value <> CStr(gStrParamAlarm(intIndCanal, intIndEvento).Espera) Then
				AtualizaArrayDMSemAlarme()

				' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
				If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
			End If
		End If
	End Sub

	Private Sub nUpDowSetPoint_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDowSetPoint.ValueChanged
		Dim intIndCanal As Integer
		Dim intIndEvento As Integer
		Dim Rele_SP_Integer As Integer

		intIndCanal = tabConfig.SelectedItem.Index
		intIndEvento = tabAlarm.SelectedItem.Index

		' While fblnVemClickEvent is set, set-point changes are ignored.
		If fblnVemClickEvent = False Then
			' Values above 65535 are tested as 65535, which keeps the sign test within 16 bits.
			' For example, 70000 is taken as negative.
			If gStrParamAlarm(intIndCanal, intIndEvento).SetPoint > 65535 Then
				Rele_SP_Integer = 65535
			Else
				Rele_SP_Integer = CInt(gStrParamAlarm(intIndCanal, intIndEvento).SetPoint)
			End If

			If Rele_SP_Integer And &H8000 Then
				If nUpDowSetPoint.Value <> CStr(-1 * (&H10000 - gStrParamAlarm(intIndCanal, intIndEvento).SetPoint)) Then
					AtualizaArrayDMSemAlarme()

					' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
					If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
				End If
			Else
				If nUpDowSetPoint.Value <> CStr(gStrParamAlarm(intIndCanal, intIndEvento).SetPoint) Then
					AtualizaArrayDMSemAlarme()

					' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
					If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
				End If
			End If
		End If
	End Sub

	Private Sub cmdModoRele1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmdModoRele1.SelectedIndexChanged
		' Relay 1 mode is bit &H1 of channel 1's Modo_Rele, whichever channel tab is selected.
		If cmdModoRele1.SelectedIndex <> (gStrParamCanal(1).Modo_Rele And &H1S) Then
			AtualizaArrayDMSemAlarme()

			' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
			If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
		End If
	End Sub

	Private Sub cmdModoRele2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmdModoRele2.SelectedIndexChanged
		' Relay 2 mode is bit &H2 of the same channel 1 Modo_Rele.
		If cmdModoRele2.SelectedIndex <> ((gStrParamCanal(1).Modo_Rele And &H2S) \ &H2S) Then
			AtualizaArrayDMSemAlarme()

			' Se estiver um ficheiro de configurações aberto ou gravado, MARCAR COMO MUDADO
			If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
		End If
	End Sub

#End Region 'Eventos dos Controls

End Class
