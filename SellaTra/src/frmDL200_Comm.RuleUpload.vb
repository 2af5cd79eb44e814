' Reads four logging rules back from a DL200 device into the local configuration table, then
' provides buttons that queue start, stop, battery and clock requests. FunBlnUplConfigRegras
' drives the upload. For each rule it exchanges a request named after the rule number, splits the
' comma-separated reply, rebuilds the date and time values and writes them into the matching row
' of the equipment's "_Config" table. After all four rules it sets the online status bits, empties
' the asynchronous command array and goes online, so the click handlers can then append entries to
' that same array. Each click handler except the one for the battery-less Load method checks a
' file-download flag and the online bit before queuing.
Option Strict Off
Option Explicit On

Imports DAO

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

#Region "Upload da configuracao do equipamento SERIAL/MODEM/ETHERNET"

    ''' <summary>
    ''' Runs the whole rule upload on the calling thread, updating a progress bar, a status label
    ''' and per-rule images as it goes. Any exception lands in the outer Catch, which shows the
    ''' abort message and restores the controls. This includes a reply with too few fields, a
    ''' non-numeric field or a failed database call.
    ''' </summary>
    Public Function FunBlnUplConfigRegras() As Boolean

        Dim strCmmd As String
        Dim strCmmdArray() As String
        Dim i As Long, intCount As Integer
        ' Loop counter over the device's rules, 1 to 4; the same value goes into the request name
        ' and into the SQL filter.
        Dim intNumRegrasDL200 As Integer

        Dim varaDataFinal As Date
        Dim varaDataInicial As Date
        Dim varaHoraFinal As Date
        Dim varaHoraInicial As Date

        Dim varaIDEquipamento As Integer
        Dim varaIDDL200 As Integer
        Dim varaEndInicial As Integer
        Dim varaEndFim As Integer
        Dim varaNumAmostras As Integer
        Dim varaIntervalo As Integer
        Dim varaFuncao As Integer
        Dim varaFormatacao As Integer
        Dim varaFila As Integer
        Dim varaAno As Integer
        Dim varaMes As Integer
        Dim varaDia As Integer
        Dim varaAnoHora As Integer
        Dim varaMesHora As Integer
        Dim varaDiaHora As Integer
        Dim varaECC As Integer
        Dim varaMath As Integer
        Dim varaMedia As Integer
        Dim varaHoraFinal1 As Integer
        Dim varaMinutoFinal As Integer
        Dim varaHoraInicial1 As Integer
        Dim varaMinutoInicial As Integer
        Dim varaNomeArqCSV As String
        Dim TBRegras As Recordset

        Dim varaNomeTabela As String

        Try
            FunBlnUplConfigRegras = False

            varaIDEquipamento = 0
            varaNomeTabela = ""
            ' The base table name obtained here is later suffixed with "_Config" to find the rule
            ' rows.
            Call Sub_GetIDandNomeEqui(varaIDEquipamento, varaNomeTabela)

            Sub_CleanPicUpl()
            ' The upload button stays disabled until the run finishes or aborts, so a second click
            ' cannot start an overlapping upload. The configuration form is closed here and shown
            ' again at the end.
            cmdUploadRegras.Enabled = False
            frmDL200_Config.Close()

            varaIDDL200 = 0
            varaFuncao = 0
            varaEndInicial = 0
            varaNumAmostras = 0
            varaEndFim = 0
            varaIntervalo = 0
            varaFormatacao = 0
            varaFila = 0
            varaHoraFinal1 = 0
            varaMinutoFinal = 0
            varaAnoHora = 0
            varaMesHora = 0
            varaDiaHora = 0
            varaECC = 0
            varaMath = 0
            varaHoraInicial1 = 0
            varaMinutoInicial = 0
            varaDia = 0
            varaMes = 0
            varaAno = 0
            varaMedia = 0

            strCmmd = ""
            varaNomeArqCSV = ""

            i = 0
            intCount = 1
            intNumRegrasDL200 = 0

            '--------------------------------------------------------------------------------------------------------
            progBar.Maximum = (4)

            ' Stores the address from the text box and the fixed port 6342 in globals before the
            ' first exchange; the progress maximum of 4 set above matches the four rules.
            gstrENIP = txtIPAddress.Text
            gintENPort = 6342

            For intNumRegrasDL200 = 1 To 4
                Dim bytTimeRelatio As Int16 = 0
                Dim gstrNomeFuncUpl As String
                Dim gstrBufferInUpl As String

                ' Passed as the fourth argument of every exchange for this rule.
                bytTimeRelatio = 300

                lblMsgDwlRegras.Visible = True
                lblMsgDwlRegras.Text = "Uploading regra " & intNumRegrasDL200

                gstrBufferInUpl = ""

                ' The request name is a fixed prefix followed by the rule number, so rule 3 gives
                ' "DL200 UPLOAD3". The same string is logged if every attempt comes back empty.
                gstrNomeFuncUpl = "DL200 UPLOAD" & intNumRegrasDL200

                ' Allows one first attempt plus gbytNumRetrans retries. With gbytNumRetrans = 2,
                ' intCount runs 1, 2 and 3. An empty reply on 1 or 2 simply loops again, while an
                ' empty reply on 3 (3 > 2) logs both buffers and marks the rule as failed. A
                ' non-empty reply leaves the loop early through Exit For.
                For intCount = 1 To (gbytNumRetrans + 1)

                    ' Reset before each attempt so an empty reply cannot be mistaken for data left
                    ' from the previous attempt or rule.
                    gstrBufferInUpl = Nothing
                    sub_RxTxImg(False)
                    ' A False result means the exchange itself failed. Unlike an empty reply, this
                    ' is not retried: the controls are restored and the whole upload stops.
                    If MCO_FunboolEnvRecDado(intCount, gstrNomeFuncUpl, gstrBufferInUpl, bytTimeRelatio, False) = False Then
                        MsgBox("Erro upload regras. Upload abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        lblMsgDwlRegras.Text = ""
                        lblMsgDwlRegras.Visible = False
                        progBar.Visible = False
                        cmdUploadRegras.Enabled = True
                        Exit Function
                    Else
                        If Not gstrBufferInUpl = "" Then
                            ' The reply is positional. Fields 0 and 1 are not read, and fields 2
                            ' to 21 feed the variables below, so at least 22 fields are needed or
                            ' the indexing throws. With Option Strict Off each string is converted
                            ' implicitly to Integer, and a non-numeric field also throws.
                            strCmmdArray = gstrBufferInUpl.Split(",")

                            varaIDDL200 = strCmmdArray(2)
                            varaEndInicial = strCmmdArray(3)
                            varaEndFim = strCmmdArray(4)
                            varaIntervalo = strCmmdArray(5)
                            varaHoraFinal1 = strCmmdArray(6)
                            varaMinutoFinal = strCmmdArray(7)
                            varaDiaHora = strCmmdArray(8)
                            varaMesHora = strCmmdArray(9)
                            varaAnoHora = strCmmdArray(10)
                            varaFuncao = strCmmdArray(11)
                            varaFormatacao = strCmmdArray(12)
                            varaFila = strCmmdArray(13)
                            varaMath = strCmmdArray(14)
                            varaHoraInicial1 = strCmmdArray(15)
                            varaMinutoInicial = strCmmdArray(16)
                            varaDia = strCmmdArray(17)
                            varaMes = strCmmdArray(18)
                            varaAno = strCmmdArray(19)
                            varaMedia = strCmmdArray(20)
                            varaNomeArqCSV = strCmmdArray(21)

                            'Converte para DateTime!!!
                            varaDataFinal = DateSerial(varaAnoHora, varaMesHora, varaDiaHora)
                            ' DateSerial and TimeSerial combine the separate numeric parts; the
                            ' seconds are always set to 1 in both times, so hour 8 and minute 30
                            ' give 08:30:01. DateSerial rolls out-of-range parts over, so month 13
                            ' becomes the first month of the following year.
                            varaHoraFinal = TimeSerial(varaHoraFinal1, varaMinutoFinal, 1)
                            varaDataInicial = DateSerial(varaAno, varaMes, varaDia)
                            varaHoraInicial = TimeSerial(varaHoraInicial1, varaMinutoInicial, 1)
                            '-----------------------------------------------------------------------------

                            strCmmd = "SELECT * FROM " _
                                            & varaNomeTabela _
                                            & "_Config" _
                                            & " WHERE Regra = " _
                                            & intNumRegrasDL200 & " ;"
                            ' The rule number selects one row of the "_Config" table. The query is
                            ' built by concatenation, so the table name must be usable as-is in
                            ' SQL. A dynaset is opened so the row can be edited in place.
                            TBRegras = gdbTrab.OpenRecordset(strCmmd, RecordsetTypeEnum.dbOpenDynaset)
                            Try

                            ' When no row exists for this rule, the reply is not stored, yet
                            ' Sub_ControlPicUplRegras is still called with True below.
                            If Not TBRegras.EOF Then

                                TBRegras.Edit()

                                TBRegras.Fields("ID").Value = varaIDDL200
                                TBRegras.Fields("EndInicial").Value = varaEndInicial
                                TBRegras.Fields("Funcao").Value = varaFuncao
                                TBRegras.Fields("Formatacao").Value = varaFormatacao
                                TBRegras.Fields("Fifo").Value = varaFila
                                TBRegras.Fields("EndFinal").Value = varaEndFim
                                TBRegras.Fields("Intervalo").Value = varaIntervalo
                                TBRegras.Fields("Data_Final").Value = varaDataFinal
                                TBRegras.Fields("Hora_Final").Value = varaHoraFinal
                                TBRegras.Fields("Math").Value = varaMath
                                TBRegras.Fields("Data_Inicial").Value = varaDataInicial
                                TBRegras.Fields("Hora_Inicial").Value = varaHoraInicial
                                TBRegras.Fields("Media").Value = varaMedia

                                ' The file name is written only when it contains an underscore,
                                ' and only the part before the first underscore is kept, so
                                ' "TANQUE_01" becomes "TANQUE". A name without an underscore
                                ' leaves the existing column value untouched.
                                If varaNomeArqCSV.Contains("_") = True Then
                                    Dim varaSplitNome() As String
                                    varaSplitNome = varaNomeArqCSV.Split("_")
                                    varaNomeArqCSV = varaSplitNome(0)
                                    TBRegras.Fields("NomeArquivo").Value = varaNomeArqCSV
                                End If

                                ' Update commits the changes begun by Edit; without it the
                                ' assignments above would be lost when the recordset closes.
                                TBRegras.Update()

                            End If
                            Finally
                                ' Runs even when a field assignment throws, so the recordset is
                                ' closed before the exception reaches the outer Catch.
                                TBRegras.Close()
                            End Try
                            Sub_ControlPicUplRegras(intNumRegrasDL200, True)
                            Exit For
                        Else
                            ' Only the last attempt reports a failure; earlier empty replies fall
                            ' through to the next iteration. After logging, the outer loop carries
                            ' on with the next rule instead of aborting.
                            If intCount > gbytNumRetrans Then
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Mod_SubRegistraLogError("BufferOut: " & DebugBin(gstrNomeFuncUpl))
                                Mod_SubRegistraLogError("BufferIn: " & DebugBin(gstrBufferInUpl))
                                Sub_ControlPicUplRegras(intNumRegrasDL200, False)
                            End If
                        End If
                    End If
                Next
                ' Advances once per rule whatever the outcome, so after four rules the value
                ' equals the maximum of 4.
                progBar.Visible = True
                i = i + 1
                progBar.Value = i
            Next

            lblMsgDwlRegras.Text = "Último upload de regras: " & Now()
            progBar.Visible = False
            cmdUploadRegras.Enabled = True

            ' Both flags are set with Or so the other bits of the status word are kept; the click
            ' handlers below test the online bit.
            gintOnLineStatus = gintOnLineStatus Or gcstOnlineState
            gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateStatusAlarm

            frmMain.sbarLbl_Rx.Visible = True
            frmMain.sbarLbl_Tx.Visible = True

            ' Shrinks the command array to a single element, discarding queued entries before
            ' going online. The handlers append after UBound, so they never fill slot 0.
            ReDim gAsyncCmmdSend(0)
            frmMain.Sub_GoOnline()

            Application.UseWaitCursor = False

            'LANNETOR TOOLS 4.0!!!
            frmDL200_Config.Show()
            ' After the upload the configuration form reopens on rule 1.
            frmDL200_Config.Text = "Regra: " & 1

            ' When the explorer is already open, the selection walks three levels of first child
            ' nodes, so the tree must already have that depth. Otherwise the access throws, and
            ' the Catch reports an aborted upload even though the rules were stored.
            If MGE_CheckIsFormOpened("frmDL200_Explorer") = False Then
                frmDL200_Explorer.Show()
            Else
                frmDL200_Explorer.Focus()
                frmDL200_Explorer.trwDL200Config.SelectedNode = frmDL200_Explorer.trwDL200Config.Nodes(0).Nodes(0).Nodes(0)

            End If

        Catch ex As Exception
            ' Same cleanup as the exchange-failure path, so the button is enabled again and the
            ' progress UI hidden.
            MsgBox("Erro upload regras. Upload abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
            lblMsgDwlRegras.Text = ""
            lblMsgDwlRegras.Visible = False
            progBar.Visible = False
            cmdUploadRegras.Enabled = True
        End Try

    End Function

    Private Sub picDwlRegra2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDwlRegra2_OK.Click
    End Sub

    ''' <summary>
    ''' Appends a start request for rule 1 to gAsyncCmmdSend. The download flag is checked first so
    ''' nothing is queued during a file download. The online test relies on Option Strict Off
    ''' treating any nonzero result of the bitwise And as True.
    ''' </summary>
    Private Sub cmdAquiR1Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Iniciar.Click
        Dim varaSubIndice As Long = 0


        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            ' ReDim Preserve grows the array by one while keeping earlier entries, and the new
            ' entry takes the last index. Right after the upload UBound is 0, so the first click
            ' fills index 1, the second index 2.
            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            ' Buffer carries the rule number, here 1, and TimeOut is 1000 for every queued
            ' request; the handlers below repeat this pattern with their own values.
            gAsyncCmmdSend(varaSubIndice).Buffer = 1 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdIniciarRegra1
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Same guards and queuing as rule 1, with buffer 2 and the rule-2 start command.
    ''' </summary>
    Private Sub cmdAquiR2Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR2Iniciar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 2 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdIniciarRegra2
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub cmdAquiR3Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR3Iniciar.Click
        Dim varaSubIndice As Long = 0

        ' Returns without queuing when the event was raised by anything other than this button.
        If sender.Equals(cmdAquiR3Iniciar) = False Then Exit Sub

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 3 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdIniciarRegra3

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same guards and queuing, with buffer 4 and the command index assigned below.
    ''' </summary>
    Private Sub cmdAquiR4Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR4Iniciar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 4 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdIniciarRegra1

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues a stop request for rule 1 with buffer 1, using the same guards and append step as the
    ''' start handlers.
    ''' </summary>
    Private Sub cmdAquiR1Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Parar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 1 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdPararRegra1

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues the rule-2 stop command with buffer 2.
    ''' </summary>
    Private Sub cmdAquiR2Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR2Parar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 2 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdPararRegra2

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues the rule-2 stop command whenever the online bit is set, skipping the download check
    ''' and wait cursor used by the button handlers.
    ''' </summary>
    Private Sub VbWidgetSRegra2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim varaSubIndice As Long = 0

        If (gintOnLineStatus And gcstOnlineState) Then

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 2 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdPararRegra2

        End If
    End Sub

    ''' <summary>
    ''' Queues the rule-4 stop command with buffer 4.
    ''' </summary>
    Private Sub cmdAquiR4Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR4Parar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 4 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdPararRegra4

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues the rule-3 stop command with buffer 3.
    ''' </summary>
    Private Sub cmdAquiR3Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR3Parar.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 3 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdPararRegra3

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues a battery read with buffer 1; here the wait cursor is turned on only after the entry
    ''' has been added.
    ''' </summary>
    Private Sub cmdLerVoltBat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerVoltBat.Click
        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""

            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 1 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdLerBat

            Application.UseWaitCursor = True

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues a clock read with buffer 1, under the same download and online guards.
    ''' </summary>
    Private Sub cmdLerDataHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDataHora.Click

        Dim varaSubIndice As Long = 0

        If gblnBaixarArquivoDL200 = True Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If (gintOnLineStatus And gcstOnlineState) Then

            Application.UseWaitCursor = True

            Dim varaCounter As Integer = 0
            Dim strCmmd As String = ""


            varaSubIndice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(varaSubIndice)

            gAsyncCmmdSend(varaSubIndice).Buffer = 1 'SEMPRE!
            gAsyncCmmdSend(varaSubIndice).TimeOut = 1000
            gAsyncCmmdSend(varaSubIndice).CommandIndex = gcstAsyncOLSendCmdLerRelogio

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Fills the date picker with today's date and the time picker with the current time; nothing
    ''' is queued or sent to the device.
    ''' </summary>
    Private Sub cmdRelogioPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelogioPC.Click
        'VerNov2015
        dtpDataRelogioPC.Value = Date.Today
        dtpTimeRelogioPC.Value = Now()
    End Sub

#End Region

End Class
