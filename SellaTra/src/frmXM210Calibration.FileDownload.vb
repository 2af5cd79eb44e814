Option Strict Off
Option Explicit On

Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

#Region "Fields"

    Private Sub cmdCorrPT100mAC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Bit 0 of gintOnLineStatus must be set. If it is clear, the click does nothing and shows
        ' no message.
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ' The queue grows by one and the new command always goes in the last slot, after any
            ' that are still pending.
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            ' The frame is ID, "@", password high byte, password low byte, command 18, sub-code,
            ' then two zero data bytes, eight characters in all. For a password of 1234 the bytes
            ' are 4 and 210 (4*256+210). Both bytes stay in 0-255 only when the password is in
            ' 0-65535.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(1) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC2

        End If

    End Sub
    Private Sub cmdCorrPT100mAC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            ' Same frame as the AC2 handler. Across these handlers the sub-code is always
            ' CommandIndex minus 44, so here 47 gives sub-code 3.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(3) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC4

        End If
    End Sub
    Private Sub cmdCorrPT100mAC5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(4) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC5

        End If
    End Sub
    Private Sub cmdCorrPT100mAC6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(5) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC6

        End If
    End Sub
    Private Sub cmdCorrPT100mAC7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(6) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC7

        End If
    End Sub
    Private Sub cmdCorrPT100mAC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(7) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC8

        End If
    End Sub
    Private Sub cmdCorrPT100mAC9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(8) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC9

        End If
    End Sub
    Private Sub cmdCorrPT100mAC10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            Dim varZeroPreAd As Single
            Dim varZeroPre As String

            varZeroPreAd = 0
            varZeroPre = ""

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strData = "" & Chr(0) & Chr(0) '0000

            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(18) & Chr(9) & strData
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC10

        End If
    End Sub

    Private Sub cmdSpan10V_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click
        Dim lngIndex As Long
        Dim strCmmd As String

        lngIndex = 0
        strCmmd = "" 'Salva o comando

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Command 7 with three zero bytes keeps the same eight-character frame as the
            ' correction commands, but it is queued under CommandIndex 18.
            strCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibDM310 \ 256) & Chr(gintSenhaCalibDM310 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCalibDM310Span10V

        End If
    End Sub

    Private Sub gbEscalaPT100350mV_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbSpanSAnaCorr_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub gbCalibracao_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbCalibracao.Enter

    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        'Lê os calibradores
        MDC_SubSendCmd11()
    End Sub

    Private Sub cmdTensaoRefAD_CursorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.CursorChanged

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCriadoEm.Click

    End Sub

    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        Dim frn As Short
        Dim strFullFileName As String
        Dim strSplitFile() As String
        Dim strFullFileNameToCopy As String
        Dim strLastChar As String

        strFullFileName = ""

        strLastChar = ""

        Dim openFileDialog1 As New OpenFileDialog()

        Try

            openFileDialog1.InitialDirectory = gstrAppPath & "Working"
            openFileDialog1.Filter = "Files (*.dmc)|*.dmc"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True

            openFileDialog1.Title = Mod_General.GetStrings(251 + gintLanguage)


            If openFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                'Select the file to open
                strFullFileNameToCopy = openFileDialog1.FileName

                'Clean the last char
                strLastChar = ""

                'Cursor Waiting
                Application.UseWaitCursor = True

                'Select the file to open
                strFullFileName = strFullFileNameToCopy

                Dim file As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strFullFileName)
                ' These Text assignments depend on Option Strict Off to turn the dates and the
                ' byte count into strings.
                lblAcessadoEm.Text = file.LastAccessTime
                lblCriadoEm.Text = file.CreationTime
                lblModificadoEm.Text = file.LastWriteTime
                lblTamanho.Text = file.Length


                'Localiza o util da string
                Dim iCount As Int16
                iCount = 0

                Dim strFileName As String
                strFileName = ""

                ' The last piece after splitting on "\" is the file name, so "C:\Working\cal.dmc"
                ' gives "cal.dmc".
                strSplitFile = strFullFileNameToCopy.Split("\")
                iCount = strSplitFile.GetUpperBound(0)
                strFileName = strSplitFile(iCount)

                'Set text to the textbox
                txtPathArquivoCal.Text = strFullFileNameToCopy


                strSplitFile = strFileName.Split(".")
                Dim strTemp As String
                strTemp = strSplitFile(0)

                'OPEN THE FILE TO CHANGE
                Dim intIndex As Integer
                Dim intCharNum As Integer
                Dim strLINE As String
                Dim strVAR As String
                Dim strByte As String
                Dim strFinal As String
                Dim iChTmp As Integer
                Dim intHex As Short = 0

                'OPEN THE FILE TO CHANGE
                'Ex.: One Temperature Calibration Line
                '           x   y   x   y x    y 
                'A5 5A 00 50 0F 1C 02 00 00 00 00 00 00 AA 2C 6B 47 01 00 
                ' 0  1  2  3  4  5  6  7  8  9 10 11 12 13 14 15 16 17 18
                '5030,0000,005D => Comando escrito na placa calibração de temperatura A5 50 01 00189C 00E181  DA45 0001  7B7D
                frn = FreeFile() '------------------------------------------------------------------------
                ' Resetting to one element throws away the lines of any file loaded before. The
                ' array then holds only the new file.
                ReDim fstrDwlFileDefaultDM(0)

                FileOpen(frn, strFullFileName, OpenMode.Input)

                While Not EOF(frn)
                    'MAIN LOOP
                    strLINE = LineInput(frn) 'Obtem a linha

                    intCharNum = Len(strLINE) 'Get the number of characters

                    strFinal = ""

                    ' Each pair of hex digits becomes one character. For example, "A55A00" gives
                    ' three characters with codes &HA5, &H5A and 0. On a line of odd length the
                    ' last Mid returns one digit, which is read as its own value.
                    For intIndex = 1 To intCharNum Step 2
                        'FOR EACH BYTE OR EACH WORD

                        'PEGA O CARACTER HEXA
                        strByte = Mid(strLINE, intIndex, 2)
                        'CONVERTE O CARACTER HEXA PARA BINARIO
                        intHex = CShort("&H" & strByte)
                        'CONVERTE O BINÁRIO PARA ASCII
                        strFinal = strFinal & Chr(intHex)
                    Next intIndex

                    'AQUI ENVIO PARA A ESCRITA NO ARQUIVO DEFAULT
                    fstrDwlFileDefaultDM(UBound(fstrDwlFileDefaultDM)) = strFinal
                    ' The array grows only while more lines remain, so there is no empty slot at
                    ' the end. An empty file leaves a single element that is Nothing.
                    If Not EOF(frn) Then
                        ReDim Preserve fstrDwlFileDefaultDM(UBound(fstrDwlFileDefaultDM) + 1)
                    End If
                End While

                FileClose(frn)

                Application.UseWaitCursor = False

            End If

            'Enable the button to burn only when the file to send has a length greater than one char
            If strFullFileName.Length > 0 Then
                cmdDownload.Enabled = True
            Else
                cmdDownload.Enabled = False
            End If
        Catch ex As Exception
            ' This also resets the wait cursor, which would otherwise stay on after a failure
            ' during the read.
            cmdDownload.Enabled = False
            Application.UseWaitCursor = False
        End Try
    End Sub

    Function FunBln_DwlDefaultFile() As Boolean
        Dim lngMSRecived As Double
        Dim lngMSSend As Double
        Dim intCntLoopTentRepeat As Integer
        Dim intBlockNum As Integer
        Dim lngTimeOut As Double
        Dim intTemp As Short
        Dim intIndex As Integer
        Dim strMessage As String
        Dim strCmd As String
        Dim strCmdSend As String
        Dim intCmd As Short

        lngMSRecived = 0
        lngMSSend = 0

        strMessage = ""
        intTemp = 0

        intBlockNum = 0

        strCmd = ""
        strCmdSend = ""
        intCmd = 0

        ' The function returns True only if every line passed; only the line after the loop sets
        ' True.
        FunBln_DwlDefaultFile = False

        ' Any runtime error, including an array that was never loaded, lands at ComError. The
        ' progress window is closed there and the function returns False.
        On Error GoTo ComError

        Application.UseWaitCursor = True

        'Abre form indicativo de prog.
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront() 'Vai para frente

        Dim intFinalIndex As Integer
        ' The progress maximum is the line count. For 10 lines the upper bound is 9 and the
        ' maximum is 10, and lngCurrentSize runs 1 to 10, so Value never goes past Maximum.
        intFinalIndex = fstrDwlFileDefaultDM.GetUpperBound(0)
        sub_SettingPartProg(1, intFinalIndex + 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intFinalIndex + 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngCurrentSize, lngMaxSize As Long

        lngCurrentSize = 0

        sub_RxTxImg(False)

        'Envia mem.
        For intIndex = 0 To intFinalIndex

            strCmdSend = fstrDwlFileDefaultDM(intIndex)
            ' The counter goes up before the line is sent, so the bar shows the line in progress,
            ' not the lines already confirmed.
            lngCurrentSize = lngCurrentSize + 1
            'Setting percent progress
            sub_UpdatePrgBar(lngCurrentSize, False)

            frmMain.sbStatusBar_Panel3.Value = lngCurrentSize

            intTemp = 0


            'ENVIA O COMANDO DE DADOS QUE FOI ENVIADO PELO ARQUIVO
            intCmd = Asc(Mid(strCmdSend, 2, 1))

            intTemp = 0
            ' Only codes &H10 and &H41 get a non-zero fourth argument (8 and 4). Every other code
            ' passes 0.
            If intCmd = &H10 Then intTemp = 8
            If intCmd = &H41 Then intTemp = 4


            'Funciona muito bem para o ID
            'Não pode mudar o ID da porta de comunicação
            'Não pode mudar o modelo do sistema
            'Só a data e o número de série podem ser alterados

            'Se vier valor não considerar na definição do ID e serial number

            'Precisa reiniciar o XM para habilitar alterações no serial e no ID

            strCmd = ""
            'Clear the number of tries
            intCntLoopTentRepeat = 1
            Do
                If Not MCO_FunboolEnvRecDado(gbytID, strCmdSend, strCmd, intTemp, False, DM510_TIME_OUT_NO_RECEIBED_10_SEC) Then
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If


                ' DoEvents runs only when gbytTipoConexao is below 2. With other values the form
                ' does not repaint during the exchange.
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    Application.DoEvents()
                End If

                'Get response only in hex format
                MCO_Sub_GeraCRC_TCP_Com(strCmd)

                If Len(strCmd) > 2 Then
                    If MCO_funbool_ComparaCRC(strCmd) Then 'Test CRC
                        'Se o comando é diferente do enviado

                        If Asc(Mid(strCmd, 2, 1)) <> intCmd + &H80 Then

                            If intCmd = &H41 Then
                                lngTimeOut = DateAndTime.Timer
                                ' This busy-waits just over one second on the UI thread and never
                                ' calls DoEvents. Then the next line goes, as for other codes.
                                Do
                                Loop Until DateAndTime.Timer - lngTimeOut > 1
                                Exit Do
                            Else
                                Exit Do
                            End If

                        ElseIf Asc(Mid(strCmd, 2, 1)) = intCmd + &H80 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function

                        End If
                    Else
                        MsgBox(Mod_General.GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If

                'This must be executed just once
                If intCntLoopTentRepeat > 0 Then
                    'Mensagem de erro
                    MsgBox(Mod_General.GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                intCntLoopTentRepeat = intCntLoopTentRepeat + 1
            Loop Until intCntLoopTentRepeat > 1
        Next intIndex

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DwlDefaultFile = True

        Application.UseWaitCursor = False

        Exit Function

ComError:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngIndex As Long
        Dim strCmmd As String
        Dim strData As String

        lngIndex = 0
        strCmmd = ""

        'Verifica se é comando comm Polling
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(Mod_General.GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            'Enfiula um comando para o sistema.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCmmd = ""
            ' The queued entry has no bytes; CommandIndex 60 is all that marks it. The file lines
            ' are not put in the queue here.
            gAsyncCmmdSend(lngIndex).Buffer = strCmmd

            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendDMFile

        End If
    End Sub


    Private Sub tabCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalibracao.Click
        Select Case tabCalibracao.SelectedIndex
            Case 0
            Case 1

            Case 2

                'Enable the button to burn only when the file to send has a length greater than one char
                If txtPathArquivoCal.Text.Length > 0 Then
                    cmdDownload.Enabled = True
                Else
                    cmdDownload.Enabled = False
                End If

        End Select

    End Sub

    Private Sub tabZeroSpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub
#End Region

End Class
