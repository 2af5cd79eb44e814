''' <summary>
''' Shows the connected equipment's ID, firmware version, parity and baud rate, and queues a
''' download or upload command for it. Each button acts only when gintOnLineStatus And
''' gcstOnlineState is nonzero. It then appends one entry to the shared gAsyncCmmdSend array, with
''' the same six-character buffer built from gbytID and a 1000 timeout. Only CommandIndex differs
''' between the two buttons.
''' </summary>
Public Class frmXM112_Dwl_Up
    Private Sub frmXM112_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAtualIDP1.Text = CStr(gtypCmdLook.intID)
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim intID As Integer
        ' The form is docked to the bottom and then undocked, keeping the location docking gave it
        ' and restoring the size taken before docking, so it sits at the bottom at its design
        ' size.
        Dim ptSize As New System.Drawing.Point(Me.Size)
        Me.Dock = System.Windows.Forms.DockStyle.Bottom
        Dim ptLocation As System.Drawing.Point
        Dim strName As String
        ptLocation = New System.Drawing.Point(Me.Location.X, Me.Location.Y)
        Me.Dock = System.Windows.Forms.DockStyle.None
        Me.Location = ptLocation
        Me.Size = CType(ptSize, System.Drawing.Size)

        intID = 0
        strName = ""
        ' Fills intID and strName by reference; the name becomes the window title.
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

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngIndex As Long

        lngIndex = 0

        'check if equipment connected
        If gintOnLineStatus And gcstOnlineState Then

            ' Before downloading, an open configuration form is asked to save its data.
            If MGE_CheckIsFormOpened("frmXM112_Config") Then
                frmXM112_Config.Focus()
                'check if the configuration was saved
                Dim blnSalvarConfig As Boolean = frmXM112_Config.FunBlnSalvarConfigDB_XM112

                ' A failed save only shows this message; the download is still queued.
                If (blnSalvarConfig = False) Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If

            Dim intID As Integer = 0
            Dim strName As String = ""

            ' Appends after the last entry, so if UBound is 4 the command goes in slot 5; Preserve
            ' keeps the commands already queued.
            lngIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngIndex)

            gAsyncCmmdSend(lngIndex).Buffer = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLDownloadOnlineXM112

        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngIndex As Long
        Dim strTemp As String

        lngIndex = 0
        strTemp = ""


        'check if equipment connected
        If gintOnLineStatus And gcstOnlineState Then

            Dim intID As Integer = 0
            Dim strName As String = ""

            Call Sub_GetIDandNomeEqui(intID, strName)

            lngIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strTemp = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)

            gAsyncCmmdSend(lngIndex).Buffer = strTemp
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendUploadXM112
        End If
    End Sub
End Class
