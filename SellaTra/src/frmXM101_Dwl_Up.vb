''' <summary>
''' Shows the connected device's ID, firmware version, parity and baud rate from global state, and
''' queues download or upload requests. Both buttons act only while the online flag is set. Each
''' press appends one entry to the global gAsyncCmmdSend array with a six-byte frame, a 1000 timeout
''' and a command index; the handlers transmit nothing themselves.
''' </summary>
Public Class frmXM101_Dwl_Up
    Private Sub frmXM101_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'Keep form dimensions and docking
        Dim srForm As New Point(Size)

        ' Docking to the bottom makes the form move to its docked spot; that location is read and
        ' kept once docking is removed.
        Dock = DockStyle.Bottom
        Dim placeForm As New Point(Me.Location.X, Me.Location.Y)
        Dock = DockStyle.None
        Location = placeForm
        ' Undocking can leave a changed size, so the size saved before docking is put back.
        Size = srForm

    End Sub
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()

    End Sub
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngNumCmdBytes As Long
        Dim lngIndexCmd As Long

        lngNumCmdBytes = 0

        ' This is a bitwise And, so any nonzero overlap with the online flag counts as online.
        If (gintOnLineStatus And gcstOnlineState) Then

            If MGE_CheckIsFormOpened("frmXM101_Config") Then
                Dim Blnresult As Boolean

                ' If saving fails, only a message appears; the download is still queued.
                Blnresult = frmXM101_Config.FunBlnSalvarConfigDB_XM101()
                If Not Blnresult Then
                    MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                End If

            End If

            Dim strIDParametro As Integer
            Dim strNomeParametro As String

            strIDParametro = 0 : strNomeParametro = ""

            'Send message
            lngIndexCmd = UBound(gAsyncCmmdSend) + 1
            ' Growing the array by one keeps earlier queued entries: an upper bound of 2 gives new
            ' index 3.
            ReDim Preserve gAsyncCmmdSend(lngIndexCmd)

            '1. Dado id xm ligado
            '2. Comando download
            gAsyncCmmdSend(lngIndexCmd).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngIndexCmd).TimeOut = 1000
            gAsyncCmmdSend(lngIndexCmd).CommandIndex = gcstAsyncOLDownloadOnlineXM101


        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngNumCmdBytes As Long
        Dim lngIndexCmd As Long
        Dim strBuffer As String

        lngNumCmdBytes = 0 : strBuffer = ""

        If (gintOnLineStatus And gcstOnlineState) Then


            Dim strIDParametro As Integer
            Dim strNomeParametro As String

            strIDParametro = 0 : strNomeParametro = ""
            Call Sub_GetIDandNomeEqui(strIDParametro, strNomeParametro)

            'Send message
            lngIndexCmd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexCmd)

            '1. Dado id xm ligado
            '2. Comando Upload
            strBuffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            gAsyncCmmdSend(lngIndexCmd).Buffer = strBuffer
            gAsyncCmmdSend(lngIndexCmd).TimeOut = 1000
            ' The frame bytes match the download frame; only the CommandIndex tells the two
            ' requests apart.
            gAsyncCmmdSend(lngIndexCmd).CommandIndex = gcstAsyncOLSendUploadXM101

        End If
    End Sub

End Class
