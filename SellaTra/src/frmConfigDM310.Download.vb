' Handles the download button: when no comm polling is active and the device is online, it asks
' the user to confirm and refuses older firmware when sensorSignal is 1. It then appends one
' command to the shared gAsyncCmmdSend queue, clears the cyclic-read flags and updates the array
' and database. The download menu and toolbar entry are switched off first, and each early exit
' after that switches them back on.
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_Documento
Imports SellaTra.Mod_DataBase
Partial Friend Class frmConfigDM310
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region
	
	''' <summary>
	''' Closes the form; it is wired to cmdOk's Click event.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
		Me.Close()
	End Sub
	
	Private Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click
        Dim i As Object = 0
        Dim j As Object = 0
        Dim fblnFactoryCif As Boolean
        Dim iCounter As Short
        Dim msg() As String
        Dim tmpPhone As String
        Dim tmpCmd As String
        Dim tmpVar As String
        Dim lActualTicks As Long
        Dim tmpBUffer As String
        Dim strCmmd As String

        fblnFactoryCif = False
        iCounter = 0
        Dim tmpcount As Short = 0
        tmpCmd = ""
        tmpVar = ""
        tmpPhone = ""
        strCmmd = ""
        ReDim msg(5)
        lActualTicks = 0
        tmpBUffer = ""

        ' While polling is active the user is only informed, and nothing is queued or changed.
        If Mod_Comm.gblnIsCommPolling.IsCommPoll Then
            ' just ack, and be sure that the polling is 'off'
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This is a bitwise And of the status with the online mask, so any shared bit counts as
        ' online; otherwise the handler does nothing.
        If gintOnLineStatus And gcstOnlineState Then

            ' This disables the download menu and toolbar entry, so every later exit must
            ' re-enable them.
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , True, frmMain._tbToolBar_Download, , , True)
            '----------------------------------------------------------------------------------
            ' Confirmação de download
            If (MsgBox(GetStrings(375 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo)) = MsgBoxResult.No Then
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , False, frmMain._tbToolBar_Download, , , False)
                Exit Sub
            End If
            '----------------------------------------------------------------------------------
            ' notifica que existe versão mais elevada de firmware
            Dim firmware_Version As Integer
            Dim firmware_Revision As Integer
            Dim firmware_Subrevision As Integer
            Dim OK As Boolean

            OK = FunGetFirmwareVersion(firmware_Version, firmware_Revision, firmware_Subrevision)
            ' For example, firmware 2.8 with sensorSignal 1 is rejected, while 2.9 or 3.0 passes;
            ' any version passes when sensorSignal is not 1.
            If (firmware_Version < 2 Or (firmware_Version = 2 And firmware_Revision < 9)) And (sensorSignal = 1) Then
                MsgBox(GetStrings(633 + gintLanguage), MsgBoxStyle.Information)
                frmMain.sub_AjustaMenuToolBar(frmMain.MnuDownload, , , False, frmMain._tbToolBar_Download, , , False)
                Exit Sub
            End If
            '----------------------------------------------------------------------------------
            Dim ID As Integer
            Dim DOficial As String = ""
            Sub_GetIDandNomeEqui(ID, DOficial)

            ' enable a new command to the queue we are processing on-line
            lActualTicks = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lActualTicks)
            ' The command buffer starts with the device ID byte gbytID.
            tmpBUffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & ChrW(&H1S)
            gAsyncCmmdSend(lActualTicks).Buffer = tmpBUffer
            gAsyncCmmdSend(lActualTicks).TimeOut = 1000
            gAsyncCmmdSend(lActualTicks).CommandIndex = gcstAsyncOLDownloadOnline

            ' Both cyclic-read flags are cleared before the array and database are updated.
            gblnStopCyclicRead = False
            gblnIsCyclic = False

            '----Actualiza Array e base de dados, com valores escritos no equipamento
            Sub_AtualizaArrayEDataBaseDM310()
            '----

        End If

    End Sub
End Class
