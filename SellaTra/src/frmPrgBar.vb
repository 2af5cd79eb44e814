''' <summary>
''' Progress window for a data download. On load it applies localized captions and clears the shared
''' cancel flag. Its Cancel button sets that flag for other code to check. When the selected
''' equipment index is 21, Cancel also stops the DL200 background worker, if that form is open, and
''' zeroes the shared cycle time. Callers can show or hide Cancel through a public method.
''' </summary>
Friend Class frmPrgBar
	Inherits System.Windows.Forms.Form

    Private Sub frmPrgBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    Private Sub frmPrgBar_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call Me.sub_UpdateLanguage_frmPrgBar()

		lblStatus.Text = GetStrings(160 + gintLanguage) 'Aguarde... Baixando dados...
		' Clearing the flag here keeps a cancel from an earlier download from aborting this one.
		gblnCancelTransfData = False

	End Sub

    Public Sub sub_UpdateLanguage_frmPrgBar()

        Me.Text = GetStrings(85 + gintLanguage) 'Download
        Me.cmdCancelar.Text = GetStrings(87 + gintLanguage) 'Cancelar

    End Sub

	Public Sub SubBlnHabilitaCmdCancel(ByVal pblnHabilita As Boolean)

		If pblnHabilita = True Then cmdCancelar.Visible = True Else cmdCancelar.Visible = False

	End Sub

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

		Dim lngLANNETORIndex As Integer = 0
		Dim strNomeEqui As String = ""

		' The flag is set first, so it is raised for every equipment type.
		gblnCancelTransfData = True

		Call Sub_GetIDandNomeEqui(lngLANNETORIndex, strNomeEqui)

		' Only index 21 gets the extra worker cancellation and cycle-time reset; other indexes
		' rely on the flag alone.
		If lngLANNETORIndex = 21 Then

            ' Se estiver baixando dados cancela o thread de download
            If MGE_CheckIsFormOpened("frmDL200_Comm") = True Then frmDL200_Comm.bgwThread_Comm_Baixar_DL200.CancelAsync()
			gdblTimeCycle = 0

		End If


	End Sub
    Private Sub lblTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTimer.Click

    End Sub

    Private Sub lblOnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOnLine.Click

    End Sub

End Class
