''' <summary>
''' Form that shows the connected I200 device's current ID, firmware version, parity and baud rate,
''' and queues download or upload commands for it. Both buttons act only while the global online
''' flags test nonzero, and each appends one entry to the shared array gAsyncCmmdSend. The two
''' entries carry the same six-character buffer and a 1000 timeout, and differ only in CommandIndex.
''' Before queuing a download, an open frmI200_Config form must first save its configuration.
''' </summary>
Public Class frmI200_Dwl_Up

    Private Sub frmI200_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim intX, intY As Integer
        intX = Me.Size.Width
        intY = Me.Size.Height
        ' Docking to the bottom moves the form to the bottom edge of its parent, and that location
        ' is captured before undocking; the saved width and height then undo the stretch the dock
        ' applied.
        Me.Dock = DockStyle.Bottom
        Dim pntLocation As Point = New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = pntLocation
        Me.Size = New Size(intX, intY)
    End Sub
    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngAsyncCounter As Long = 0
        ' This is a bitwise And, so the branch runs when the two values share any set bit;
        ' otherwise the click does nothing.
        If gintOnLineStatus And gcstOnlineState Then
            If MGE_CheckIsFormOpened("frmI200_Config") Then
                Call frmI200_Config.Focus()
                Dim blnOk As Boolean
                blnOk = frmI200_Config.FunBlnSalvarConfigDB_I200
                ' A failed save shows a message and the Download command is not queued.
                If blnOk = False Then
                    Call MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            Dim intIndex As Integer
            Dim strCmd As String
            intIndex = 0
            strCmd = ""
            ' The new index is one past the current upper bound, and ReDim Preserve keeps the
            ' entries already queued.
            lngAsyncCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAsyncCounter)
            gAsyncCmmdSend(lngAsyncCounter).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngAsyncCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncCounter).CommandIndex = gcstAsyncOLDownloadOnlineI200 'Programar.
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngAsyncCounter As Long = 0
        Dim strCmd As String = ""
        If gintOnLineStatus And gcstOnlineState Then
            Dim intID As Integer = 0
            Dim strNome As String = ""
            Call Sub_GetIDandNomeEqui(intID, strNome)
            lngAsyncCounter = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAsyncCounter)
            strCmd = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngAsyncCounter).Buffer = strCmd
            gAsyncCmmdSend(lngAsyncCounter).TimeOut = 1000
            gAsyncCmmdSend(lngAsyncCounter).CommandIndex = gcstAsyncOLSendUploadI200 'Ler todos os parâmetros da configuração.
        End If
    End Sub
End Class
