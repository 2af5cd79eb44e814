' Lets the user run DL200 device file operations from this form: set the device clock, list,
' format, delete and download files, and test the connection. Most handlers first refuse while
' gblnBaixarArquivoDL200 is set or while the online check fails. They then do not talk to the
' device directly; they append a record (buffer text, 1000 timeout, command index) to the end of
' the shared gAsyncCmmdSend array. ListView1 holds the device file list, one row per file, with
' size in the second column; selecting a row stores its index in fintIndexArquivo, which the
' download and delete handlers read. The single-file menu download is the exception to queuing: it
' prepares the local file, stops frmMain's polling timer and starts a background worker.
' Download-all fills gstructBaixarTodosArquivos with one entry per row and then queues one
' command.
#Region "Imports"

Imports System.Drawing.Color

Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the PC clock, taken from the two pickers, to the device as "DL200 TIME SET hh:mm:ss,
    ''' dd/mm/yyyy.". For example, 9:05:07 on 3 February 2024 becomes "DL200 TIME SET 09:05:07,
    ''' 03/02/2024.".
    ''' </summary>
    Private Sub cmdEnviarRelogio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarRelogio.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Long
        Dim j As Integer = 0

        ' The status is combined with the constant by a bitwise And, and any nonzero result counts
        ' as online. The same test guards every device handler in this form.
        If gintOnLineStatus And gcstOnlineState Then
            Dim Data As Date
            Dim Hora As Date

            Application.UseWaitCursor = True

            Data = dtpDataRelogioPC.Value
            Hora = dtpTimeRelogioPC.Value

            Dim Mes, Dia, Hor, Min, Seg As Integer
            Dim Ano As Long
            Dim Dif As Long
            Dim Minuto, Hora1, Segundo, Dia1, Mes1, Ano1 As String
            Dim Cmd As String

            Mes = Month(Data)
            Dia = Data.Day
            Hor = Hour(Hora)
            Min = Minute(Hora)
            Seg = Second(Hora)

            Ano = Year(Data)
            ' A two-digit year such as 24 is lifted to 2024 before padding.
            If Ano < 100 Then Ano = Ano + 2000

            'tratamento para acertar tamanho da data
            Hora1 = Hor.ToString
            ' Left-pads with zeros to two digits: the loop runs 2 - length times, so "9" gets one
            ' zero, and "12" gives an upper bound of 0, so the loop body never runs.
            For j = 1 To 2 - Hor.ToString.Length()
                Hora1 = "0" & Hora1
            Next

            Minuto = Min.ToString
            For j = 1 To 2 - Min.ToString.Length
                Minuto = "0" & Minuto
            Next

            Segundo = Seg.ToString
            For j = 1 To 2 - Seg.ToString.Length
                Segundo = "0" & Segundo
            Next

            Dia1 = Dia.ToString
            For j = 1 To 2 - Dia.ToString.Length
                Dia1 = "0" & Dia1
            Next

            Mes1 = Mes.ToString
            For j = 1 To 2 - Mes.ToString.Length
                Mes1 = "0" & Mes1
            Next

            Ano1 = Ano.ToString
            ' The year is padded the same way but to four digits.
            For j = 1 To 4 - Ano.ToString.Length
                Ano1 = "0" & Ano1
            Next

            Cmd = "DL200 TIME SET " & Hora1 & ":" & Minuto & ":" & Segundo & ", " & _
                  Dia1 & "/" & Mes1 & "/" & Ano1 & "."


            ' Appends by growing the array one slot past its current upper bound, so
            ' gAsyncCmmdSend must already be dimensioned; UBound fails on an array that was never
            ' allocated.
            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            gAsyncCmmdSend(i).Buffer = Cmd
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdSyncRelogio

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Fills ListView1 with two fixed sample rows under the same five columns that
    ''' SubPreparListViewArquivos creates. It has no Handles clause, so it runs only if wired to an
    ''' event elsewhere.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListView1.Items.Clear()

        ListView1.Columns.Clear()
        ListView1.View = View.Details
        ' Allow the user to edit item text.
        ListView1.LabelEdit = True
        ' Allow the user to rearrange columns.
        ListView1.AllowColumnReorder = True
        ' Hide check boxes.
        ListView1.CheckBoxes = False
        ' Select the item and subitems when selection is made.
        ListView1.FullRowSelect = True
        ' Display grid lines.
        ListView1.GridLines = True
        ' Sort the items in the list in ascending order.
        ListView1.Sorting = SortOrder.Ascending

        Dim itm As ListViewItem
        Dim itms0 As ListViewItem

        itm = New ListViewItem("Arquivo1.txt", 0)
        ' Place a check mark next to the item.
        itm.Checked = True
        itm.SubItems.Add("1")
        itm.SubItems.Add("2")
        itm.SubItems.Add("3")
        itm.SubItems.Add("2")
        itms0 = New ListViewItem("Arquivo2.txt", 0)
        itms0.SubItems.Add("4")
        itms0.SubItems.Add("5")
        itms0.SubItems.Add("6")
        itms0.SubItems.Add("6")

        ' Create columns for the items and subitems.
        ListView1.Columns.Add("Arquivo", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Tamanho", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Data criação", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Horário criação", 100, HorizontalAlignment.Center)
        ListView1.Columns.Add("Memória Livre", 100, HorizontalAlignment.Center)

        ' With Sorting set to Ascending, the rows are ordered by their first-column text, not by
        ' the order they are added.
        ListView1.Items.AddRange(New ListViewItem() {itm, itms0})

        ListView1.LargeImageList = ImageList1
        ListView1.SmallImageList = ImageList1

    End Sub

    ''' <summary>
    ''' Clears the rows and rebuilds the five columns: name, size, creation date, creation time,
    ''' free memory. Call it before a series of SubShowFilesListView calls so the four subitems each
    ''' row adds line up with these columns.
    ''' </summary>
    Public Sub SubPreparListViewArquivos()
        ListView1.Items.Clear()

        ListView1.Columns.Clear()
        ListView1.View = View.Details
        ' Allow the user to edit item text.
        ListView1.LabelEdit = True
        ' Allow the user to rearrange columns.
        ListView1.AllowColumnReorder = True
        ' Hide check boxes.
        ListView1.CheckBoxes = False
        ' Select the item and subitems when selection is made.
        ListView1.FullRowSelect = True
        ' Display grid lines.
        ListView1.GridLines = True
        ' Sort the items in the list in ascending order.
        ListView1.Sorting = SortOrder.Ascending

        ' Create columns for the items and subitems.
        ListView1.Columns.Add("Arquivo", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Tamanho", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Data criação", 100, HorizontalAlignment.Left)
        ListView1.Columns.Add("Horário criação", 100, HorizontalAlignment.Center)
        ListView1.Columns.Add("Memória Livre", 100, HorizontalAlignment.Center)

    End Sub

    ''' <summary>
    ''' Appends one file row using image 0 of ImageList1. The argument order must match the column
    ''' order set up by SubPreparListViewArquivos. Size must be numeric text, because the download
    ''' handlers convert it with CInt.
    ''' </summary>
    Public Sub SubShowFilesListView(ByVal pstrNomeArquivo As String, _
                                    ByVal pstrTamanho As String, _
                                    ByVal pstrDataCriacao As String, _
                                    ByVal pstrHoraCriacao As String, _
                                    ByVal pstrMemLivre As String)

        Dim itm As ListViewItem

        itm = New ListViewItem(pstrNomeArquivo, 0)
        ' Place a check mark next to the item.
        itm.Checked = True

        itm.SubItems.Add(pstrTamanho)
        itm.SubItems.Add(pstrDataCriacao)
        itm.SubItems.Add(pstrHoraCriacao)
        itm.SubItems.Add(pstrMemLivre)

        ListView1.Items.AddRange(New ListViewItem() {itm})

        ListView1.LargeImageList = ImageList1
        ListView1.SmallImageList = ImageList1

    End Sub

    ''' <summary>
    ''' Asks the device to read its memory. Only the command index tells this request apart from the
    ''' others; the buffer just holds 1.
    ''' </summary>
    Private Sub cmdExplorarMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExplorarMem.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then
            Dim Data As Date
            Dim Hora As Date


            Application.UseWaitCursor = True

            Dim j As Integer = 0
            Dim strValor As String = ""

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            gAsyncCmmdSend(i).Buffer = 1
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdLerMemoria

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues a memory format only after the user confirms, because formatting erases every file on
    ''' the device.
    ''' </summary>
    Private Sub cmdFormatarMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFormatarMem.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then
            ' The button flags add up: OKCancel (1) plus AbortRetryIgnore (2) gives 3, the
            ' Yes/No/Cancel set. So Yes falls to Case Else and queues the format, while No or
            ' Cancel returns.
            Select Case MsgBox("O comando Formatar irá apagar todos os arquivos contidos na memória. Você deseja continuar?", _
                         vbOKCancel + vbQuestion + vbAbortRetryIgnore)
                Case vbNo
                    Exit Sub
                Case vbCancel
                    Exit Sub
                Case Else
                    i = UBound(gAsyncCmmdSend) + 1
                    ReDim Preserve gAsyncCmmdSend(i)
                    gAsyncCmmdSend(i).Buffer = 1
                    gAsyncCmmdSend(i).TimeOut = 1000
                    gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdFormatarMem

                    ' The wait cursor is set only after the command has been queued, so cancelling
                    ' leaves the cursor unchanged.
                    Application.UseWaitCursor = True
            End Select
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Queues a "DL200 DOWNLOAD" command for the selected row after preparing an empty destination
    ''' file. It has no Handles clause and, unlike the menu handlers, does not check
    ''' gblnBaixarArquivoDL200.
    ''' </summary>
    Private Sub cmdBaixarArquivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then

            Try
                ' And evaluates both sides, so the row lookup runs even when no folder is chosen.
                ' If fintIndexArquivo is outside the list, an argument exception is raised, which
                ' the catch below sees as Err.Number 5.
                If (txtFileOpened.Text.Length > 0 And ListView1.Items(fintIndexArquivo).SubItems(0).Text.Length > 0) Then

                    Application.UseWaitCursor = True

                    gstrDL200BufferDwlFile = Nothing

                    Dim NomeArquivo As String = ListView1.Items(fintIndexArquivo).SubItems(0).Text
                    Dim TamanhoArquivo As Integer = CInt(ListView1.Items(fintIndexArquivo).SubItems(1).Text)
                    ' Estimates frames as whole kilobytes plus 20 percent, rounded by CLng. For
                    ' example, 10240 bytes gives 10 + 2.0 = 12, and 3072 bytes gives 3 + 0.6 =
                    ' 3.6, which becomes 4.
                    glngNumFramesDL200BaixarArquivo = CLng(TamanhoArquivo \ 1024 + (TamanhoArquivo \ 1024) * 0.2)

                    ' Split returns at least one element even for an empty string, so the first
                    ' branch is the one taken. A backslash is therefore always put between the
                    ' folder and the file name.
                    Dim pathname() As String = txtFileOpened.Text.Split("\"c)
                    If pathname.Length > 0 Then
                        gstrArquivoDL200 = txtFileOpened.Text + "\" + NomeArquivo
                    Else
                        gstrArquivoDL200 = txtFileOpened.Text + NomeArquivo
                    End If

                    ' An existing file with the same name is sent to the recycle bin only if the
                    ' user answers Yes; No abandons the download before anything is queued.
                    Dim Tmp As Boolean = My.Computer.FileSystem.FileExists(gstrArquivoDL200)
                    If Tmp Then
                        If (MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " & gstrArquivoDL200 & " Você quer substituí-lo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)) = MsgBoxResult.Yes Then
                            My.Computer.FileSystem.DeleteFile(gstrArquivoDL200, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        Else
                            Exit Sub
                        End If
                    End If

                    ' Writing an empty string with append set to False leaves a zero-length file
                    ' at gstrArquivoDL200 before the command is queued.
                    My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, String.Empty, False)

                    i = UBound(gAsyncCmmdSend) + 1
                    ReDim Preserve gAsyncCmmdSend(i)
                    gAsyncCmmdSend(i).Buffer = "DL200 DOWNLOAD " & NomeArquivo
                    gAsyncCmmdSend(i).TimeOut = 1000
                    gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdBaixarArquivo

                End If
            Catch ex As Exception
                ' Only error 5, the bad row index, produces a message here; any other exception is
                ' caught without one.
                If Err.Number = 5 Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", MsgBoxStyle.Critical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click


    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick


    End Sub

    ''' <summary>
    ''' Records which row the user picked. Download and delete use this index, and the name is
    ''' echoed to txtArquivoSelecionado. The event fires for deselection too, so clicking away from
    ''' a row also stores that row's index.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        Dim ItemX As String = ListView1.Items(e.ItemIndex).SubItems(0).Text
        Dim ItemX1 As String = ListView1.Columns(0).Text

        fintIndexArquivo = e.ItemIndex

        txtArquivoSelecionado.Text = ItemX
    End Sub

    ''' <summary>
    ''' A right click makes every item of MnuDL200_Animation visible and attaches the menu to the
    ''' form. Any other button hides the items, so the attached menu shows nothing until the next
    ''' right click.
    ''' </summary>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Sub_HabilitaDesabilitaMenuPopUp(MnuDL200_Animation, True)
            ' Fetch the context menu
            Me.ContextMenuStrip = MnuDL200_Animation
        Else
            Sub_HabilitaDesabilitaMenuPopUp(MnuDL200_Animation, False)
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        If ListView1.Items.Count = 0 Then Exit Sub
        Dim ItemX As String = ListView1.Items(0).Text
    End Sub

    ''' <summary>
    ''' Cancelling the dialog clears txtFileOpened. The download handlers then refuse because they
    ''' require a non-empty folder.
    ''' </summary>
    Private Sub cmbAbrir_Click(sender As System.Object, e As System.EventArgs) Handles cmbAbrir.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFileOpened.Text = FolderBrowserDialog1.SelectedPath
        Else
            txtFileOpened.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the form's MnuDL200_Animation field. The menu passed as the
    ''' first argument is not read; the loop works on the field directly.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuXM210_Animation As Object, ByVal pblnControl As Boolean)

        Dim i As Integer = 0
        For i = 0 To MnuDL200_Animation.Items.Count - 1
            MnuDL200_Animation.Items(i).Visible = pblnControl
        Next

    End Sub

    ''' <summary>
    ''' Queues "DL200 DEL" with the name in the selected row. It has no Handles clause;
    ''' MnuDeletar_Click does the same from the context menu, adding the download-in-progress check.
    ''' </summary>
    Private Sub cmdDelArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then
            Application.UseWaitCursor = True
            Dim j As Integer = 0
            Dim strValor As String = ""

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            Dim NomeArquivo As String = ListView1.Items(fintIndexArquivo).SubItems(0).Text
            gAsyncCmmdSend(i).Buffer = "DL200 DEL " & NomeArquivo
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdApagarArquivo

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' When offline, runs FunBln_DL200_MonitStatus on the UI thread. The button is disabled and the
    ''' wait cursor shown for the duration of the call, and both are restored afterwards whatever
    ''' the result.
    ''' </summary>
    Private Sub cmdTesteConexao_Click(sender As System.Object, e As System.EventArgs) Handles cmdTesteConexao.Click
        If gintOnLineStatus And gcstOnlineState Then
            MsgBox("Equipamento ja conectado!", MsgBoxStyle.Information)
        Else
            cmdTesteConexao.Enabled = False
            Application.UseWaitCursor = True
            Dim Ret As Boolean = FunBln_DL200_MonitStatus()
            If Ret Then
                MsgBox("Conexão OK!", MsgBoxStyle.Information)
            Else
                MsgBox("Não foi possível estabelecer conexão.", MsgBoxStyle.Information)
            End If

            cmdTesteConexao.Enabled = True
            Application.UseWaitCursor = False
        End If
    End Sub

    ''' <summary>
    ''' Downloads the selected row through bgwThread_Comm_Baixar_DL200 instead of the command queue.
    ''' It prepares the local file, pauses frmMain's polling and hands the worker its first command
    ''' through fstrCmdBaixarDados.
    ''' </summary>
    Private Sub MnuBaixarFile_Click(sender As System.Object, e As System.EventArgs) Handles MnuBaixarFile.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then

            Try
                If (txtFileOpened.Text.Length > 0 And ListView1.Items(fintIndexArquivo).SubItems(0).Text.Length > 0) Then

                    Application.UseWaitCursor = True

                    gstrDL200BufferDwlFile = Nothing

                    ' Marks the row being downloaded in dark red. Refresh repaints it now, before
                    ' the blocking file work and the sleep below.
                    ListView1.Items(fintIndexArquivo).ForeColor = Color.DarkRed
                    ListView1.Refresh()

                    Dim NomeArquivo As String = ListView1.Items(fintIndexArquivo).SubItems(0).Text
                    Dim TamanhoArquivo As Integer = CInt(ListView1.Items(fintIndexArquivo).SubItems(1).Text)
                    ' Frames are counted as 490-byte blocks plus two. For example, 1000 bytes
                    ' gives 2 + 2 = 4, and 490 bytes gives 1 + 2 = 3.
                    glngNumFramesDL200BaixarArquivo = TamanhoArquivo \ 490 + 2


                    Dim pathname() As String = txtFileOpened.Text.Split("\"c)
                    If pathname.Length > 0 Then
                        gstrArquivoDL200 = txtFileOpened.Text + "\" + NomeArquivo
                    Else
                        gstrArquivoDL200 = txtFileOpened.Text + NomeArquivo
                    End If

                    Dim Tmp As Boolean = My.Computer.FileSystem.FileExists(gstrArquivoDL200)
                    If Tmp Then
                        If (MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " & gstrArquivoDL200 & " Você quer substituí-lo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)) = MsgBoxResult.Yes Then
                            My.Computer.FileSystem.DeleteFile(gstrArquivoDL200, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        Else
                            ' Declining to overwrite must also clear the wait cursor, since it was
                            ' already set above.
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    End If

                    My.Computer.FileSystem.WriteAllText(gstrArquivoDL200, String.Empty, False)

                    ' The online timer is switched off for the transfer. The non-argument error
                    ' branch below turns it back on, so a failed start does not leave polling
                    ' disabled.
                    frmMain.tmrOnLineComm.Enabled = False
                    System.Threading.Thread.Sleep(100)
                    ' The cancel flag is cleared before the worker starts, so a cancel left over
                    ' from an earlier transfer does not stop this one.
                    gblnCancelTransfData = False

                    fstrCmdBaixarDados = "DL200 DWL " & NomeArquivo ' set before the worker starts: it sends this first
                    ' The download worker is started directly unless both workers are busy; then
                    ' the status worker is asked to cancel first. CancelAsync only requests a
                    ' stop. If the download worker itself is still running, RunWorkerAsync throws,
                    ' and the catch below reports the message and restores the timer.
                    If (Not bgwThread_Comm_Baixar_DL200.IsBusy) Or (Not frmMain.bgwThread_Comm_Status_DL200.IsBusy) Then
                        Me.bgwThread_Comm_Baixar_DL200.RunWorkerAsync()
                    Else
                        frmMain.bgwThread_Comm_Status_DL200.CancelAsync()
                        Me.bgwThread_Comm_Baixar_DL200.RunWorkerAsync()
                    End If

                    MDL200_ProIntIndexArquivo = fintIndexArquivo

                Else
                    MsgBox("É necessário selecionar um caminho para download do arquivo!", MsgBoxStyle.Exclamation)
                End If
            Catch ex As Exception
                ' Error 5 comes from a row index outside the list. Every other failure also
                ' re-enables frmMain's timer, which was disabled before the worker start.
                If Err.Number = 5 Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", MsgBoxStyle.Critical)
                Else
                    Application.UseWaitCursor = False
                    frmMain.tmrOnLineComm.Enabled = True
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Context-menu delete: queues "DL200 DEL" plus the name in the row at fintIndexArquivo.
    ''' </summary>
    Private Sub MnuDeletar_Click(sender As System.Object, e As System.EventArgs) Handles MnuDeletar.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then
            Application.UseWaitCursor = True
            Dim j As Integer = 0
            Dim strValor As String = ""

            i = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(i)
            Dim NomeArquivo As String = ListView1.Items(fintIndexArquivo).SubItems(0).Text
            gAsyncCmmdSend(i).Buffer = "DL200 DEL " & NomeArquivo
            gAsyncCmmdSend(i).TimeOut = 1000
            gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdApagarArquivo

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub GroupBox2_Enter(sender As System.Object, e As System.EventArgs) Handles gbStatusR2.Enter

    End Sub

    ''' <summary>
    ''' Builds the list for downloading every row, then queues a single command with an empty
    ''' buffer. Unlike the single-file download, it neither checks for nor truncates existing local
    ''' files.
    ''' </summary>
    Private Sub MnuBaixarTodos_Click(sender As System.Object, e As System.EventArgs) Handles MnuBaixarTodos.Click
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim i As Long

        If gintOnLineStatus And gcstOnlineState Then

            Try
                Dim DimBaixarTodosArquivos As Int16

                ' An empty list stops here before gstructBaixarTodosArquivos is touched.
                If ListView1.Items.Count = 0 Then
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                For DimBaixarTodosArquivos = 0 To (ListView1.Items.Count - 1)

                    ' The folder test is repeated on every pass, but since the folder does not
                    ' change, the first row decides. A row with an empty name stops the loop with
                    ' the same message, leaving the entries already written in place and queuing
                    ' nothing.
                    If (txtFileOpened.Text.Length > 0 And ListView1.Items(DimBaixarTodosArquivos).SubItems(0).Text.Length > 0) Then

                        Application.UseWaitCursor = True

                        Dim NomeArquivo As String = ListView1.Items(DimBaixarTodosArquivos).SubItems(0).Text
                        Dim TamanhoArquivo As Integer = CInt(ListView1.Items(DimBaixarTodosArquivos).SubItems(1).Text)
                        glngNumFramesDL200BaixarArquivo = TamanhoArquivo \ 490 + 2


                        Dim pathname() As String = txtFileOpened.Text.Split("\"c)
                        If pathname.Length > 0 Then
                            gstrArquivoDL200 = txtFileOpened.Text + "\" + NomeArquivo
                        Else
                            gstrArquivoDL200 = txtFileOpened.Text + NomeArquivo
                        End If

                        ' ReDim Preserve grows the array to the current row index, so after the
                        ' loop it holds one entry per row at the same position. Note that
                        ' slngTamanho receives the frame count, not the byte size.
                        ReDim Preserve gstructBaixarTodosArquivos(DimBaixarTodosArquivos)
                        gstructBaixarTodosArquivos(DimBaixarTodosArquivos).Nome = NomeArquivo
                        gstructBaixarTodosArquivos(DimBaixarTodosArquivos).Caminho = gstrArquivoDL200
                        gstructBaixarTodosArquivos(DimBaixarTodosArquivos).slngTamanho = glngNumFramesDL200BaixarArquivo
                    Else
                        Application.UseWaitCursor = False
                        MsgBox("É necessário selecionar um caminho para download do arquivo!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                Next DimBaixarTodosArquivos

                ' Only one command is queued for the whole set.
                i = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(i)
                gAsyncCmmdSend(i).Buffer = ""
                gAsyncCmmdSend(i).TimeOut = 1000
                gAsyncCmmdSend(i).CommandIndex = gcstAsyncOLSendCmdBaixarTodosArquivos

            Catch ex As Exception
                If Err.Number = 5 Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", MsgBoxStyle.Critical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
        End If
    End Sub


End Class
