' Shows the logging state of four rules as stop-light bulbs and downloads files from a DL200
' device over a command/response protocol. FunBlnBaixarTodosArquivos walks the shared download
' list and, for each entry, sets the globals gstrArquivoDL200 (local target path) and
' glngNumFramesDL200BaixarArquivo (expected frame count). It then hands off to a per-file sender.
' FunBlnSendCmdBaixarArquivo reads those same globals to size its progress bars and append
' received frames to the target file. Both routines honour the shared cancel flag
' gblnCancelTransfData and reset the wait cursor on every exit they take.
#Region "Option"

Option Explicit On

#End Region

#Region "Imports"

Imports System.Threading
Imports System.Convert
Imports System.IO

#End Region

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

#Region "Func/Sub"

    ''' <summary>
    ''' Copies the four rule states from gstrArrayStatus into the bulb widgets and status labels.
    ''' </summary>
    Public Sub DL200_AtualizaLeds()
        Dim intIDEQUI As Integer
        Dim strNOMEEQUI As String = ""

        Call Sub_GetIDandNomeEqui(intIDEQUI, strNOMEEQUI)
        Try
            Dim structR1, structR2, structR3, structR4 As GraphicsServer.GSNet.Widgets.StopLight
            Dim Bulb1, Bulb2, Bulb3, Bulb4 As GraphicsServer.GSNet.Widgets.Bulb

            ' Elements 2 to 5 of the status array map to rules 1 to 4; elements 0 and 1 are not
            ' read here.
            Dim intStatus1 As Integer = gstrArrayStatus(2)
            Dim intStatus2 As Integer = gstrArrayStatus(3)
            Dim intStatus3 As Integer = gstrArrayStatus(4)
            Dim intStatus4 As Integer = gstrArrayStatus(5)

            ' Each widget is expected to hold a StopLight as its first device, and only its first
            ' bulb is driven; an empty DeviceList lands in the Catch below.
            structR1 = CType(VbWidgetSRegra1.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
            Bulb1 = structR1.BulbList.GetBulb(0)

            structR2 = CType(VbWidgetSRegra2.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
            Bulb2 = structR2.BulbList.GetBulb(0)

            structR3 = CType(VbWidgetSRegra3.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
            Bulb3 = structR3.BulbList.GetBulb(0)

            structR4 = CType(VbWidgetSRegra4.Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
            Bulb4 = structR4.BulbList.GetBulb(0)

            lblStatusRegra1.Visible = True
            lblStatusRegra2.Visible = True
            lblStatusRegra3.Visible = True
            lblStatusRegra4.Visible = True

            ' Only the value 1 counts as logging; 0, 2 or any other number shows the rule as not
            ' logging.
            If intStatus1 = 1 Then
                Bulb1.IsActive = True
                lblStatusRegra1.Text = "Logando"
            Else
                Bulb1.IsActive = False
                lblStatusRegra1.Text = "Não Logando"
            End If

            If intStatus2 = 1 Then
                Bulb2.IsActive = True
                lblStatusRegra2.Text = "Logando"
            Else
                Bulb2.IsActive = False
                lblStatusRegra2.Text = "Não Logando"
            End If

            If intStatus3 = 1 Then
                Bulb3.IsActive = True
                lblStatusRegra3.Text = "Logando"
            Else
                Bulb3.IsActive = False
                lblStatusRegra3.Text = "Não Logando"
            End If

            If intStatus4 = 1 Then
                Bulb4.IsActive = True
                lblStatusRegra4.Text = "Logando"
            Else
                Bulb4.IsActive = False
                lblStatusRegra4.Text = "Não Logando"
            End If
            ' Repainting the group boxes makes the new bulb states and texts appear at once,
            ' without waiting for the next paint cycle.
            gbStatusR1.Refresh()
            gbStatusR2.Refresh()
            gbStatusR3.Refresh()
            gbStatusR4.Refresh()
        Catch ex As Exception
            ' Any failure in the block, such as a status value that cannot become an Integer or a
            ' widget of another type, ends here with one generic message.
            Call Mod_ShowFormMessageError("Erro leitura STATUS", "Este problema pode estar associado a configuração da regra.", CStr(4))
        End Try

    End Sub

    ''' <summary>
    ''' Downloads every entry of gstructBaixarTodosArquivos in order and marks the outcome on the
    ''' matching ListView row.
    ''' </summary>
    Function FunBlnBaixarTodosArquivos() As Boolean
        Dim intArrayCounter As Short, strBufferToSend As String
        Dim blnArqY_N As Boolean, blnArquivoTransfer As Boolean, blnTransfN As Boolean
        Try
            ' Row i of ListView1 must correspond to entry i of the array, since the loop index
            ' addresses both.
            For intArrayCounter = 0 To gstructBaixarTodosArquivos.Length - 1
                gdblTimeCycle = 0 'zera tempo de durção de download de comando

                strBufferToSend = "DL200 DWL " + gstructBaixarTodosArquivos(intArrayCounter).Nome
                ' These globals must be set before the send call, because
                ' FunBlnSendCmdBaixarArquivo in this file reads the path and frame count from them
                ' rather than from parameters.
                gstrArquivoDL200 = gstructBaixarTodosArquivos(intArrayCounter).Caminho 'nome do arquivo possui a extensão .bin
                glngNumFramesDL200BaixarArquivo = gstructBaixarTodosArquivos(intArrayCounter).slngTamanho

                ' An existing file matters because the receive code appends to the target rather
                ' than overwriting it.
                blnArqY_N = My.Computer.FileSystem.FileExists(gstrArquivoDL200)
                If blnArqY_N = True Then
                    If MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " + gstrArquivoDL200 + " Você quer substituí-lo?", CType((MsgBoxStyle.YesNo + MsgBoxStyle.Question), MsgBoxStyle)) = MsgBoxResult.Yes Then
                        ' The old file goes to the Recycle Bin, so the user can still recover it
                        ' after replacing it.
                        My.Computer.FileSystem.DeleteFile(gstrArquivoDL200, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        blnArquivoTransfer = FunBlnSendCmdBaixarTodosArquivos(strBufferToSend, gstructBaixarTodosArquivos(intArrayCounter).Nome)
                        If blnArquivoTransfer = True Then
                            ' Image index 1 marks a successful transfer and 2 a failed one.
                            ListView1.Items.Item(intArrayCounter).ImageIndex = 1
                        Else
                            ListView1.Items.Item(intArrayCounter).ImageIndex = 2
                        End If

                    Else
                        ' If the user keeps the old file, the entry is skipped and its row icon is
                        ' left unchanged.
                        Application.UseWaitCursor = False
                    End If
                Else
                    blnTransfN = FunBlnSendCmdBaixarTodosArquivos(strBufferToSend, gstructBaixarTodosArquivos(intArrayCounter).Nome)
                    If blnTransfN = True Then
                        ListView1.Items.Item(intArrayCounter).ImageIndex = 1
                    Else
                        ListView1.Items.Item(intArrayCounter).ImageIndex = 2
                    End If
                End If

                ' The cancel flag is checked only after a file finishes, so it stops the remaining
                ' entries but never interrupts the current one from here.
                If gblnCancelTransfData = True Then
                    Exit For
                End If
            Next

            Application.UseWaitCursor = False
        Catch ex As Exception
            MsgBox("Erro ao baixar arquivos: " & ex.Message, MsgBoxStyle.Critical)
            Application.UseWaitCursor = False
        End Try

    End Function

    ''' <summary>
    ''' Sends the opening command in pstrBuffer, then requests numbered frames until the device
    ''' reports the last one. Each frame's payload is appended to gstrArquivoDL200, and the function
    ''' returns True only when the closing frame arrives.
    ''' </summary>
    Public Function FunBlnSendCmdBaixarArquivo(ByVal pstrBuffer As String) As Boolean
        Try
            ' Raised for the whole transfer and lowered again on both the normal exit and the
            ' exception exit.
            gblnBaixarArquivoDL200 = True
            gdblTimeCycle = 0 'zera tempo de durção de download de comando
            FunBlnSendCmdBaixarArquivo = False
            Dim shrFramesDL200 As Short = False
            Dim blnReceIniciada As Boolean = False
            ' The value 512 goes to MCO_FunboolEnvRecDado with every send.
            shrFramesDL200 = 512

            Application.UseWaitCursor = False

            'Controla Expiração de transferência serial.
            Call Sub_CtrlExpMem(False)


            Dim strReceBuffer As String = ""
            Dim strSendBuffer As String = ""
            Dim strBufferFinal As String = String.Empty

            Dim intTimesSend As Integer = 0
            Dim blnCancel As Boolean = False

            Dim dblPacoteBaixa As Long = 0
            Dim dblPacoteControle As Long = 0
            Dim blnEnc As Boolean = False
            Dim intCountPrgBar As Integer = 0

            Dim dblTempoIni As Double
            Dim dblCalcTime As Double = 0

            frmMain.sbStatusBar_Panel3.Visible = True
            frmPrgBar.Show()
            frmPrgBar.SubBlnHabilitaCmdCancel(True)

            Call sub_EnableImg(False)

            Call sub_UpdatePrgBar(0, False) 'atualizar barra porgresso.
            ' Both progress displays are scaled to the expected frame count, and each accepted
            ' frame advances them by one.
            Call sub_SettingPartProg(3, CType(glngNumFramesDL200BaixarArquivo, Integer))
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Value = 0
            frmMain.sbStatusBar_Panel3.Maximum = CType(glngNumFramesDL200BaixarArquivo, Integer)

            frmPrgBar.lblStatus.Text = "Transferindo arquivo do DL200. Por favor aguarde. ..."

            ' Each pass of the Do loop handles one frame request. It repeats while blnReceIniciada
            ' is True, and every stop path clears that flag or leaves with Exit Do.
            Do

                ' Up to three attempts per frame. An accepted frame leaves with Exit For, so the
                ' attempt count starts again at 1 for the next frame.
                For intTimesSend = 1 To 3

                    strReceBuffer = Nothing

                    Call sub_RxTxImg(False)

                    ' Once cancel is requested, the abort command replaces the next frame request.
                    If gblnCancelTransfData = True Then
                        strSendBuffer = "DL200 ABORT"
                        blnCancel = True
                    Else
                        If blnReceIniciada = False Then
                            strSendBuffer = Trim(pstrBuffer)
                        Else
                            ' After the device accepts the opening command, each request names the
                            ' frame wanted; for example, frame 1 is requested as "DL200 FRM 1 .".
                            strSendBuffer = "DL200 FRM " & dblPacoteBaixa & " ."
                        End If
                    End If

                    ' Timer is measured in seconds, so the elapsed time added later is in seconds.
                    dblTempoIni = Microsoft.VisualBasic.Timer 'obtém hora atual no timer

#Disable Warning BC42016 ' Conversão implícita de "Object" para "Integer".
                    ' A failed send or receive ends the whole transfer, not just this attempt.
                    If MCO_FunboolEnvRecDado(intTimesSend, strSendBuffer, strReceBuffer, shrFramesDL200, False, 60) = False Then
#Disable Warning BC42016 ' Conversão implícita de "Object" para "Integer".

                        MsgBox("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        blnReceIniciada = False
                        Exit Do
                    End If

                    ' The abort counts as confirmed only when the device echoes the exact abort
                    ' text. In that case a cancel marker with the current time is appended to the
                    ' partial file; any other reply is shown as an error code.
                    If gblnCancelTransfData And blnCancel = True Then
                        If strReceBuffer = strSendBuffer Then
                            MsgBox("Cancelado transferência de dados do arquivo!", MsgBoxStyle.Exclamation, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Application.UseWaitCursor = False
                            blnReceIniciada = False
                            My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********Tranfer Cancelled!********* " & DateTime.Now.ToString, True)

                            Exit Do
                        Else
                            blnReceIniciada = False
                            MsgBox("Arquivo não baixado. Código: " & strReceBuffer, MsgBoxStyle.Exclamation)
                            Exit Do
                        End If
                    End If

                    If blnReceIniciada = False Then
                        ' A reply ending in "K" starts reception and sets the next wanted frame to
                        ' 1. Any other reply ends the download and leaves earlier output
                        ' untouched.
                        If strReceBuffer.EndsWith("K") Then
                            blnReceIniciada = True
                            dblPacoteBaixa = 1
                        Else 'CS7=142 contém o código de erro, CS8=CS9="0000". Não importa qual é o erro a transferência de arquivo é abortada, mas os arquivos que já foram salvos não são deletados.
                            MsgBox("Arquivo não baixado. Código: " & strReceBuffer, MsgBoxStyle.Exclamation)
                            Exit Do
                        End If
                    Else
                        'lê dados da mensagem recebida do DL200
                        Dim strSplit As String() = strReceBuffer.Split(" ")

                        ' The third space-separated field carries either a frame number or a
                        ' status word. A reply with fewer than three fields raises an exception
                        ' that the outer Catch reports as an aborted transfer.
                        If strSplit(2) = "ABORTED" Or strSplit(2) = "END" Or strSplit(2) = "DONT" Then
                            blnReceIniciada = False
                            MsgBox("Arquivo não baixado. Código: " & strReceBuffer, MsgBoxStyle.Exclamation)
                            Exit Do
                        End If
                        Dim intPacoteRecebido As Integer = CType(Val(strSplit(2)), Integer)
                        ' A reply is accepted when its number equals the frame requested, or when
                        ' it is 0, which marks the last data frame.
                        If intPacoteRecebido = dblPacoteBaixa Or intPacoteRecebido = 0 Then
                            ' A wanted value of 0 means the previous reply was the last data
                            ' frame. This reply only closes the file with an end marker and
                            ' reports success.
                            If dblPacoteBaixa = 0 Then
                                My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, "*********End of file!********* " & DateTime.Now.ToString, True)
                                MsgBox("Arquivo recebido com sucesso!", MsgBoxStyle.Exclamation)
                                blnReceIniciada = False
                                FunBlnSendCmdBaixarArquivo = True
                                Exit Do
                            End If

                            Dim intCnt As Integer
                            Dim intAscii As Integer
                            ' The fourth field gives the payload size, and the payload starts at
                            ' character 22. If the sizes differ, the frame is not written and the
                            ' loop falls through to a retry of the same request.
                            Dim intTamDados As Integer = CType(Val(strSplit(3)), Integer)
                            strBufferFinal = Mid(strReceBuffer, 22)
                            If intTamDados = strBufferFinal.Length Then
                                dblPacoteControle += 1
                                If dblPacoteControle = 1 Then
                                    ' Only the first accepted frame is inspected for its format.
                                    ' The text after the first ":" on its first line decides the
                                    ' handling: "E" means encoded, "N" means plain, and anything
                                    ' else means invalid.
                                    Dim arrString As String() = strReceBuffer.Split(vbLf)

                                    Dim arrStringCrypt As String() = arrString(0).Split(New Char() {":"c})

                                    Dim strStringCrypt1 As String = arrStringCrypt(1)
                                    strStringCrypt1.Trim()

                                    Dim n As Integer
                                    If strStringCrypt1.Contains("E") Then
                                        strBufferFinal = Mid(strReceBuffer, 31)
                                        blnEnc = True
                                        ' For an encoded payload, which starts at character 31,
                                        ' each character code has 10 subtracted and is then XORed
                                        ' with 51. For example, code 75 gives 65, and 65 XOR 51
                                        ' gives 114.
                                        For n = 1 To strBufferFinal.Length
                                            intAscii = Asc(Mid(strBufferFinal, n, 1)) - 10
                                            intAscii = intAscii Xor 51
                                            Mid(strBufferFinal, n, 1) = CType(Chr(intAscii), Char)

                                        Next
                                        ' The "FORMAT: E" prefix is written only ahead of the
                                        ' first frame's data.
                                        strBufferFinal = "FORMAT: E" + strBufferFinal
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, strBufferFinal, True)
                                    ElseIf strStringCrypt1.Contains("N") Then

                                        blnEnc = False
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, strBufferFinal, True)
                                    Else
                                        ' The error text is left in gstrDL200BufferDwlFile and no
                                        ' message box is shown; the loop simply ends.
                                        gstrDL200BufferDwlFile = "Arquivo inválido ou corrompido. " + strReceBuffer
                                        blnReceIniciada = False
                                        Exit Do
                                    End If
                                Else
                                    ' Later frames reuse the format chosen on the first frame,
                                    ' held in blnEnc.
                                    If blnEnc = True Then
                                        For intCnt = 1 To strBufferFinal.Length
                                            intAscii = Asc(Mid(strBufferFinal, intCnt, 1)) - 10
                                            intAscii = intAscii Xor 51
                                            Mid(strBufferFinal, intCnt, 1) = CType(Chr(intAscii), Char)

                                        Next
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, strBufferFinal, True)
                                    Else
                                        My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, strBufferFinal, True)
                                    End If
                                End If

                                ' After the last data frame, the wanted value becomes 0. The next
                                ' pass then requests "DL200 FRM 0 ." and completes through the
                                ' end-of-file branch above.
                                If intPacoteRecebido = 0 Then
                                    dblPacoteBaixa = 0
                                Else
                                    dblPacoteBaixa += 1
                                    frmPrgBar.lblStatus.Text = "Transferindo arquivo do DL200. Pacote número: " & dblPacoteBaixa & _
                                        " de " & glngNumFramesDL200BaixarArquivo & ". Tempo transcorrido: " & gdblTimeCycle & " s."
                                    ' Errors from the progress displays are ignored, so a display
                                    ' problem does not stop the transfer.
                                    Try
                                        intCountPrgBar = intCountPrgBar + 1
                                        Call sub_UpdatePrgBar(intCountPrgBar, False)
                                        frmMain.sbStatusBar_Panel3.Value = intCountPrgBar
                                    Catch ex As Exception
                                        Dim strErr As String = CType(0, String)
                                    End Try

                                    ' Only accepted data frames add their round-trip time to the
                                    ' running total shown in the status text, rounded to three
                                    ' decimals.
                                    dblCalcTime = Microsoft.VisualBasic.Timer - dblTempoIni ' calcula tempo de comando
                                    gdblTimeCycle += dblCalcTime ' contador de tempo de comando
                                    gdblTimeCycle = System.Math.Round(gdblTimeCycle, 3)
                                End If

                                ' Leaving the attempt loop here moves on to the next frame
                                ' request.
                                Exit For

                            End If
                        End If

                    End If

                    ' Reached only when an attempt was not accepted. After the third such attempt
                    ' the transfer stops with an error.
                    If intTimesSend > 2 Then
                        MsgBox("Erro enviar comando baixar arquivo!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        blnReceIniciada = False
                        Exit Do
                    End If
                Next

            Loop While blnReceIniciada

            ' Sub_CtrlExpMem is called with False before the transfer and with True here, once the
            ' loop has ended.
            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False
            Call Sub_CtrlExpMem(True)
        Catch ex As Exception

            ' Any exception inside the loop, such as a malformed reply or a file write error, ends
            ' the transfer with this message.
            MsgBox("Erro ao enviar/receber dados do equipamento. Transferência do arquivo abortada!", MsgBoxStyle.Critical)
            gblnBaixarArquivoDL200 = False
            Application.UseWaitCursor = False
        End Try

    End Function

#End Region

#Region "Menu/Manager"


#End Region

#Region "Event"

#End Region

#Region "Thread"

#End Region
 End Class
