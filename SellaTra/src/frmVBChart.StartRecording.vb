' Starts a trend recording on the chart form and keeps the form's in-memory point table, sArray,
' in step with the trend history database. The start button first checks that communication is
' online and that a history file has been chosen. It then counts the ticked channel boxes, sizes
' sArray and picks the next recording sequence number from the history table, before setting the
' run flags. The refresh routine recounts channels and adjusts the point window when called, and
' reloads sArray from the stored rows of the current sequence whenever the channel count or window
' size changes. Loaded columns are mapped to channels through sVecCanalSelected, which
' funblnChecaCanal consults so that no channel fills two columns.
Imports System.Data.OleDb
Imports SellaTra.Mod_Comm
Imports VB = Microsoft.VisualBasic

Partial Public Class frmVBChart
	Inherits System.Windows.Forms.Form

#Region "Declarações"

    ' Valor criado para controlar qual caixa de texto será apresentado na tela

#End Region


#Region "Funções para obtem informações complem dos canais"

    ''' <summary>
    ''' Resolves a channel's measurement unit in two lookups. First, the channel's TipoSensor is
    ''' read from the equipment's _Config table in gdbTrab. Then Equip_Detail in gdbConst is
    ''' searched for that sensor type and for the equipment index returned by Sub_GetIDandNomeEqui.
    ''' A null TipoSensor gives an empty string.
    ''' </summary>
    Public Function FunStrGetUnidade(ByVal pintCanal As Integer) As String
        Dim strSQL_Query As String = ""
        Dim intIndexEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim TipoDeSensor As Integer
        Dim pDAOrecordset As DAO.Recordset
        Dim sDAOrecordset2 As DAO.Recordset


        ' Any runtime error in either lookup jumps to SubErro, so the caller receives an empty
        ' string instead of an exception.
        On Error GoTo SubErro

        ' Obtem informações sobre o tipo de Equip
        Sub_GetIDandNomeEqui(intIndexEqui, strNomeEqui)

        ' Executa comando SQL na base de dados
        strSQL_Query = "SELECT * FROM [" & strNomeEqui & "_Config] Where IndexCanal = " & pintCanal & " ;"
        ' A snapshot recordset is a read-only copy of the rows, which is all a lookup needs.
        pDAOrecordset = gdbTrab.OpenRecordset(strSQL_Query, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' Testa se o conjunto esta fechado ou não possui dados
        If Not pDAOrecordset.EOF Then
            If IsDBNull(pDAOrecordset.Fields("TipoSensor").Value) Then
                pDAOrecordset.Close()
                Return ""
            End If
            TipoDeSensor = pDAOrecordset.Fields("TipoSensor").Value
            strSQL_Query = "SELECT * FROM Equip_Detail Where TipoSensor = " & TipoDeSensor & " AND Index = " & intIndexEqui & ";"
            sDAOrecordset2 = gdbConst.OpenRecordset(strSQL_Query, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            ' When no Equip_Detail row matches, the result is never assigned, so the function
            ' returns the String default (Nothing) rather than an empty string.
            If Not sDAOrecordset2.EOF Then
                FunStrGetUnidade = sDAOrecordset2.Fields("Unidade").Value
            End If
            sDAOrecordset2.Close()
        End If
        pDAOrecordset.Close()
        Exit Function
SubErro:
        Return ""
    End Function
    ''' <summary>
    ''' Returns the TipoSensor stored for the channel in the equipment's _Config table. It returns 0
    ''' when the channel has no row or the field is null. Unlike FunStrGetUnidade it has no error
    ''' handler, so database errors reach the caller.
    ''' </summary>
    Public Function FunStrGetTypeSensor(ByVal pintCanal As Integer) As Integer
        Dim strSQL_Query As String = ""
        Dim intIndexEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim pDAOrecordset As DAO.Recordset

        ' Obtem informações sobre o tipo de Equip
        Sub_GetIDandNomeEqui(intIndexEqui, strNomeEqui)

        ' Executa comando SQL na base de dados
        strSQL_Query = "SELECT * FROM [" & strNomeEqui & "_Config] Where IndexCanal = " & pintCanal & " ;"
        pDAOrecordset = gdbTrab.OpenRecordset(strSQL_Query, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' Testa se o conjunto esta fechado ou não possui dados
        If Not pDAOrecordset.EOF Then
            If IsDBNull(pDAOrecordset.Fields("TipoSensor").Value) Then
                FunStrGetTypeSensor = 0
            Else
                FunStrGetTypeSensor = pDAOrecordset.Fields("TipoSensor").Value
            End If
        Else
            FunStrGetTypeSensor = 0
        End If
        pDAOrecordset.Close()
    End Function
#End Region

#Region "Verificação dos canais"

    ''' <summary>
    ''' Reports whether a channel id already sits in sVecCanalSelected, scanning indices 0 through
    ''' fintNumOfChan inclusive. Sub_FillArraySequenciaIndex uses it so that each ticked channel is
    ''' taken by one column only. When nothing matches, the loop ends and the default False is
    ''' returned. Channel ids start at 1, so the zeros left by ReDim never match.
    ''' </summary>
    Public Function funblnChecaCanal(ByVal pintIndex As Integer) As Boolean
        Dim iVector As Integer

        For iVector = 0 To fintNumOfChan
            If sVecCanalSelected(iVector) = pintIndex Then
                Return True
            End If
        Next
    End Function


#End Region


    ''' <summary>
    ''' Begins a trend recording. The online and history-file checks come first because the channel
    ''' setup below opens the history database at that path to read the last sequence number.
    ''' </summary>
    Public Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim I As Short
        ' ------------------------------------------------------------------------------
        ' Se as informações da comunição com o equipamento não estiverem sendo obtidas "ON-LINE",
        ' mostra a mensagem no MsgBox e aborta a função
        ' ------------------------------------------------------------------------------
        If (gintOnLineStatus And enumEstado.enumOnline) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A Nothing path and an empty path are both rejected with the same message.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' -------------------------------------------------------------------------------
        ' Limpa as caixas de texto
        For I = 1 To fArrayOfTextBox.Length - 1
            ' The loop starts at 1, so the text box at index 0 keeps its text.
            fArrayOfTextBox(I).Text = ""
        Next
        ' The start marker and channel count are reset before the window size is copied from
        ' gstrucChart.PontosJanela. That copy must happen before Funbln_GetQtdChannelEnabled,
        ' because that function sizes sArray from fintQtdPontos.
        fintStart = -1
        fintNumOfChan = 0

        ' ------------------------------------------------------------------------------
        ' Inicializa variáveis para LAÇOs
        ' ------------------------------------------------------------------------------
        fintQtdPontos = gstrucChart.PontosJanela

        ' ------------------------------------------------------------------------------
        ' Verifica a quantidade de canais terão valores apresentados em tela
        ' Se nenhum canal estiver habilitado, mostra a mensagem no MsgBox e aborta a função
        ' ------------------------------------------------------------------------------
        If Not Funbln_GetQtdChannelEnabled() Then
            ' With no channel ticked, the polling flag is cleared and the buttons are left as they
            ' were, so Start can be pressed again.
            MsgBox(GetStrings(360 + gintLanguage), MsgBoxStyle.Information)
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        End If

        ' Only Stop stays usable during the run. The history button is disabled, so the file path
        ' stays fixed while the sequence chosen from it is in use.
        cmdStart.Enabled = False
        cmdHistorico.Enabled = False
        cmdStop.Enabled = True
        HScrollBar1.Enabled = True
        ' The run is started by setting the trend bit together with gblnIsCyclic and fblnIsParar;
        ' this handler reads no data itself.
        gintOnLineStatus = gintOnLineStatus Or enumEstado.enumEstadoTrend
        gblnIsCyclic = True

        fblnIsParar = True

    End Sub


    ''' <summary>
    ''' Prepares a new recording. It counts the ticked channels into fintNumOfChan, sizes the read
    ''' buffer and sArray, copies the scan interval and fetches the next sequence number. It returns
    ''' False when no channel is ticked, leaving sArray untouched.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean
        Dim iCol As Short
        Dim iRow As Short
        Dim intComandIndex As Integer = 0
        Dim strNomeEqui As String = ""

        ' ---------------------------------------------------------------
        ' Zera o contador antes de acumular a quantidade de canais
        ' ---------------------------------------------------------------
        fintNumOfChan = 0

        ' Obtém o numero de Canais ou pontos
        Sub_GetIDandNomeEqui(intComandIndex, strNomeEqui)
        ' The read buffer fVecValorLeitura gets 11 slots (0 to 10) for equipment ids 1 and 6, and
        ' 18 slots (0 to 17) for ids 2 and 5. Any other id keeps the existing buffer.
        Select Case intComandIndex
            Case 1, 6
                ReDim fVecValorLeitura(10)
            Case 2, 5
                ReDim fVecValorLeitura(17)
        End Select

        ' Sixteen channel boxes plus the ambient temperature box give at most 17 channels.
        If chkCanal_1.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_2.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_3.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_4.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_5.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_6.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_7.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_8.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_9.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_10.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_11.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_12.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_13.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_14.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_15.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_16.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkTempAmb.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If

        ' ---------------------------------------------------------------------------------
        ' Se a quantidade de canais for 0 (Zero), função retornará um FALSO
        ' ---------------------------------------------------------------------------------
        If fintNumOfChan = 0 Then
            Return False
        End If

        ' ---------------------------------------------------------------------------------
        ' Caso contrário, redimensiona o vetor
        ' ---------------------------------------------------------------------------------
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        ' sArray holds fintQtdPontos+1 rows and fintNumOfChan+1 columns, with column 0 reserved
        ' for the timestamp. For example, a 60-point window with 3 channels gives sArray(60, 3),
        ' which is 61 rows by 4 columns. Every cell is set to 0 here.
        For iCol = 0 To UBound(sArray, 1)
            For iRow = 0 To UBound(sArray, 2)
                sArray(iCol, iRow) = 0
            Next iRow
        Next iCol


        ' ---------------------------------------------------------------------------------
        ' Atualiza variáveis de configuração do CHART
        ' ---------------------------------------------------------------------------------
        fintVarredura = gstrucChart.Varredura


        ' Obtém a Sequencia e o Index, para montar os dados no array
        Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)

        ' Retorna um VERDADEIRO, pois a quantidade de canais está TUDO OK.
        Return True
    End Function

    ''' <summary>
    ''' Re-syncs the chart buffer with the current settings. It recounts the ticked channels and
    ''' replaces a non-positive scan interval with 1000 and a non-positive window with 60. It
    ''' reloads sArray from the history database when the channel count or window size has changed
    ''' since the last call. It returns False only when no channel is ticked, before any setting is
    ''' touched.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean
        Dim iCol As Short
        Dim iRow As Short

        ' ---------------------------------------------------------------
        ' Zera o contador antes de acumular a quantidade de canais
        ' ---------------------------------------------------------------
        fintNumOfChan = 0

        If chkCanal_1.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_2.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_3.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_4.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_5.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_6.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_7.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_8.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_9.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_10.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_11.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_12.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_13.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_14.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_15.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkCanal_16.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If
        If chkTempAmb.Checked Then
            fintNumOfChan = fintNumOfChan + 1
        End If

        ' ---------------------------------------------------------------------------------
        ' Se a quantidade de canais for 0 (Zero), função retornará um FALSO
        ' ---------------------------------------------------------------------------------
        If fintNumOfChan = 0 Then
            Return False
        End If


        ' ---------------------------------------------------------------------------------
        ' Atualiza variáveis de configuração do CHART
        ' ---------------------------------------------------------------------------------
        If gstrucChart.Varredura > 0 And gstrucChart.Varredura > 0 Then
            fintVarredura = gstrucChart.Varredura
        Else
            gstrucChart.Varredura = 1000
            fintVarredura = gstrucChart.Varredura
        End If

        ' The window grows by one point per call until it reaches PontosJanela, reloading each
        ' time. If PontosJanela was lowered, the window is cut to it at once. Example:
        ' fintQtdPontos 10 with PontosJanela 60 becomes 11, followed by a reload.
        If gstrucChart.PontosJanela > 0 And gstrucChart.PontosJanela > 0 Then
            If fintQtdPontos < gstrucChart.PontosJanela Then
                fintQtdPontos = fintQtdPontos + 1
                Call Sub_FillArraySequenciaIndex()
            ElseIf fintQtdPontos > gstrucChart.PontosJanela Then
                fintQtdPontos = gstrucChart.PontosJanela
                Call Sub_FillArraySequenciaIndex()
            End If
        Else
            ' For a non-positive window, the default of 60 is stored in gstrucChart and used as
            ' the window size without a reload in this branch.
            gstrucChart.PontosJanela = 60
            fintQtdPontos = gstrucChart.PontosJanela
        End If

        ' A changed channel count forces a reload, because the column mapping in sArray and
        ' sVecCanalSelected depends on which boxes are ticked. While fintQtdPontos is still below
        ' PontosJanela, the window test in the Else branch reloads as well, so one call can reload
        ' twice.
        If fintNumOfChanBefore <> fintNumOfChan Then
            Call Sub_FillArraySequenciaIndex()
        Else
            ' sArray is resized in place, keeping its values, only when both the channel count and
            ' the window size are unchanged.
            If fintQtdPontos <> gstrucChart.PontosJanela Then
                Call Sub_FillArraySequenciaIndex()
            Else
                ' Redimensiona o vetor, mantendo o conteúdo
                ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
            End If
        End If

        ' The values from this call are kept for comparison on the next call.
        fintNumOfChanBefore = fintNumOfChan
        fintVarreduraBefore = fintVarredura
        fintQtdPontosBefore = fintQtdPontos

        ' ------------------------------------------------------------------------------
        ' Retorna um VERDADEIRO, pois a quantidade de canais está TUDO OK.
        Return True
    End Function

    ''' <summary>
    ''' Chooses the sequence number for a new recording as one more than the Sequencia of the last
    ''' row in the equipment's _Grafico table. Example: a last row with Sequencia 4 gives 5. An
    ''' empty table gives 1 and sets fintIndexTotal to 0; otherwise fintIndexTotal takes the last
    ''' row's IndexTotal. fintIndex is reset to 0. The chosen number is stored in
    ''' gstructDadosTrend.sintHistoricoSequencia, which Sub_FillArraySequenciaIndex uses to select
    ''' rows.
    ''' </summary>
    Public Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)
        Dim sSQL As String = String.Empty

        Dim sDAOdb As DAO.Database
        Dim pDAOrs As DAO.Recordset
        Dim sIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' The database is opened from the history file path checked by cmdStart_Click, and both
        ' objects are closed before returning.
        sDAOdb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Obtém o numero de equipamento e nome da tabela do equip
        Sub_GetIDandNomeEqui(sIDEqui, strNomeEqui)

        sSQL = "SELECT * FROM [" & strNomeEqui & "_Grafico] ;"
        pDAOrs = sDAOdb.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not pDAOrs.EOF Then
            pDAOrs.MoveLast()
            ' With a null Sequencia the number restarts at 1, and fintIndexTotal keeps its
            ' previous value.
            If IsDBNull(pDAOrs.Fields("Sequencia").Value) Then
                fintSequencia = 1
            Else
                fintSequencia = pDAOrs.Fields("Sequencia").Value + 1
                fintIndexTotal = pDAOrs.Fields("IndexTotal").Value
            End If

            fintIndex = 0
        Else
            fintSequencia = 1
            fintIndex = 0
            fintIndexTotal = 0
        End If
        pDAOrs.Close()
        sDAOdb.Close()
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia
    End Sub

    ''' <summary>
    ''' Reloads sArray from the stored rows of the current sequence
    ''' (gstructDadosTrend.sintHistoricoSequencia), placing the newest row last. It also rebuilds
    ''' sVecCanalSelected, which records the channel id held by each column.
    ''' </summary>
    Public Sub Sub_FillArraySequenciaIndex()
        Dim fintStartData As Integer
        Dim fintIndexRow As Integer
        Dim fintIndexCol As Integer
        Dim blnIsEOF As Boolean
        Dim strFieldName As String

        Dim sSQL As String = String.Empty
        Dim sDAOdb As DAO.Database
        Dim sIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim sDAOrs As DAO.Recordset
        Dim intTotalReg As Integer

        ' A failure anywhere below goes to ErroExit, which treats a missing current record
        ' separately from other errors.
        On Error GoTo ErroExit

        ' --------------------------------------------------------------------------------------------
        ' Abre a base de dados definida para ser utilizada com o TREND
        ' --------------------------------------------------------------------------------------------
        sDAOdb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Obtém o numero de equipamento e nome da tabela do equip
        Sub_GetIDandNomeEqui(sIDEqui, strNomeEqui)

        ' --------------------------------------------------------------------------------------------
        ' Executa comando SQL na base de dados
        ' --------------------------------------------------------------------------------------------
        sSQL = "SELECT * FROM [" & strNomeEqui & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index ASC ;"
        ' Rows are ordered by Index ascending, so walking back from the last row visits the newest
        ' points first.
        sDAOrs = sDAOdb.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' --------------------------------------------------------------------------------------------
        ' Para evitar o erro ao tentar ler o último registro quando o conjunto estiver sem dados
        ' verifica se o conjunto de dados esta aberto ou fechado
        ' --------------------------------------------------------------------------------------------
        intTotalReg = 0
        blnIsEOF = False
        If Not sDAOrs.EOF Then  ' Abre - Primeiro if
            ' --------------------------------------------------------------------------------------------
            ' Armazena a quantidade de registro existente, em caso de nova consulta à tabela
            ' utiliza a próxima instrução para atualizar esta variável
            sDAOrs.MoveLast()
            ' DAO counts a dynaset's rows only after it has been traversed, so MoveLast comes
            ' before reading RecordCount, and MoveFirst returns to the start.
            intTotalReg = sDAOrs.RecordCount
            sDAOrs.MoveFirst()
            ' --------------------------------------------------------------------------------------------
        Else
            blnIsEOF = True
        End If  ' FECHA - Primeiro if

        ' --------------------------------------------------------------------------------------------
        ' Zera o vetor
        ' --------------------------------------------------------------------------------------------
        strFieldName = String.Empty
        ' The window never exceeds the stored rows: with 5 rows and a 60-point window,
        ' fintQtdPontos becomes 5. With more rows than the window, fintQtdPontos is kept and only
        ' the newest rows are loaded. An empty sequence leaves a single row of zeros.
        If intTotalReg <= fintQtdPontos Then
            fintQtdPontos = intTotalReg
        End If
        ' sArray is rebuilt and zeroed even when no rows exist, so values from an earlier load do
        ' not remain.
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        For fintIndexRow = 0 To UBound(sArray, 1)
            For fintIndexCol = 0 To UBound(sArray, 2)
                sArray(fintIndexRow, fintIndexCol) = 0
            Next fintIndexCol
        Next fintIndexRow

        If blnIsEOF Then  ' Abre - Segundo IF
            sDAOrs.Close()
            sDAOdb.Close()
            Exit Sub
        End If  ' FECHA - Segundo IF

        ' Filling starts at the last (newest) record and moves backwards through the recordset.
        sDAOrs.MoveLast()
        fintStartData = 0

        ' ------------------------------------------------------------------------------
        ' Passa as informações do Recordset DAO para o vetor para montar o gráfico
        ' ------------------------------------------------------------------------------
        For fintIndexRow = fintQtdPontos To 0 Step -1
            ' sVecCanalSelected is cleared for every row, so the column-to-channel mapping is
            ' recomputed per row, and the mapping from the final row remains after the loop.
            ReDim sVecCanalSelected(fintNumOfChan)

            ' Example: with 5 rows and fintQtdPontos 5, rows 5 down to 1 receive the records, and
            ' row 0 is reached after BOF, so it keeps its zeros. With 100 rows and a 60-point
            ' window, rows 60 down to 0 take the newest 61 records.
            If Not sDAOrs.BOF Then
                ' ------------------------------------------------------------------------------
                ' Montando o vetor que será utilizado com o gráfico
                ' ------------------------------------------------------------------------------
                For fintIndexCol = 0 To fintNumOfChan
                    ' Column 0 receives Date_Time; a null leaves the 0 written earlier.
                    If fintIndexCol = 0 Then
                        If Not IsDBNull(sDAOrs.Fields("Date_Time").Value) Then
                            sArray(fintIndexRow, 0) = sDAOrs.Fields("Date_Time").Value
                        End If
                    ElseIf chkCanal_1.Checked And Not funblnChecaCanal(1) Then
                        strFieldName = "Canal_" & 1
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 1
                    ElseIf chkCanal_2.Checked And Not funblnChecaCanal(2) Then
                        strFieldName = "Canal_" & 2
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 2
                    ElseIf chkCanal_3.Checked And Not funblnChecaCanal(3) Then
                        strFieldName = "Canal_" & 3
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 3
                    ElseIf chkCanal_4.Checked And Not funblnChecaCanal(4) Then
                        strFieldName = "Canal_" & 4
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 4
                    ElseIf chkCanal_5.Checked And Not funblnChecaCanal(5) Then
                        strFieldName = "Canal_" & 5
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 5
                    ElseIf chkCanal_6.Checked And Not funblnChecaCanal(6) Then
                        strFieldName = "Canal_" & 6
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 6
                    ElseIf chkCanal_7.Checked And Not funblnChecaCanal(7) Then
                        strFieldName = "Canal_" & 7
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 7
                    ElseIf chkCanal_8.Checked And Not funblnChecaCanal(8) Then
                        strFieldName = "Canal_" & 8
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 8
                    ElseIf chkCanal_9.Checked And Not funblnChecaCanal(9) Then
                        strFieldName = "Canal_" & 9
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 9
                    ElseIf chkCanal_10.Checked And Not funblnChecaCanal(10) Then
                        strFieldName = "Canal_" & 10
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 10
                    ElseIf chkCanal_11.Checked And Not funblnChecaCanal(11) Then
                        strFieldName = "Canal_" & 11
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 11
                    ElseIf chkCanal_12.Checked And Not funblnChecaCanal(12) Then
                        strFieldName = "Canal_" & 12
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 12
                    ElseIf chkCanal_13.Checked And Not funblnChecaCanal(13) Then
                        strFieldName = "Canal_" & 13
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 13
                    ElseIf chkCanal_14.Checked And Not funblnChecaCanal(14) Then
                        strFieldName = "Canal_" & 14
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 14
                    ElseIf chkCanal_15.Checked And Not funblnChecaCanal(15) Then
                        strFieldName = "Canal_" & 15
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 15
                    ElseIf chkCanal_16.Checked And Not funblnChecaCanal(16) Then
                        strFieldName = "Canal_" & 16
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 16
                    ElseIf chkTempAmb.Checked And Not funblnChecaCanal(17) Then
                        strFieldName = "TempAmbiente"
                        If IsDBNull(sDAOrs.Fields(strFieldName).Value) Then
                            sArray(fintIndexRow, fintIndexCol) = 0
                        Else
                            sArray(fintIndexRow, fintIndexCol) = sDAOrs.Fields(strFieldName).Value
                        End If
                        sVecCanalSelected(fintIndexCol) = 17
                    End If
                Next fintIndexCol
                ' The recordset steps back after every row; once BOF is reached, the remaining
                ' rows keep their zeros.
                sDAOrs.MovePrevious()
            End If
        Next fintIndexRow

        ' --------------------------------------------------------------------------------------------
        ' Fecha as conexões com a base de dados
        ' E destroy as variáveis de conexão
        ' --------------------------------------------------------------------------------------------
        sDAOrs.Close()
        sDAOdb.Close()
        Exit Sub

ErroExit:
        ' When the error is a missing current record, both connections are closed and the partly
        ' filled sArray is kept, with no message.
        If Err.Number = 3021 Then  ' No Current Record
            sDAOrs.Close()
            sDAOdb.Close()
            Exit Sub
        Else
            ' Any other error releases the recordset and database through Sub_FechaDAO before the
            ' user is alerted.
            Sub_FechaDAO(sDAOrs, sDAOdb)
            MsgBox("Erro interno!", MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub

End Class
