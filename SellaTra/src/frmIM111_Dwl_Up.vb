Public Class frmIM111_Dwl_Up

    Private Sub frmIM111_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim Size1 As Point
        Dim Loc2 As Point
        Dim Loc1 As Point

        ' Docking to the bottom stretches the form, so its size is kept here and restored after
        ' undocking.
        Size1 = Me.Size

        Me.Dock = DockStyle.Bottom
        Loc1 = Location
        Loc2 = New Point(Loc1.X, Me.Location.Y)

        Me.Dock = System.Windows.Forms.DockStyle.None
        Me.Location = Loc2

        Me.Size = Size1


    End Sub
    ''' <summary>
    ''' Sets the MDI parent before the form is shown.
    ''' </summary>
    Public Sub New()

        ' Essa chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicionar quaisquer inicializações após a chamada subrotina InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click

        Dim lngComSizeAsync As Long = 0
        Dim bln_res As Boolean

        ' Only bit 0 of the status is tested; when it is clear the click does nothing and shows no
        ' message.
        If gintOnLineStatus And gcstOnlineState Then

            If MGE_CheckIsFormOpened("frmIM111_Config") Then
                frmIM111_Config.Focus() 'garante ao funçao FunBlnSalvarConfigDB_IM111 estar lendo as infos do Form ativo

                ' A failed save shows the message and the download command below is not
                ' queued.
                bln_res = frmIM111_Config.FunBlnSalvarConfigDB_IM111()
                If bln_res = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            Dim lngQtdObj As Integer = 0
            Dim lngQtdComb As String = ""

            ' UBound plus one is the new last slot, e.g. UBound 4 gives index 5.
            lngComSizeAsync = UBound(gAsyncCmmdSend) + 1
            'Atualiza o numero maximo de comando na fila gAsyncCmmd. UBoud retorna o maximo item adicionado, e com +1 adiciona um item 
            ReDim Preserve gAsyncCmmdSend(lngComSizeAsync)
            ' Download and upload queue the same frame; only CommandIndex (801 here, 802 for
            ' upload) tells them apart.
            gAsyncCmmdSend(lngComSizeAsync).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngComSizeAsync).TimeOut = 1000
            gAsyncCmmdSend(lngComSizeAsync).CommandIndex = gcstAsyncOLDownloadOnlineIM111 'Comando Download IM111

        End If

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngComSizeAsync As Long = 0
        Dim StrProvisorio As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            Dim lngQtdObj As Integer = 0
            Dim lngQtdComb As String = ""
            Call Sub_GetIDandNomeEqui(lngQtdObj, lngQtdComb)

            lngComSizeAsync = UBound(gAsyncCmmdSend) + 1
            'Atualiza o numero maximo de comando na fila gAsyncCmmd. UBoud retorna o maximo item adicionado, e com +1 adiciona um item 
            ReDim Preserve gAsyncCmmdSend(lngComSizeAsync)
            StrProvisorio = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngComSizeAsync).Buffer = StrProvisorio
            gAsyncCmmdSend(lngComSizeAsync).TimeOut = 1000
            gAsyncCmmdSend(lngComSizeAsync).CommandIndex = gcstAsyncOLSendUploadIM111 'Comando Ler Memoria

        End If


    End Sub

End Class
