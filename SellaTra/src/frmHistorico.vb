Imports System.IO
Imports System.Reflection


Public Class frmHistorico

    ''' <summary>
    ''' Database handle shared by cmdOpen_Click and Sub_ShowSequence. Each one assigns a freshly
    ''' opened file to it and closes it before finishing normally, so on those paths no open handle
    ''' is carried from one call to the next. The Catch in cmdOpen_Click wraps its Close in a Try
    ''' because the handle may still refer to a database that an earlier call already closed.
    ''' </summary>
    Dim fdbHistTemp As DAO.Database

    ''' <summary>
    ''' Rebuilds the sequence grid from the path already stored in the global trend structure, so
    ''' reopening the form shows the file last accepted. It repeats the table lookup, device check
    ''' and sequence count of cmdOpen_Click, but on a local handle, without adding columns and
    ''' without changing the stored path.
    ''' </summary>
    Private Sub frmHistorico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim tmpTPontosHis As Integer
        Dim tmpLooping As Integer
        Dim dbHist As DAO.Database
        Dim tmpX As Integer
        Dim tmpY As Integer
        Dim tmprsHist As DAO.Recordset
        Dim tmprsTrab2 As DAO.Recordset
        Dim tmprsTrab3 As DAO.Recordset
        Dim tmpstrSQLHist As String
        Dim tmpFileTrend As String
        Dim tmpEquipamento As Integer
        Dim tmpNomeTabela As String
        Dim tmpNomeTabelaPSM750A As String
        Dim tmpNomeTabelaDB0501E As String
        Dim tmpTipoEquipSalvo As Integer
        Dim tmpFileName As String
        Dim tmpSetupID As Integer

        Dim strData As String
        Dim strDataFinal As String
        Dim lngQtdePontos As Integer
        Dim strValuesColumns() As String
        Dim tmpNomeTabelaFiltro As String

        Dim NomeTabela As String
        Dim TotalIndice As Object
        Dim Indice As Integer


        Try

            ' Nothing or an empty path means no history file has been chosen yet, so the form
            ' opens with an empty grid and no database is touched. The IsNothing test must come
            ' first, because reading Length on Nothing would throw.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then Exit Sub
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Sub

            'GET PATH DO ARQUIVO DE HISTORICO
            txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend

            'Conecta com banco de dados de HISTORICO
            dbHist = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, Missing.Value, Missing.Value, Missing.Value)

            'variáveis de update do dblstHist
            tmpstrSQLHist = ""
            Dim strPSM750A As String
            tmpTPontosHis = 0
            tmpSetupID = 0
            tmpX = 0
            tmpLooping = 0
            tmpEquipamento = 0
            Dim intEquipamento As Integer = 0
            Dim strCaption As String = ""

            'Update List
            'Carrega Historico para VBChartPSM750A 
            Call Sub_GetIDandNomeEqui(intEquipamento, strCaption)
            '------------XM210 ETH--------------------
            Select Case intEquipamento
                ' These IDs share one lookup. It scans the file's table definitions for a name
                ' matching one of the fixed _Grafico names or the device name plus "_Grafico". ID
                ' 4 has its own branch below, and ID 3 builds no query at all.
                Case 1, 2, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 26, 27, 30, 31, 34
                    'Seleciona tabela de trabalho, # sempre para Graficos
                    tmpNomeTabela = ""
                    Indice = dbHist.TableDefs.Count
                    ' StrComp with vbTextCompare returns 0 on a case-insensitive match, so a
                    ' stored "abc_grafico" matches "ABC_Grafico". Because the outer loop walks
                    ' TableDefs and Exit For stops at the first hit, the winner is the first
                    ' matching table in the file's own table order, not the first name in this
                    ' list of tests.
                    For tmpLooping = 0 To dbHist.TableDefs.Count - 1

                        If StrComp(dbHist.TableDefs(tmpLooping).Name, "DM310_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "PSM750A_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "DM310-16_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "XM210_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "KM710_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "I200_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                            'PC100
                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, strCaption & "_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabela = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        End If
                    Next

                    ' An empty name after the scan means the file holds none of the recognised
                    ' chart tables. The database is closed and the grid keeps whatever rows it
                    ' already had.
                    If tmpNomeTabela.Length = 0 Then
                        MsgBox(GetStrings(gintLanguage + 269), vbInformation)
                        '"Não existe tabela de amostragem dentro do arquivo." "No exist sampling table inthis file. "
                        dbHist.Close()
                        Exit Sub
                    End If

                    'Testa se a tabela de trabalho é compatível com o equipamento selecionado
                    tmprsHist = dbHist.OpenRecordset("SELECT * FROM [" & tmpNomeTabela & "] ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' EOF is False only when the table has at least one row. An empty table is
                    ' reported through message 270 and the load stops.
                    If tmprsHist.EOF = False Then
                        tmpEquipamento = CInt(tmprsHist.Fields("Tipo_Equip").Value)
                    Else
                        MsgBox(GetStrings(gintLanguage + 270), vbCritical)
                        '"Não existe equipamento na tabela."
                        dbHist.Close()
                        Exit Sub
                    End If
                    'Verifica se o equipamento definido nesta tabela é igual ao selecionado no MGE.  
                    If tmpEquipamento <> intEquipamento Then
                        'Verifica se é um registro de equipamento com slave descartando
                        MsgBox(GetStrings(gintLanguage + 271) & " " & Funstr_GetNameDeviceFromConst(tmpEquipamento) _
                        & ". " & GetStrings(gintLanguage + 272) & " " & GetStrings(gintLanguage + 273) _
                        , vbCritical)
                        '"O Equipamento de destino"  is " Equipament Types
                        '". "Dá dar manutenção nessa tabela e depois carregá-la novamente." 
                        txtFilePath.Text = ""
                        ' When the devices differ, the path box is cleared before the database is
                        ' closed, so the form stops showing a file recorded by another device
                        ' type. The global path is left unchanged.
                        dbHist.Close()
                        Exit Sub
                    Else

                    End If

                    ' The count always reads strCaption plus "_Grafico", whichever name the scan
                    ' matched. The Tipo_Equip comparison above is what ties the file to the
                    ' selected device.
                    tmpstrSQLHist = "SELECT DISTINCT Sequencia FROM [" & strCaption & "_Grafico] ;"


                ' No query is built for ID 3, so tmpstrSQLHist is still the empty string when it
                ' reaches OpenRecordset after the Select.
                Case 3

                ' Same scan and device check as the branch above, with the match kept in
                ' tmpNomeTabelaPSM750A. The sequence count that follows always reads the fixed
                ' table name PSM750A_Grafico.
                Case 4
                    'Seleciona tabela de trabalho, # sempre para Graficos
                    tmpNomeTabelaPSM750A = ""
                    TotalIndice = dbHist.TableDefs.Count
                    For tmpLooping = 0 To dbHist.TableDefs.Count - 1

                        If StrComp(dbHist.TableDefs(tmpLooping).Name, "DM310_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "PSM750A_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "DM310-16_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "XM210_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "KM710_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, "I200_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For

                        ElseIf StrComp(dbHist.TableDefs(tmpLooping).Name, strCaption & "_Grafico", vbTextCompare) = 0 Then
                            'Seta o nome da tabela de trabalho, alterando o tabledef
                            tmpNomeTabelaPSM750A = dbHist.TableDefs(tmpLooping).Name
                            Exit For
                        End If
                    Next
                    '"Não existe tabela PSM750A na Base de dados" 'No exist table defined for PSM750A file.
                    If tmpNomeTabelaPSM750A.Length = 0 Then
                        ' As in the branch above, no recognised table means the database is closed
                        ' and the existing grid rows stay as they are.
                        MsgBox(GetStrings(gintLanguage + 269), vbInformation)
                        dbHist.Close()
                        Exit Sub
                    End If


                    'Testa se a tabela de trabalho é compatível com o equipamento selecionado
                    tmprsHist = dbHist.OpenRecordset("SELECT * FROM " & tmpNomeTabelaPSM750A & " ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If tmprsHist.EOF = False Then
                        tmpEquipamento = CInt(tmprsHist.Fields("Tipo_Equip").Value)
                    Else
                        MsgBox(GetStrings(gintLanguage + 270), vbCritical)
                        '"Não existe equipamento na tabela."
                        dbHist.Close()
                        Exit Sub
                    End If
                    'Verifica se o equipamento definido nesta tabela é igual ao selecionado no MGE.  
                    If tmpEquipamento <> intEquipamento Then
                        'Verifica se é um registro de equipamento com slave descartando
                        MsgBox(GetStrings(gintLanguage + 271) & " " & Funstr_GetNameDeviceFromConst(tmpEquipamento) _
                        & ". " & GetStrings(gintLanguage + 272) & " " & GetStrings(gintLanguage + 273) _
                        , vbCritical)
                        '"O Equipamento de destino"  is " Equipament Types
                        '". "Dá dar manutenção nessa tabela e depois carregá-la novamente." 
                        txtFilePath.Text = ""
                        ' The path box is cleared on a mismatch, the same as in the shared branch,
                        ' and the global path is not modified.
                        dbHist.Close()
                        Exit Sub
                    Else

                    End If
                    tmpstrSQLHist = "SELECT DISTINCT Sequencia FROM PSM750A_Grafico ;"

            End Select

            ' DISTINCT returns one row per Sequencia value, so the row count of this recordset is
            ' the number of sequences in the file.
            tmprsHist = dbHist.OpenRecordset(tmpstrSQLHist, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If tmprsHist.EOF = False Then
                ' A DAO dynaset's RecordCount only counts the rows visited so far, so MoveLast is
                ' needed first, otherwise the count could stay at 1. Example: stored Sequencia
                ' values 1,1,2,2,2,3 give three distinct rows and tmpTPontosHis = 3. An empty
                ' table skips this step and leaves the count at 0.
                tmprsHist.MoveLast(0)
                tmpTPontosHis = tmprsHist.RecordCount
            End If

            tmprsHist.Close()
            ' The grid is cleared only after the count has succeeded, so every earlier exit leaves
            ' the previous rows on screen.
            dgridHistorico.Rows.Clear()


            ' Sequence numbers are assumed to run from 1 to N, because the loop asks for Sequencia
            ' = 1, 2, … up to the distinct count. Example: with stored values 1, 2 and 5 the count
            ' is 3, so 1 and 2 are listed, 3 returns no rows and the EOF test skips it, and 5 is
            ' never queried.
            For tmpLooping = 1 To tmpTPontosHis

                ' Every listed ID builds the same WHERE/ORDER BY text and only the table differs:
                ' the device-named table for most IDs, and fixed names for IDs 4, 10 and 11. The
                ' sequence number is concatenated straight into the SQL as an integer.
                Select Case intEquipamento

                    Case 1, 5, 6
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 2, 26

                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"

                    Case 3
                    Case 4

                        tmpstrSQLHist = "SELECT * FROM PSM750A_Grafico WHERE Sequencia = " & tmpLooping & "  ORDER BY Sequencia, Index ASC ;"

                    Case 10
                        tmpstrSQLHist = "SELECT * FROM I200_Grafico WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"

                    Case 11
                        tmpstrSQLHist = "SELECT * FROM KM710_Grafico WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"

                    Case 12, 13, 14, 15
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 19, 34
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 22

                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 24, 25
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 27
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 30
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                    Case 31
                        tmpstrSQLHist = "SELECT * FROM [" & strCaption & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                        & "  ORDER BY Sequencia, Index ASC ;"
                End Select

                ' Rows come back ordered by Sequencia and then Index. The first row therefore
                ' carries the sequence's earliest Index and the last row its latest.
                tmprsHist = dbHist.OpenRecordset(tmpstrSQLHist, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If tmprsHist.EOF = False Then
                    tmprsHist.MoveFirst()
                    strDataFinal = CStr(tmprsHist.Fields("Date_Time").Value)

                    ' MoveLast serves two needs here: it makes RecordCount the full number of
                    ' points in the sequence, and it positions the cursor on the last row for the
                    ' end time read next.
                    tmprsHist.MoveLast(0)
                    lngQtdePontos = tmprsHist.RecordCount

                    strData = CStr(tmprsHist.Fields("Date_Time").Value)

                    ' Column order is the sequence number, the first row's Date_Time, the last
                    ' row's Date_Time and the point count. Here strDataFinal holds the first row
                    ' and strData the last, the reverse of the variable use in cmdOpen_Click, but
                    ' both routines fill the columns in the same order. Example: a sequence of 120
                    ' rows logged from 08:00 to 10:00 shows the first time in column 1, the last
                    ' in column 2 and 120 in column 3.
                    strValuesColumns = {CStr(tmprsHist.Fields("Sequencia").Value), strDataFinal, strData, lngQtdePontos.ToString()}
                    dgridHistorico.Rows.Add(strValuesColumns)


                End If

                ' Closed on each pass, so only one per-sequence recordset is open at a time. It is
                ' closed whether or not the sequence returned rows.
                tmprsHist.Close()

            Next

            dbHist.Close()

        Catch ex As System.Exception
            ' dbHist is still Nothing when OpenDatabase itself threw, hence the check. Any
            ' failure, including an unexpected column layout, ends with the same fixed message,
            ' and the grid may be left partly filled.
            If dbHist IsNot Nothing Then dbHist.Close()
            MsgBox("Erro ao processar comando.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the form caption, the file label and the four grid headers from the string table for
    ''' the current gintLanguage. Header indexes 143 to 146 are paired with grid columns 0 to 3,
    ''' which the loaders fill as sequence, start time, end time and point count.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmHistorico()
        Me.Text = GetStrings(gintLanguage + 128)
        lblFile.Text = GetStrings(gintLanguage + 140)
        dgridHistorico.Columns(0).HeaderText = GetStrings(gintLanguage + 143)
        dgridHistorico.Columns(1).HeaderText = GetStrings(gintLanguage + 144)
        dgridHistorico.Columns(2).HeaderText = GetStrings(gintLanguage + 145)
        dgridHistorico.Columns(3).HeaderText = GetStrings(gintLanguage + 146)


    End Sub
    ''' <summary>
    ''' Lets the user pick a .his file and lists its sequences the way the Load handler does. It
    ''' also adds columns that older files lack, and it stores the file as the active history path
    ''' only after the whole listing has completed.
    ''' </summary>
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click

        'Open Existing
        Application.UseWaitCursor = True

        'Cria tela para identificar o arquivo que se quer abrir
        Dim exAbreArquivoTrend As New OpenFileDialog

        Dim tmpTPontosHis As Integer
        Dim tmpLooping As Integer
        Dim dbHist As DAO.Database
        Dim tmpX As Integer
        Dim tmpY As Integer
        Dim tmprsHist As DAO.Recordset
        Dim tmprsTrab2 As DAO.Recordset
        Dim tmprsTrab3 As DAO.Recordset
        Dim tmpstrSQLHist As String
        Dim tmpFileTrend As String
        Dim tmpEquipamento As Integer
        Dim tmpNomeTabela As String
        Dim tmpNomeTabelaPSM750A As String
        Dim tmpNomeTabelaOK As Boolean
        Dim tmpNomeTabelaDB0501E As String
        Dim tmpTipoEquipSalvo As Integer

        Dim tmpFileName As String
        Dim lngSetupID As Integer
        Dim NomeTabela As String
        Dim TotalIndice As Object
        Dim Indice As Integer


        Try

            exAbreArquivoTrend.InitialDirectory = gstrAppPath & "Working"
            exAbreArquivoTrend.Filter = "Files (*.his)|*.his"
            exAbreArquivoTrend.FilterIndex = 2
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so browsing to another folder does not change relative paths used elsewhere.
            exAbreArquivoTrend.RestoreDirectory = True
            exAbreArquivoTrend.Title = GetStrings(gintLanguage + 147)
            '"Abrir arquivo de extensão .TRN: equipamentos DM310, I200, KM710. e .XTN para XM210" 
            '"Open file with extension .TRN: equipaments DM310, I200, KM710. and .XTN for XM210 "
            If exAbreArquivoTrend.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                ' The chosen file goes into the shared fdbHistTemp. The global path is left
                ' untouched until the listing below succeeds, so a rejected file leaves the
                ' previous selection active.
                tmpFileName = exAbreArquivoTrend.FileName
                tmpFileTrend = tmpFileName

                'Conecta com banco de dados de HISTORICO
                fdbHistTemp = DAODBEngine_definst.OpenDatabase(tmpFileTrend, Missing.Value, Missing.Value, Missing.Value)

                'variáveis de update do dblstHist
                tmpstrSQLHist = ""

                Dim strPSM750A As String
                tmpTPontosHis = 0
                lngSetupID = 0
                tmpTipoEquipSalvo = 0
                tmpLooping = 0
                tmpEquipamento = 0
                Dim intEquipamento As Integer = 0
                ' NomeTabela starts empty and is filled by Sub_GetIDandNomeEqui. It is later used
                ' both in the table-name match and in every per-sequence query.
                NomeTabela = ""

                'Update List

                'Carrega Historico para VBChartPSM750A - Versão 4.2.2.0
                'Seleciona tabela de trabalho, # sempre para Graficos

                Call Sub_GetIDandNomeEqui(intEquipamento, NomeTabela)
                '------------XM210 ETH--------------------
                Select Case intEquipamento
                    ' Same lookup as in the Load handler. The first table in the file's table
                    ' order whose name matches a fixed _Grafico name or the device name plus
                    ' "_Grafico" wins, with the comparison ignoring case.
                    Case 1, 2, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 26, 27, 30, 31, 34
                        tmpNomeTabela = ""
                        For tmpLooping = 0 To fdbHistTemp.TableDefs.Count - 1

                            If StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "DM310_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "PSM750A_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "DM310-16_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "XM210_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "I200_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "KM710_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, NomeTabela & "_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabela = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For
                            End If
                        Next

                        ' This exit resets the wait cursor itself. The Finally block also resets
                        ' it, so the other exits in this branch need no explicit reset.
                        If tmpNomeTabela.Length = 0 Then
                            MsgBox(GetStrings(gintLanguage + 269), vbInformation)
                            '"Não existe tabela de amostragem dentro do arquivo." "No exist sampling table inthis file. "
                            fdbHistTemp.Close()
                            ' Changed MousePointer to Default
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                        'Testa se a tabela de trabalho é compatível com o equipamento selecionado
                        tmprsHist = fdbHistTemp.OpenRecordset("SELECT * FROM [" & tmpNomeTabela & "] ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If tmprsHist.EOF = False Then
                            tmpEquipamento = CInt(tmprsHist.Fields("Tipo_Equip").Value)
                        Else
                            MsgBox(GetStrings(gintLanguage + 270), vbCritical)
                            '"Não existe equipamento na tabela."
                            fdbHistTemp.Close()
                            Exit Sub
                        End If

                        ' Closed before the comparison, and before the table's structure may be
                        ' changed by the column additions below.
                        tmprsHist.Close()
                        'Verifica se o equipamento definido nesta tabela é igual ao selecionado no MGE.  
                        If tmpEquipamento <> intEquipamento Then
                            'Verifica se é um registro de equipamento com slave descartando
                            MsgBox(GetStrings(gintLanguage + 271) & " " & Funstr_GetNameDeviceFromConst(tmpEquipamento) _
                            & ". " & GetStrings(gintLanguage + 272) & " " & GetStrings(gintLanguage + 273) _
                            , vbCritical)
                            '"O Equipamento de destino"  is " Equipament Types
                            '". "Dá dar manutenção nessa tabela e depois carregá-la novamente." 
                            fdbHistTemp.Close()
                            Exit Sub
                        Else
                        End If

                        '=========================================================================================================
                        'Adicionando campo TempAmbiente caso arquivo não possuir
                        '=========================================================================================================
                        If MOD_FunBool_CampoExistente(fdbHistTemp, tmpNomeTabela, "TempAmbiente") = False Then
                            ' This changes the user's file on disk. A file that lacks the
                            ' TempAmbiente column gains it as a Double, and the addition is logged
                            ' with the device name and file path. The existence check means each
                            ' file gets the column only once, however often it is opened.
                            Mod_SubAdicionaCampo(fdbHistTemp, tmpNomeTabela, "TempAmbiente", DAO.DataTypeEnum.dbDouble, 2, False, False, False)
                            Dim LogError As String = "Adicionado novo campo: TempAmbient, tabela: " & NomeTabela & ": " & tmpFileName
                            Call Mod_SubRegistraLogError(LogError)
                        End If
                        ' Devices 19 and 34 also need a CM column. It is added and logged in the
                        ' same way, again only when it is missing.
                        If (intEquipamento = 19) Or (intEquipamento = 34) Then
                            If MOD_FunBool_CampoExistente(fdbHistTemp, tmpNomeTabela, "CM") = False Then
                                Mod_SubAdicionaCampo(fdbHistTemp, tmpNomeTabela, "CM", DAO.DataTypeEnum.dbDouble, 2, False, False, False)
                                Dim LogError As String = "Adicionado novo campo: META (CM) 4002, tabela: " & NomeTabela & ": " & tmpFileName
                                Call Mod_SubRegistraLogError(LogError)
                            End If
                        End If

                        ' The count is taken from the device-named table, which may differ from
                        ' the name matched in the scan. Only the Tipo_Equip check links that
                        ' matched table to the device.
                        tmpstrSQLHist = "SELECT DISTINCT Sequencia FROM [" & NomeTabela & "_Grafico] ;"

                    ' ID 3 builds no query, so the OpenRecordset after the Select receives an
                    ' empty string.
                    Case 3

                    ' Branch for ID 4, with the result kept in tmpNomeTabelaPSM750A. Its list of
                    ' fixed names is shorter than the shared branch's, and no columns are added
                    ' here.
                    Case 4
                        'Seleciona tabela de trabalho, # sempre para Graficos
                        tmpNomeTabelaPSM750A = ""
                        TotalIndice = fdbHistTemp.TableDefs.Count
                        For tmpLooping = 0 To fdbHistTemp.TableDefs.Count - 1

                            If StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "DM310_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabelaPSM750A = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "PSM750A_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabelaPSM750A = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "DM310-16_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabelaPSM750A = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, "KM710_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabelaPSM750A = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For

                            ElseIf StrComp(fdbHistTemp.TableDefs(tmpLooping).Name, NomeTabela & "_Grafico", vbTextCompare) = 0 Then
                                'Seta o nome da tabela de trabalho, alterando o tabledef
                                tmpNomeTabelaPSM750A = fdbHistTemp.TableDefs(tmpLooping).Name
                                Exit For
                            End If
                        Next

                        If tmpNomeTabelaPSM750A.Length = 0 Then
                            MsgBox(GetStrings(gintLanguage + 269), vbInformation)
                            '"Não existe tabela de amostragem dentro do arquivo." "No exist sampling table inthis file. "
                            fdbHistTemp.Close()
                            Exit Sub
                        End If

                        'Testa se a tabela de trabalho é compatível com o equipamento selecionado
                        tmprsHist = fdbHistTemp.OpenRecordset("SELECT * FROM " & tmpNomeTabelaPSM750A & " ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If tmprsHist.EOF = False Then
                            tmpEquipamento = CInt(tmprsHist.Fields("Tipo_Equip").Value)
                        Else
                            ' Here an empty table produces a fixed message, not the message 270
                            ' used by the other branches.
                            MsgBox("Arquivo com problemas ou arquivo vazio. A função não pode continuar.", vbCritical)
                            fdbHistTemp.Close()
                            Exit Sub
                        End If
                        'Verifica se o equipamento definido nesta tabela é igual ao selecionado no MGE.  
                        If tmpEquipamento <> intEquipamento Then
                            'Verifica se é um registro de equipamento com slave descartando
                            MsgBox(GetStrings(gintLanguage + 271) & " " & Funstr_GetNameDeviceFromConst(tmpEquipamento) _
                        & ". " & GetStrings(gintLanguage + 272) & " " & GetStrings(gintLanguage + 273) _
                        , vbCritical)
                            '"O Equipamento de destino"  is " Equipament Types
                            '". "Dá dar manutenção nessa tabela e depois carregá-la novamente." 
                            txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
                            ' On a mismatch the path box is set back to the stored global path, so
                            ' the form keeps showing the file that was active before this attempt.
                            fdbHistTemp.Close()
                            Exit Sub
                        Else

                        End If
                        ' The distinct count for ID 4 always reads the fixed PSM750A_Grafico
                        ' table.
                        tmpstrSQLHist = "SELECT DISTINCT Sequencia FROM PSM750A_Grafico ;"

                End Select
                tmprsHist = fdbHistTemp.OpenRecordset(tmpstrSQLHist, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If tmprsHist.EOF = False Then
                    ' MoveLast before RecordCount, for the same DAO reason as in the Load handler.
                    ' An empty table leaves the count at 0 and the grid ends up empty.
                    tmprsHist.MoveLast(0)
                    tmpTPontosHis = tmprsHist.RecordCount
                End If

                tmprsHist.Close()
                ' The grid is cleared only once the file has passed every check above, so a
                ' rejected file leaves the old list visible.
                dgridHistorico.Rows.Clear()

                Dim strData As String
                Dim strDataFinal As String
                Dim lngQtdePontos As Integer
                Dim strValuesColumns() As String


                ' Walks sequence numbers 1..N, with N the number of distinct values. Numbers
                ' missing from that range produce no row, and numbers above N are never queried.
                For tmpLooping = 1 To tmpTPontosHis
                    Select Case intEquipamento


                        Case 1, 5, 6
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"
                        Case 2, 26
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"
                        Case 3
                        ' In this handler ID 4 reads the device-named table, while the Load
                        ' handler reads the fixed PSM750A_Grafico table for the same ID.
                        Case 4
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"

                        Case 10
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"

                        Case 11
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"


                        Case 12, 13, 14, 15
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"

                        Case 19, 34
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"
                        Case 22
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"
                        Case 24, 25
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"

                        Case 27
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"
                        Case 30
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                      & "  ORDER BY Sequencia, Index ASC ;"
                        Case 31
                            tmpstrSQLHist = "SELECT * FROM [" & NomeTabela & "_Grafico] WHERE Sequencia = " & tmpLooping _
                                            & "  ORDER BY Sequencia, Index ASC ;"

                    End Select

                    tmprsHist = fdbHistTemp.OpenRecordset(tmpstrSQLHist, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If tmprsHist.EOF = False Then
                        tmprsHist.MoveFirst()
                        ' The first row in Index order gives the start time, and MoveLast then
                        ' gives both the end time and the full point count.
                        strData = CStr(tmprsHist.Fields("Date_Time").Value)

                        tmprsHist.MoveLast(0)
                        lngQtdePontos = tmprsHist.RecordCount

                        strDataFinal = CStr(tmprsHist.Fields("Date_Time").Value)

                        ' Fills the same four columns as the Load handler: sequence, first
                        ' Date_Time, last Date_Time and point count.
                        strValuesColumns = {CStr(tmprsHist.Fields("Sequencia").Value), strData, strDataFinal, lngQtdePontos.ToString()}
                        dgridHistorico.Rows.Add(strValuesColumns)

                    End If

                    tmprsHist.Close()

                Next

                ' The database is closed before the global path is updated. Sub_ShowSequence
                ' reopens the file from the path in the text box when a sequence is chosen.
                fdbHistTemp.Close()


                ' Only at this point does the file become the active history file. Both the
                ' sequence size and the chosen sequence are reset to 0. Within this form,
                ' Sub_ShowSequence sets the chosen sequence again, and only its ID 4 branch sets
                ' the size.
                gstructDadosTrend.strPathFileHistoricoTrend = tmpFileName
                gstructDadosTrend.sintSizeSequencia = 0
                gstructDadosTrend.sintHistoricoSequencia = 0

                txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend
                Application.UseWaitCursor = False

            Else
                Application.UseWaitCursor = False
            End If



        Catch ex As System.Exception
            ' fdbHistTemp may never have been opened in this call, or may hold a database closed
            ' earlier, so its Close can throw. The inner Try swallows that so the user still sees
            ' the message.
            If fdbHistTemp IsNot Nothing Then
                Try
                    fdbHistTemp.Close()
                Catch
                End Try
            End If
            ' Every failure while opening, including an OpenRecordset error or a failed column
            ' addition, shows message 269, the same text used when no recognised table is found.
            MsgBox(GetStrings(gintLanguage + 269), vbInformation)
            ' Changed MousePointer to Default
            Application.UseWaitCursor = False
            Exit Sub

        Finally
            Application.UseWaitCursor = False
        End Try


    End Sub


    ''' <summary>
    ''' Applies the selected grid row to the current device's chart form, but only when that form is
    ''' open. When the form is closed or the grid is empty, it only sets the chosen sequence to 1.
    ''' This handler does not close the form itself; Sub_ShowSequence closes it once a sequence size
    ''' has been recorded.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim iID As Integer = 0
        Dim strName As String = ""
        Call Sub_GetIDandNomeEqui(iID, strName)

        Select Case iID

            Case 1, 5, 6 'DM310
                If MGE_CheckIsFormOpened("frmDM310_Chart") = True Then
                    frmDM310_Chart.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then

                        ' Column 0 holds the sequence number. CInt turns the cell value into the
                        ' integer that Sub_ShowSequence expects, and the Rows.Count test ensures
                        ' there is a row to read.
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)

                    Else
                        ' With an empty grid no sequence can be chosen, so sequence 1 is recorded
                        ' as the default.
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 2 'XM210 ETH
                If MGE_CheckIsFormOpened("frmXM210_Chart") Then
                    frmXM210_Chart.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))

                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


            ' ID 3 does nothing: no caption change and no sequence update.
            Case 3
                ' condição não implementada


            Case 4 ' PSM750A
                If MGE_CheckIsFormOpened("frmVBChartPSM750A") Then

                    frmVBChartPSM750A.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))

                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            ' ID 10 has no outer Else. When its chart form is closed, the chosen sequence keeps
            ' its previous value instead of being set to 1.
            Case 10  '"I200"
                If MGE_CheckIsFormOpened("frmI200_Chart") Then
                    frmI200_Chart.Text = txtFilePath.Text


                    If dgridHistorico.Rows.Count > 0 Then
                        ' For this ID and the ones after it, the global path is copied from the
                        ' text box before the call. Sub_ShowSequence writes the same value again,
                        ' so the text box is the path that ends up in use.
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text

                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                End If

            Case 11 '"KM710" ON LINE
                If MGE_CheckIsFormOpened("frmKM710_Chart") Then
                    frmKM710_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


            Case 12, 13, 14, 15 'XM101TH 3000
                If MGE_CheckIsFormOpened("frmXM101_Chart") Then
                    frmXM101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 19, 34
                If MGE_CheckIsFormOpened("frmSD3000_Chart") Then
                    frmSD3000_Chart.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        ' Devices 19 and 34 also set the chosen sequence before the call.
                        ' Sub_ShowSequence then stores the same number after narrowing it to
                        ' Short.
                        gstructDadosTrend.sintHistoricoSequencia = sequencia
                        Sub_ShowSequence(sequencia)

                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If

                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If


            Case 22 '"IM111 9300"
                If MGE_CheckIsFormOpened("frmIM111_Chart") Then
                    frmIM111_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

            Case 24, 25 'XM112TH
                If MGE_CheckIsFormOpened("frmXM112_Chart") Then
                    frmXM112_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If
            ' ID 26 sets the chart caption but, like IDs 1 to 4, does not copy the path before
            ' calling Sub_ShowSequence. The copy made inside that routine is what takes effect.
            Case 26 'XM210 ETH Grafico
                If MGE_CheckIsFormOpened("frmXM210ETH_Chart") Then
                    frmXM210ETH_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 27 'I210
                If MGE_CheckIsFormOpened("frmI210_Chart") Then
                    frmI210_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If


            Case 30 'XJ102
                If MGE_CheckIsFormOpened("frmXJ102_Chart") Then
                    frmXJ102_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

            Case 31 'XM152/drt-op
                If MGE_CheckIsFormOpened("frmXM152_Chart") Then
                    frmXM152_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
                        Sub_ShowSequence(CInt(dgridHistorico.CurrentRow.Cells(0).Value))
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

        End Select

    End Sub

    Private Sub dgridHistorico_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.CellContentClick


    End Sub

    Private Sub dgridHistorico_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgridHistorico.RowValidated

    End Sub

    ''' <summary>
    ''' Runs the same per-device hand-off as cmdOk_Click, without the extra global path writes, and
    ''' then always closes the form. IDs 30 and 31 have no case here, so for them the form closes
    ''' without showing anything.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Dim iID As Integer = 0
        Dim strName As String = ""
        Call Sub_GetIDandNomeEqui(iID, strName)

        Select Case iID

            Case 1, 5, 6 'DM310
                If MGE_CheckIsFormOpened("frmDM310_Chart") Then
                    frmDM310_Chart.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 2 'XM210 ETH
                If MGE_CheckIsFormOpened("frmXM210_Chart") Then
                    frmXM210_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If


            Case 3
                ' condição não implementada


            Case 4 ' PSM750A
                If MGE_CheckIsFormOpened("frmVBChartPSM750A") Then
                    frmVBChartPSM750A.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

            Case 10  '"I200"
                If MGE_CheckIsFormOpened("frmI200_Chart") Then
                    frmI200_Chart.Text = txtFilePath.Text

                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If


            Case 11 '"KM710" ON LINE
                If MGE_CheckIsFormOpened("frmKM710_Chart") Then
                    frmKM710_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 12, 13, 14, 15 'XM101TH 3000
                If MGE_CheckIsFormOpened("frmXM101_Chart") Then
                    frmXM101_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then

                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If

                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 19, 34 '"SD3000"
                If MGE_CheckIsFormOpened("frmSD3000_Chart") Then
                    frmSD3000_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If

                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

            Case 22 '"IM111 9300"
                If MGE_CheckIsFormOpened("frmIM111_Chart") Then
                    frmIM111_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1
                End If

            Case 24, 25 'XM112TH
                If MGE_CheckIsFormOpened("frmXM112_Chart") Then
                    frmXM112_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If
            Case 26 'XM210 ETH
                If MGE_CheckIsFormOpened("frmXM210ETH_Chart") Then
                    frmXM210ETH_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1
                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

            Case 27
                If MGE_CheckIsFormOpened("frmI210_Chart") Then
                    frmI210_Chart.Text = txtFilePath.Text
                    If dgridHistorico.Rows.Count > 0 Then
                        Dim sequencia As Integer = CInt(dgridHistorico.CurrentRow.Cells(0).Value)
                        Sub_ShowSequence(sequencia)
                    Else
                        gstructDadosTrend.sintHistoricoSequencia = 1

                    End If
                Else
                    gstructDadosTrend.sintHistoricoSequencia = 1

                End If

        End Select
        ' Reached on every path, so the form closes whether or not a sequence was shown. This
        ' holds even when Sub_ShowSequence returned early because no size had been recorded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Makes pintSequence the active sequence of the file named in the path box and triggers the
    ''' device's chart form to draw it. With an empty grid it instead re-enables both start and stop
    ''' buttons on that chart and clears its caption. The chart form's controls are accessed
    ''' directly, so the form for the current device is expected to exist.
    ''' </summary>
    Private Sub Sub_ShowSequence(ByVal pintSequence As Integer)
        Dim ptmprsTrend As DAO.Recordset
        Dim tmpstr As String = ""
        Dim tmpMin As Integer = 0
        Dim tmpMax As Integer = 0
        Dim tmpSeq As Short = 0
        Dim iIDEquip As Integer = 0
        Dim strNameEquip As String = ""


        Call Sub_GetIDandNomeEqui(iIDEquip, strNameEquip)
        If dgridHistorico.Rows.Count > 0 Then

            ' The file is reopened from the path box, not from the global, and the global and the
            ' chosen sequence are then written before any chart routine runs. Those routines get
            ' no file or sequence argument; devices 19 and 34 receive only the sequence.
            fdbHistTemp = DAODBEngine_definst.OpenDatabase(txtFilePath.Text, Missing.Value, Missing.Value, Missing.Value)
            gstructDadosTrend.strPathFileHistoricoTrend = txtFilePath.Text
            ' CShort throws an OverflowException for values outside −32768..32767. Sequence
            ' numbers must therefore stay within that range.
            tmpSeq = CShort(pintSequence)
            gstructDadosTrend.sintHistoricoSequencia = tmpSeq

            ' For each device the pattern is the same: enable cmdIniciar, disable cmdParar, then
            ' call that form's history routine while fdbHistTemp is still open.
            Select Case iIDEquip

                Case 1, 5, 6 'DM310
                    frmDM310_Chart.cmdIniciar.Enabled = True
                    frmDM310_Chart.cmdParar.Enabled = False

                    frmDM310_Chart.SubHistoricoDM310Chart()

                Case 2 'XM210 ETH
                    frmXM210_Chart.cmdIniciar.Enabled = True
                    frmXM210_Chart.cmdParar.Enabled = False

                    frmXM210_Chart.SubHistoricoXM210Chart()

                Case 3
                    ' condição não implementada


                Case 4 ' PSM750A
                    ' For ID 4 this routine does the work itself: it reads the sequence's rows in
                    ' Index order to find the lowest and highest Index, which bound the chart's
                    ' scroll bar. Example: Index values 5 to 240 give Minimum 5, Maximum 240,
                    ' Value 5 and sintSizeSequencia 240. If the sequence has no rows, the scroll
                    ' bar range and size are left untouched.
                    tmpstr = "SELECT * FROM PSM750A_Grafico WHERE Sequencia = " & tmpSeq & " ORDER BY Sequencia, Index ASC ;"
                    ptmprsTrend = fdbHistTemp.OpenRecordset(tmpstr, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If ptmprsTrend.EOF = False Then

                        ptmprsTrend.MoveFirst()
                        tmpMin = CInt(ptmprsTrend.Fields("Index").Value)

                        ptmprsTrend.MoveLast(0)
                        tmpMax = CInt(ptmprsTrend.Fields("Index").Value)

                        ' Existing series are removed and the layout is recalculated before the
                        ' new range is applied, so points from the previously shown sequence do
                        ' not remain on the chart.
                        With frmVBChartPSM750A.VbChartWin1.Chart
                            .RemoveAllSeries()
                            .RecalcLayout()
                        End With
                        ' The size stored here is the highest Index, not the number of rows. It is
                        ' nonzero only when the sequence has rows, and it decides below whether
                        ' this form closes.
                        gstructDadosTrend.sintSizeSequencia = tmpMax
                        frmVBChartPSM750A.HScrollBar1.Minimum = tmpMin
                        frmVBChartPSM750A.HScrollBar1.Maximum = tmpMax
                        frmVBChartPSM750A.HScrollBar1.Value = tmpMin
                        ptmprsTrend.MoveFirst()
                    End If
                    ptmprsTrend.Close()
                    frmVBChartPSM750A.cmdStart.Enabled = True
                    frmVBChartPSM750A.cmdStop.Enabled = False
                    ' Called after the scroll bar range has been set and with the recordset
                    ' already closed, so the update works with the new Minimum and Maximum.
                    Call frmVBChartPSM750A.Sub_UpdateScrollBarGrafico(1)
                    frmVBChartPSM750A.HScrollBar1.Enabled = True
                    frmVBChartPSM750A.Text = txtFilePath.Text


                Case 10  '"I200"
                    frmI200_Chart.cmdIniciar.Enabled = True
                    frmI200_Chart.cmdParar.Enabled = False

                    frmI200_Chart.SubHistoricoI200Chart()

                Case 11 '"KM710"
                    frmKM710_Chart.cmdIniciar.Enabled = True
                    frmKM710_Chart.cmdParar.Enabled = False

                    frmKM710_Chart.SubHistoricoKM710Chart()

                Case 12, 13, 14, 15 'XM101TH 3000
                    frmXM101_Chart.cmdIniciar.Enabled = True
                    frmXM101_Chart.cmdParar.Enabled = False

                    frmXM101_Chart.SubUpdateXM101Chart()

                Case 19, 34 '"SD3000"
                    frmSD3000_Chart.cmdIniciar.Enabled = True
                    frmSD3000_Chart.cmdParar.Enabled = False

                    ' The only chart routine called with the sequence number as an argument.
                    frmSD3000_Chart.SubUpdateSD3000Chart(tmpSeq)

                Case 22 ' IM111
                    frmIM111_Chart.cmdIniciar.Enabled = True
                    frmIM111_Chart.cmdParar.Enabled = False

                    frmIM111_Chart.SubHistoricoIM111Chart()

                Case 24, 25 'XM112 TH
                    frmXM112_Chart.cmdIniciar.Enabled = True
                    frmXM112_Chart.cmdParar.Enabled = False

                    frmXM112_Chart.SubHistoricoXM112Chart()

                Case 26 'XM210 ETH
                    frmXM210ETH_Chart.cmdIniciar.Enabled = True
                    frmXM210ETH_Chart.cmdParar.Enabled = False

                    frmXM210ETH_Chart.SubHistoricoXM210ETHChart()

                Case 27 ' I210
                    frmI210_Chart.cmdIniciar.Enabled = True
                    frmI210_Chart.cmdParar.Enabled = False

                    frmI210_Chart.SubHistoricoI210Chart()

                Case 30 ' XJ102
                    frmXJ102_Chart.cmdIniciar.Enabled = True
                    frmXJ102_Chart.cmdParar.Enabled = False

                    frmXJ102_Chart.SubHistoricoXJ102Chart()

                Case 31 ' XM152/drt-op
                    frmXM152_Chart.cmdIniciar.Enabled = True
                    frmXM152_Chart.cmdParar.Enabled = False

                    frmXM152_Chart.SubHistoricoXM152Chart()

            End Select
            ' The database stays open for the whole chart call and is closed only after the
            ' routine returns.
            fdbHistTemp.Close()

        Else

            ' Grid empty: nothing is drawn. The chart's start and stop buttons are both enabled,
            ' its history button caption is reset to string 128 (the same text as this form's
            ' title), and its caption is cleared.
            Select Case iIDEquip

                Case 1, 5, 6 'DM310
                    frmDM310_Chart.cmdIniciar.Enabled = True
                    frmDM310_Chart.cmdParar.Enabled = True
                    frmDM310_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmDM310_Chart.Text = ""

                Case 2 'XM210 ETH
                    frmXM210_Chart.cmdIniciar.Enabled = True
                    frmXM210_Chart.cmdParar.Enabled = True
                    frmXM210_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXM210_Chart.Text = ""

                Case 3
                    ' condição não implementada

                Case 4 ' PSM750A
                    frmVBChartPSM750A.cmdStart.Enabled = True
                    frmVBChartPSM750A.cmdStop.Enabled = True
                    frmVBChartPSM750A.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmVBChartPSM750A.HScrollBar1.Enabled = False
                    frmVBChartPSM750A.Text = ""

                Case 10  '"I200"
                    frmI200_Chart.cmdIniciar.Enabled = True
                    frmI200_Chart.cmdParar.Enabled = True
                    frmI200_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmI200_Chart.Text = ""

                Case 11 '"KM710"
                    frmKM710_Chart.cmdIniciar.Enabled = True
                    frmKM710_Chart.cmdParar.Enabled = True
                    frmKM710_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmKM710_Chart.Text = ""

                Case 12, 13, 14, 15 'XM101TH 3000
                    frmXM101_Chart.cmdIniciar.Enabled = True
                    frmXM101_Chart.cmdParar.Enabled = True
                    frmXM101_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXM101_Chart.Text = ""

                Case 19, 34 '"SD3000"
                    frmSD3000_Chart.cmdIniciar.Enabled = True
                    frmSD3000_Chart.cmdParar.Enabled = True
                    frmSD3000_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmSD3000_Chart.Text = ""

                Case 22 ' IM111
                    frmIM111_Chart.cmdIniciar.Enabled = True
                    frmIM111_Chart.cmdParar.Enabled = True
                    frmIM111_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmIM111_Chart.Text = ""

                Case 24, 25 'XM112 TH
                    frmXM112_Chart.cmdIniciar.Enabled = True
                    frmXM112_Chart.cmdParar.Enabled = True
                    frmXM112_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXM112_Chart.Text = ""

                Case 26 'XM210 ETH
                    frmXM210ETH_Chart.cmdIniciar.Enabled = True
                    frmXM210ETH_Chart.cmdParar.Enabled = True
                    frmXM210ETH_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXM210ETH_Chart.Text = ""

                Case 27 ' I210
                    frmI210_Chart.cmdIniciar.Enabled = True
                    frmI210_Chart.cmdParar.Enabled = True
                    frmI210_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmI210_Chart.Text = ""

                Case 30 ' XJ102
                    frmXJ102_Chart.cmdIniciar.Enabled = True
                    frmXJ102_Chart.cmdParar.Enabled = True
                    frmXJ102_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXJ102_Chart.Text = ""

                Case 31 ' XM152/drt-op
                    frmXM152_Chart.cmdIniciar.Enabled = True
                    frmXM152_Chart.cmdParar.Enabled = True
                    frmXM152_Chart.cmdHistorico.Text = GetStrings(gintLanguage + 128)
                    frmXM152_Chart.Text = ""

            End Select
        End If


        ' A zero size keeps this form open. Within this form only the ID 4 branch sets the size,
        ' and cmdOpen_Click and cmdNovo_Click reset it to 0. A nonzero size is copied to
        ' gstrucChart.TPontosHis, and then both the progress form and this form are closed.
        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Exit Sub
        End If
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia

        frmPrgBar.Close()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Creates a new .his file, copies the device's _Grafico table into it from the working
    ''' database gdbTrab, and makes it the active history file. It then clears the grid and, for IDs
    ''' 1, 2, 4, 5 and 6, the open chart. Any failure shows message 139.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        Dim tmpstrArquivoHistoricoTrend As String = ""
        Dim intLooping As Short = 0
        Dim tmpTPontosHis As Integer = 0
        Dim tmpCountPoints As Integer = 0
        Dim tmpTipoEquipSalvo As Integer = 0
        Dim tmpstrSQLHist As String = ""
        Dim tmpFileName As String = ""
        Dim tmpNomeTabela As String = ""
        Dim tmpField As String = ""
        Dim bEstruturaInicializada As Boolean = False
        Dim pSaveFileDialogNew As New SaveFileDialog
        Dim pFileName As String = String.Empty
        Dim tmpTypeEquip As Integer = 0
        Dim strNameEquip As String = ""

        Call Sub_GetIDandNomeEqui(tmpTypeEquip, strNameEquip)
        Try

            pSaveFileDialogNew.InitialDirectory = gstrAppPath & "Working"
            pSaveFileDialogNew.Filter = "Files (*.his)|*.his"
            pSaveFileDialogNew.Title = GetStrings(gintLanguage + 138)
            '"Salvar novo arquivo com extensão .TRN: equipamentos DM310 e I200. e equipamento .XTN para XM210" '"Save file with extension .TRN: equipaments DM310 and I200. and .XTN for XM210 "
            If pSaveFileDialogNew.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                pFileName = pSaveFileDialogNew.FileName
                Dim tmpstrVersao As String
                ' The dialog only returns a name; an existing file of that name is deleted with
                ' Kill before the database is created, so its contents are lost once the dialog is
                ' confirmed.
                Dim objArquivo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pFileName)
                If objArquivo.Exists Then
                    Kill(objArquivo.FullName)
                End If
                ' Receives the folder with a trailing backslash and the bare file name, which is
                ' how the directory and name are split out of the chosen path.
                ModSub_CriaBancoDeDados(objArquivo.DirectoryName & "\", objArquivo.Name, True, bEstruturaInicializada, ".His")

                Dim pdbNewHist As DAO.Database
                pdbNewHist = DAODBEngine_definst.OpenDatabase(pFileName, Missing.Value, Missing.Value, Missing.Value)

                ' The table keeps its name, device name plus "_Grafico", so later opens of this
                ' file find it through the device-name test in the table scan.
                ModSub_CopiaTabela(strNameEquip & "_Grafico", gdbTrab, pdbNewHist, objArquivo.DirectoryName & "\", objArquivo.Name, strNameEquip & "_Grafico")
                pdbNewHist.Close()

                ' The same reset as after a successful open: new path, size 0 and sequence 0, with
                ' the path box mirroring the global.
                gstructDadosTrend.strPathFileHistoricoTrend = pFileName
                gstructDadosTrend.sintSizeSequencia = 0
                gstructDadosTrend.sintHistoricoSequencia = 0
                txtFilePath.Text = gstructDadosTrend.strPathFileHistoricoTrend


                ' A new file has no sequences yet, so the grid is simply emptied without querying
                ' the file.
                dgridHistorico.Rows.Clear()


                'atualiza o grafico
                Select Case tmpTypeEquip

                    ' IDs 1, 2, 5 and 6 clear frmVBChart when it is open: all series are removed
                    ' and the text boxes are blanked from index 1 to the last, leaving element 0
                    ' as it is.
                    Case 1, 2, 5, 6
                        If MGE_CheckIsFormOpened("frmVBChart") Then

                            With frmVBChart.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With

                            For intLooping = 1 To frmVBChart.fArrayOfTextBox.Length - 1
                                frmVBChart.fArrayOfTextBox(intLooping).Text = String.Empty
                            Next

                        End If

                    Case 3

                    ' ID 4 clears frmVBChartPSM750A in the same way, blanking
                    ' fArrayOfTextBoxPSM750 from index 1 upward.
                    Case 4
                        If MGE_CheckIsFormOpened("frmVBChartPSM750A") Then
                            With frmVBChartPSM750A.VbChartWin1.Chart
                                .RemoveAllSeries()
                                .RecalcLayout()
                            End With

                            For intLooping = 1 To frmVBChartPSM750A.fArrayOfTextBoxPSM750.Length - 1
                                frmVBChartPSM750A.fArrayOfTextBoxPSM750(intLooping).Text = String.Empty
                            Next

                        End If

                    Case 10
                        'ON LINE
                        If MGE_CheckIsFormOpened("frmI200_Chart") Then
                        End If

                    Case 11

                        If MGE_CheckIsFormOpened("frmKM710_Chart") Then
                        End If

                    Case 12, 13, 14, 15
                        If MGE_CheckIsFormOpened("frmXM101_Chart") Then
                        End If

                    Case 19, 34
                        If MGE_CheckIsFormOpened("frmSD3000_Chart") Then
                        End If

                    Case 22
                        If MGE_CheckIsFormOpened("frmIM111_Chart") Then
                        End If
                    Case 24, 25
                        If MGE_CheckIsFormOpened("frmXM112_Chart") Then
                        End If


                    Case 27
                        If MGE_CheckIsFormOpened("frmI210_Chart") Then
                        End If

                End Select
            End If
        Catch ex As System.Exception

            ' Any failure, whether deleting, creating, opening or copying, ends with message 139.
            ' The globals keep their previous values if the failure came before they were
            ' assigned.
            MsgBox(GetStrings(gintLanguage + 139), vbInformation)
            '"Não foi possível criar Base de Dados." '"It is been not possible to create DataBase for altualization."

        End Try

    End Sub

End Class
