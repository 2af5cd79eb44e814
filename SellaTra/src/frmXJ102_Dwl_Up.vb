''' <summary>
''' XJ102 Download/Upload while online: queues the write (1501) or read (1502) of the
''' configuration; the current port parameters are shown below.
''' </summary>
Public Class frmXJ102_Dwl_Up
    Private Sub frmXJ102_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intID As Integer = 0
        Dim strName As String = ""

        ' These values are read once at load and not refreshed later.
        txtAtualIDP1.Text = CStr(gtypCmdLook.intID)
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        ' Docking to the bottom gives the location; the original size is restored after undocking.
        Dim ptSize As New System.Drawing.Point(Me.Size)
        Me.Dock = System.Windows.Forms.DockStyle.Bottom
        Dim ptLocation As New System.Drawing.Point(Me.Location.X, Me.Location.Y)
        Me.Dock = System.Windows.Forms.DockStyle.None
        Me.Location = ptLocation
        Me.Size = CType(ptSize, System.Drawing.Size)

        Call Sub_GetIDandNomeEqui(intID, strName)
        Me.Text = strName & " comunicação"
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Appends one command to the online queue. Download and upload queue the same six-character
    ''' buffer; only the CommandIndex tells them apart.
    ''' </summary>
    Private Sub Sub_EnfileiraComando(ByVal pintCommandIndex As Integer)
        Dim lngIndex As Long = UBound(gAsyncCmmdSend) + 1

        ReDim Preserve gAsyncCmmdSend(lngIndex)
        gAsyncCmmdSend(lngIndex).Buffer = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)
        gAsyncCmmdSend(lngIndex).TimeOut = 1000
        gAsyncCmmdSend(lngIndex).CommandIndex = pintCommandIndex
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'check if equipment connected
        If gintOnLineStatus And gcstOnlineState Then
            ' The open configuration is saved first; a failed save only warns.
            If MGE_CheckIsFormOpened("frmXJ102_Config") Then
                frmXJ102_Config.Focus()
                If Not frmXJ102_Config.FunBlnSalvarConfigDB_XJ102() Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If
            Sub_EnfileiraComando(gcstAsyncOLDownloadOnlineXJ102)
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        'check if equipment connected
        If gintOnLineStatus And gcstOnlineState Then
            Sub_EnfileiraComando(gcstAsyncOLSendUploadXJ102)
        End If
    End Sub
End Class
