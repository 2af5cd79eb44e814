Imports GraphicsServer.GSNet


Public Class frmKM710_MonitoraStatus

    Private Sub frmKM710_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Limpar Os activatiors
        lblStatusEnDig.Text = String.Empty
        lblStatusAlarme.Text = String.Empty
        lblStatusAutoManual.Text = String.Empty
        lblSetReset.Text = String.Empty

        ' Until real values arrive, the lamps show input off, alarm off, Manual and Reset.
        AtualizaLeds(0, 0, 1, 0)
    End Sub

    ''' <summary>
    ''' Sets the four lamps and labels from the controller values.
    ''' </summary>
    Public Sub AtualizaLeds(ByVal pintVlrSED As Integer, ByVal pintVlrSRA As Integer, ByVal pintSTA As Integer, ByVal pintSetReset As Integer)
        Dim lintStatus As Byte
        Dim lbytID As Integer = 0
        Dim lbytEstacao As String = ""

        Dim lStopLightSED As GraphicsServer.GSNet.Widgets.StopLight
        Dim lvgpBulbSED As GraphicsServer.GSNet.Widgets.Bulb
        Dim lStopLightComAlarme As GraphicsServer.GSNet.Widgets.StopLight
        Dim lvgpBulbComAlarme As GraphicsServer.GSNet.Widgets.Bulb
        Dim lStopLightStatus As GraphicsServer.GSNet.Widgets.StopLight
        Dim lvgpBulbStatus As GraphicsServer.GSNet.Widgets.Bulb
        Dim lStopLightSetReset As GraphicsServer.GSNet.Widgets.StopLight
        Dim lvgpBulbSetReset As GraphicsServer.GSNet.Widgets.Bulb

        Call Sub_GetIDandNomeEqui(lbytID, lbytEstacao)

        'STATUS SENSOR ENTRADA DIGITAL

        lStopLightSED = DirectCast(VbWidgetSEnDig.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        lvgpBulbSED = lStopLightSED.BulbList.GetBulb(0)

        'STATUS ALARME

        lStopLightComAlarme = DirectCast(VbWidgetSAlarme.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        lvgpBulbComAlarme = lStopLightComAlarme.BulbList.GetBulb(0)

        'STATUS MODO AUTO/MANUAL
        lStopLightStatus = DirectCast(VbWidgetSAutoManual.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        lvgpBulbStatus = lStopLightStatus.BulbList.GetBulb(0)

        'STATUS SET/RESET
        lStopLightSetReset = DirectCast(VbWidgetSetReset.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        lvgpBulbSetReset = lStopLightSetReset.BulbList.GetBulb(0)

        'ATUALIZA LED SENSOR ENTRADA DIGITAL
        If pintVlrSED = 0 Then
            lvgpBulbSED.IsActive = False
            lblStatusEnDig.Text = "Desativado"
        Else
            lvgpBulbSED.IsActive = True
            lblStatusEnDig.Text = "Ativado"
        End If

        'ATUALIZA LED STATUS ALARME
        If pintVlrSRA = 0 Then
            lvgpBulbComAlarme.IsActive = False
            lblStatusAlarme.Text = "Desativado"
        Else
            lvgpBulbComAlarme.IsActive = True
            lblStatusAlarme.Text = "Ativado"
        End If

        'ATUALIZA LED MODO AUTO/MANUAL
        lintStatus = CByte(pintSTA And 1)

        If ((lintStatus = 1)) Then
            lvgpBulbStatus.IsActive = True
            lblStatusAutoManual.Text = "Manual"
        ElseIf ((lintStatus = 0)) Then
            lvgpBulbStatus.IsActive = False
            lblStatusAutoManual.Text = "Automático"
        End If


        'ATUALIZA LED RESET
        If pintSetReset = 1 Then
            lvgpBulbSetReset.IsActive = True
            lblSetReset.Text = "Set"
        Else
            lvgpBulbSetReset.IsActive = False
            lblSetReset.Text = "Reset"
        End If

        ' Repaints now so the new lamp states show at once.
        Me.Refresh()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()


    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click
        Dim lintListOffSet As Integer
        Dim lintValue As Integer
        Dim lngAsyncCmmdSend As Long
        Dim intPos As Integer
        Dim strTmp As String

        lngAsyncCmmdSend = 0

        ' Verifica se o CMM esta respondendo
        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then

            'Processa o valor a ser enviado ao processador
            lintValue = 1

            'Atualiza o objeto que contem informacoes de configuracao do KM710 na tabela Valores_KM710
            If (MDBFunInt_UpdateConfigKM710("REL", lintValue) <= 0) Then
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            intPos = 0
            strTmp = ""

            ' Incrementa o numero de comandos a serem enviados ao CMM
            lngAsyncCmmdSend = UBound(gAsyncCmmdSend) + 1
            ' Grows the shared queue by one slot and uses the new last index as this command's
            ' entry.
            ReDim Preserve gAsyncCmmdSend(lngAsyncCmmdSend)

            lintListOffSet = MDBFunInt_GetOffsetKM710("REL")
            ' An offset of -1 means the parameter offset could not be found, so no frame is built.
            If lintListOffSet > -1 Then
                'Monta o comando para escrita do parametro REL no processador
                With gAsyncCmmdSend(lngAsyncCmmdSend)
                    ' Frame layout: station ID, byte 6, offset high and low byte, value high and
                    ' low byte. For offset 300 and value 1 this gives Chr(gbytID), Chr(6), Chr(1),
                    ' Chr(44), Chr(0), Chr(1).
                    .Buffer = Chr(gbytID) + Chr(6) + Chr(lintListOffSet \ 256) + Chr(lintListOffSet Mod 256) + Chr(lintValue \ 256) + Chr(lintValue Mod 256)
                End With

                gAsyncCmmdSend(lngAsyncCmmdSend).TimeOut = 1000
                gAsyncCmmdSend(lngAsyncCmmdSend).CommandIndex = gcstAsyncOLSendCmdSetResetKM710

            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

    End Sub

    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click
        Dim lintListOffSet As Integer
        Dim lintValue As Integer
        Dim lngAsyncCmmdSend As Long
        Dim intPos As Integer
        Dim strTmp As String

        lngAsyncCmmdSend = 0

        ' Verifica se o CMM esta respondendo
        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then

            'Processa o valor a ser enviado ao processador
            lintValue = 0

            'Atualiza o objeto que contem informacoes de configuracao do KM710 na tabela Valores_KM710
            If (MDBFunInt_UpdateConfigKM710("REL", lintValue) <= 0) Then
                MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
            intPos = 0
            strTmp = ""

            ' Incrementa o numero de comandos a serem enviados ao CMM
            lngAsyncCmmdSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngAsyncCmmdSend)

            lintListOffSet = MDBFunInt_GetOffsetKM710("REL")
            If lintListOffSet > -1 Then
                'Monta o comando para escrita do parametro REL no processador
                With gAsyncCmmdSend(lngAsyncCmmdSend)
                    .Buffer = Chr(gbytID) + Chr(6) + Chr(lintListOffSet \ 256) + Chr(lintListOffSet Mod 256) + Chr(lintValue \ 256) + Chr(lintValue Mod 256)
                End With

                gAsyncCmmdSend(lngAsyncCmmdSend).TimeOut = 1000
                gAsyncCmmdSend(lngAsyncCmmdSend).CommandIndex = gcstAsyncOLSendCmdSetResetKM710

            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
    End Sub
End Class
