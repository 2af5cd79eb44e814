' Shows the connected device's ID, firmware version, parity and baud rate, and lets the user queue
' a download or an upload command. The constructor makes the form a child of frmMain, and Load
' fills the boxes from global state and places the form at the parent's bottom edge. Each button
' works only while the online status bit is set. It then appends an entry to the shared
' gAsyncCmmdSend array with a 1000 timeout and its own command index.
Option Strict Off
Option Explicit On
Public Class frmC200_Dwl_Up

    ''' <summary>
    ''' The location read while docked to Bottom is kept after docking is switched off, so the form
    ''' sits at the bottom edge but keeps its designed size.
    ''' </summary>
    Private Sub frmC200_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim PointSize As Point

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'SALVA TAMANHO DO FORM
        PointSize = New Point(Me.Size)

        'Primeiro ajusta para o Bottom
        Me.Dock = DockStyle.Bottom

        'Salva posição já alterada para o Bottom mas ainda não ajustada para Dock.none
        Dim PointLocation As New Point(Me.Location.X, Me.Location.Y)


        'FIX PARA BUG QUE ALTERA TAMANHO DO FORM QUANDO SE VOLTA DAR DOCK
        Me.Dock = DockStyle.None
        'AJUSTA POSIÇÃO
        Me.Location = PointLocation
        'AJUSTA TAMANHO
        Me.Size = PointSize


    End Sub
    Public Sub New()

        ' This call is required by the designer
        Call InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim index As Long = 0

        ' When no bit of gcstOnlineState is set in gintOnLineStatus, the click does nothing.
        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then
            Dim boolRespostaDaFuncao As Boolean
            ' An open configuration form is saved first, and if that save fails nothing is queued.
            If MGE_CheckIsFormOpened("frmc200_Config") Then
                frmC200_Config.Focus()
                boolRespostaDaFuncao = frmC200_Config.FunBlnSalvarConfigDB_C200()
                If boolRespostaDaFuncao = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            Dim lngTimeOut As Integer = 0
            Dim strResp As String = ""

            ' The new entry goes one past the current upper bound, so if UBound is 2 the entry is
            ' written at 3 while ReDim Preserve keeps entries 0 to 2.
            index = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(index)

            ' The frame is the device ID character followed by 3, 0, 0, 0, 1, the same bytes the
            ' upload sends, so only CommandIndex tells the two commands apart.
            gAsyncCmmdSend(index).Buffer = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)
            gAsyncCmmdSend(index).TimeOut = 1000
            gAsyncCmmdSend(index).CommandIndex = gcstAsyncOLDownloadOnlineC200   ' COMANDO 701

        End If

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim index As Long = 0
        Dim strResp As String = ""

        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then

            Dim lngTimeOut As Integer = 0
            Dim strResp1 As String = ""

            ' Before the upload is queued, Sub_GetIDandNomeEqui is called with a zero timeout and
            ' an empty response string.
            Call Sub_GetIDandNomeEqui(lngTimeOut, strResp1)

            index = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(index)

            strResp = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)

            gAsyncCmmdSend(index).Buffer = strResp
            gAsyncCmmdSend(index).TimeOut = 1000
            gAsyncCmmdSend(index).CommandIndex = gcstAsyncOLSendUploadC200   ' COMANDO 702

        End If

    End Sub

End Class
