''' <summary>
''' Queues download and upload commands and shows the current ID, firmware version, parity and baud
''' rate read from global state. Each button acts only when the global online status has the online
''' flag set. It then appends one entry to the shared gAsyncCmmdSend array: a six-character frame, a
''' 1000 timeout, and a command index that tells download from upload. Before queuing, download
''' saves and refreshes frmKM710_ConfigR if that form is open, and stops if either step fails. The
''' constructor makes the form an MDI child of frmMain.
''' </summary>
Public Class frmKM710_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim i As Long = 0

        'comando para DOWNLOAD
        If (gintOnLineStatus And gcstOnlineState) Then
            If MGE_CheckIsFormOpened("frmKM710_ConfigR") Then
                ' The two results are combined with a non-short-circuit And, so the control update
                ' runs even when saving fails, and either failure aborts the download.
                Dim ub As Boolean = frmKM710_ConfigR.FunBlnSalvarConfigDB_KM710()
                ub = frmKM710_ConfigR.FunBlnUpdateControlsKM710() And ub
                frmKM710_ConfigR.Show()
                If ub = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                    Exit Sub
                End If
            End If

            Dim intNumeroEformatado As Integer = 0
            Dim strComando As String = ""

            '---------------------------------------------
            '-- cmdDownload ----------------------------
            '---------------------------------------------
            i = UBound(gAsyncCmmdSend) + 1
            ' Preserve keeps the commands already waiting, and the new entry goes at the end.
            ReDim Preserve gAsyncCmmdSend(i)
            ' This frame is the device ID followed by five fixed characters, and it is identical
            ' to the upload frame.
            gAsyncCmmdSend(i).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLDownloadOnlineKM710

        End If
    End Sub

    Private Sub frmKM710_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' carrega os dados do equipamento
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim tamanho As New Point(Me.Size)
        ' Docking to the bottom lets the MDI layout place the form at the bottom edge. Its
        ' location is then kept and it is undocked, and the saved size is restored because docking
        ' stretches the width.
        Me.Dock = DockStyle.Bottom
        Dim posicao As Point
        posicao = New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = posicao
        Me.Size = CType(tamanho, Size)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim i As Long = 0

        'comando para UPLOAD
        Dim cComando As String = ""
        If (gintOnLineStatus And gcstOnlineState) Then

            Dim intNumeroEformatado As Integer = 0
            Dim strComando As String = ""
            Sub_GetIDandNomeEqui(intNumeroEformatado, strComando)

            '---------------------------------------------
            '-- cmdUpload ----------------------------
            '---------------------------------------------
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            cComando = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(i).Buffer = cComando
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendUploadKM710

        End If
    End Sub
End Class
