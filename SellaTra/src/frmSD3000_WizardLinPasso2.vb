' Manages the log database file for this wizard step. The user either creates a new log file,
' which copies the equipment's _Log table from the working database gdbTrab, or opens an existing
' one, and the chosen path is kept in gstrFilePathLOG. cmbLog_Click appends one row of live
' readings taken from the equipment's _Modbus table, cmdLogAtualizar_Click writes the user's grid
' edits back, and cmdExportar_Click copies the log table to an Excel or HTML file. Table names are
' built from the equipment name returned by Sub_GetIDandNomeEqui, so every handler calls it before
' querying. Each handler opens and closes its own DAO database.
Imports System
Imports System.Windows
Imports System.Windows.Forms

Public Class frmSD3000_WizardLinPasso2
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub frmSD3000_WizardLinPasso2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click
        Dim l As Short
        Dim lindex As Integer, lTotalRecs As Integer, lMatch As Integer
        Dim strDataField1 As String, strDataField2 As String, strDataField3 As String, strDataField4 As String
        Dim strAliasName As String = ""
        l = 0
        lindex = 0
        lTotalRecs = 0
        lMatch = 0
        strDataField1 = ""
        strDataField2 = ""
        strDataField3 = ""
        strDataField4 = ""
        Dim aOK As Boolean = False
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim strPath As String
        strPath = String.Empty
        Dim idEqui As Integer = 0
        Dim NomeEQui As String = ""
        ' NomeEQui supplies the prefix of the table copied below, so an equipment named SD3000
        ' gives the table SD3000_Log.
        Sub_GetIDandNomeEqui(idEqui, NomeEQui)
        Try
            ' set a default file name
            SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
            SaveFileDialog1.Filter = "Files (*.Log)|*.Log"
            ' Text is looked up by a base id plus gintLanguage, so the same id yields the caption
            ' in the current language; every GetStrings call here follows this pattern.
            SaveFileDialog1.Title = GetStrings(138 + gintLanguage)
            ' show the dialog
            If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strPath = SaveFileDialog1.FileName
                Dim gFInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strPath)
                ' Any file already at the chosen path is deleted so that ModSub_CriaBancoDeDados
                ' builds a new database there rather than meeting an existing file.
                If gFInfo.Exists Then Kill(gFInfo.FullName)
                ' The folder is passed with a trailing backslash and the file name separately,
                ' both taken from the FileInfo of the chosen path.
                Call ModSub_CriaBancoDeDados(gFInfo.DirectoryName & "\", gFInfo.Name, True, aOK, ".Log")
                Dim datb As DAO.Database
                datb = DAODBEngine_definst.OpenDatabase(strPath)
                ' Copies the table named NomeEQui_Log from gdbTrab into the new file under the
                ' same name, so later handlers find it by that name.
                Call ModSub_CopiaTabela(NomeEQui & "_Log", gdbTrab, datb, gFInfo.DirectoryName & "\", gFInfo.Name, NomeEQui & "_Log")
                datb.Close()
                ' Both txtFilePath and gstrFilePathLOG must point at the new file, because
                ' cmbLog_Click opens txtFilePath.Text while the other handlers use
                ' gstrFilePathLOG.
                txtFilePath.Text = strPath
                gstrFilePathLOG = strPath
                ' The grid is cleared rather than reloaded, so it stays empty until the next
                ' append or reload.
                dgLog.Rows.Clear()
            End If
        Catch ex As Exception
            ' Any failure in the delete, create or copy steps gets one generic message, and
            ' gstrFilePathLOG keeps its previous value if the failure comes before the path is
            ' stored.
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub cmdExistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim DatabasePath As String
        Dim DataBase As Object
        Dim icount As Integer
        Try
            ' set the current directory as the default file directory
            OpenFileDialog1.InitialDirectory = gstrAppPath & "Working"
            OpenFileDialog1.Filter = "Files (*.log)|*.log" 'This  fault allows us to view all log files
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.Title = "Abrir arquivo de Log"
            ' The comparison with DialogResult.OK yields a Boolean, which is then compared with
            ' True, so the branch runs only when the user confirms.
            If OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK = True Then
                Dim strFilePath As String
                strFilePath = OpenFileDialog1.FileName
                DatabasePath = strFilePath
                DataBase = DAODBEngine_definst.OpenDatabase(DatabasePath) 'Opens the Database
                Dim strAliasName As String = ""
                icount = 0
                Dim idEqui As Integer = 0
                Dim NomeEQui As String = ""
                Sub_GetIDandNomeEqui(idEqui, NomeEQui)
                ' Only equipment id 19 gets a check that the file holds a table named SD3000_Log,
                ' compared without regard to case. For any other id, the file is accepted without
                ' its tables being examined.
                Select Case idEqui
                    Case 19
                        Dim nomeDB As String
                        nomeDB = ""
                        For icount = 0 To (DataBase.TableDefs.Count - 1)
                            If StrComp(DataBase.TableDefs(icount).Name, "SD3000_Log", vbTextCompare) = 0 Then
                                nomeDB = DataBase.TableDefs(icount).Name
                                Exit For
                            End If
                        Next icount
                        ' When no matching table is found, nomeDB stays empty and the file is
                        ' closed and rejected before gstrFilePathLOG changes, so the previously
                        ' loaded log stays active.
                        If nomeDB.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            DataBase.Close()
                            Exit Sub
                        End If
                End Select
                DataBase.Close()
                ' The path is stored only after the table check passes, and Sub_ShowDataGridLog
                ' reads it from gstrFilePathLOG to fill the grid and txtFilePath.
                gstrFilePathLOG = strFilePath
                Sub_ShowDataGridLog()
            End If
        Catch ex As Exception
            ' Uses the same message as a missing table, so an unreadable file and a file without
            ' the expected table look the same to the user.
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub cmbLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLog.Click
        Dim strSQL As String
        Dim idEqui As Integer = 0
        Dim strAliasName As String = ""
        Dim strMNE As String = ""
        Dim strField As String = ""
        Sub_GetIDandNomeEqui(idEqui, strAliasName)
        ' Appending needs both a loaded log file and a nonzero gintOnLineStatus, otherwise the
        ' click does nothing. Both operands of And are evaluated.
        If gstrFilePathLOG.Length > 0 And (gintOnLineStatus <> 0) Then
            Dim Database As DAO.Database
            ' The file is opened from txtFilePath.Text, which cmdNovo_Click and
            ' Sub_ShowDataGridLog set to the same path as gstrFilePathLOG.
            Database = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            Dim rsRTU As DAO.Recordset
            Dim XS As Double = 0, RS As Double = 0, CanalCorrente As Double = 0, TempInterna As Double = 0
            Dim rsSFJ As DAO.Recordset
            Dim varValue As Double
            Dim iCount As Integer
            strSQL = ""
            ' Each pass maps one Modbus mnemonic to one log field: 0 maps CXSV to XS, 1 maps CRSV
            ' to RS, 2 maps CCOR to CanalCorrente, and 3 maps TEMPI to TempInterna.
            For iCount = 0 To 3
                Select Case iCount
                    Case 0
                        strMNE = "CXSV"
                        strField = "XS"
                    Case 1
                        strMNE = "CRSV"
                        strField = "RS"
                    Case 2
                        strMNE = "CCOR"
                        strField = "CanalCorrente"
                    Case 3
                        strMNE = "TEMPI"
                        strField = "TempInterna"
                End Select
                ' Reads the current value from the equipment's _Modbus table in the working
                ' database. If a mnemonic has no row, its field keeps 0 and the log row is still
                ' written with 0 there.
                strSQL = "SELECT * FROM [" & strAliasName & "_Modbus] WHERE Mnemonico =  '" & strMNE & "'  ; "
                rsRTU = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                varValue = 0
                If Not rsRTU.EOF Then
                    varValue = rsRTU.Fields("Valor").Value
                    Select Case iCount
                        Case 0
                            XS = varValue
                        Case 1
                            RS = varValue
                        Case 2
                            CanalCorrente = varValue
                        Case 3
                            TempInterna = varValue
                    End Select
                End If
                rsRTU.Close()
            Next iCount
            Dim lindex As Integer = 0
            ' Sorting by Index descending puts the highest index first, and the new index is that
            ' value plus one. For example, existing indexes 0, 1 and 5 give 6.
            strSQL = "SELECT * FROM [" & strAliasName & "_Log] ORDER BY [Index] DESC  ; "
            rsSFJ = Database.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsSFJ.EOF Then
                rsSFJ.MoveFirst()
                lindex = rsSFJ.Fields("Index").Value + 1
                rsSFJ.AddNew()
                rsSFJ.Fields("Index").Value = lindex
                rsSFJ.Fields("XS").Value = XS
                rsSFJ.Fields("RS").Value = RS
                rsSFJ.Fields("CanalCorrente").Value = CanalCorrente
                rsSFJ.Fields("TempInterna").Value = TempInterna
                rsSFJ.Update(1, False)
            Else
                ' An empty table starts numbering at 0. The two branches differ only in how lindex
                ' is chosen.
                lindex = 0
                rsSFJ.AddNew()
                rsSFJ.Fields("Index").Value = lindex
                rsSFJ.Fields("XS").Value = XS
                rsSFJ.Fields("RS").Value = RS
                rsSFJ.Fields("CanalCorrente").Value = CanalCorrente
                rsSFJ.Fields("TempInterna").Value = TempInterna
                rsSFJ.Update(1, False)
            End If
            rsSFJ.Close()
            Database.Close()
            ' Reloads the grid so the new row appears last, since the display sorts by Index
            ' ascending.
            Sub_ShowDataGridLog()
        End If
    End Sub
    ''' <summary>
    ''' Clears dgLog and refills it with one row per record of the equipment's _Log table, in
    ''' ascending Index order. Does nothing while no log file is loaded.
    ''' </summary>
    Private Sub Sub_ShowDataGridLog()
        If gstrFilePathLOG.Length > 0 Then
            dgLog.Rows.Clear()
            Dim Database As DAO.Database
            Dim idEqui As Integer = 0
            Dim strAliasName As String = ""
            Sub_GetIDandNomeEqui(idEqui, strAliasName)
            Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            Dim rsSFJ As DAO.Recordset
            Dim strSQL As String
            Dim strTAG As String
            Dim BrixMel, BrixMassa, Pol, Pureza As String
            strTAG = ""
            BrixMel = ""
            BrixMassa = ""
            Pol = ""
            Pureza = ""
            strSQL = "SELECT * FROM [" & strAliasName & "_Log] ORDER BY [Index] ASC  ; "
            rsSFJ = Database.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rsSFJ.EOF Then
                While Not rsSFJ.EOF = True
                    ' TAG and the four manual columns can be null in rows appended by
                    ' cmbLog_Click, which never sets them, so nulls are shown as empty strings.
                    ' Index and the four reading fields are read without this check.
                    If Not IsDBNull(rsSFJ.Fields("TAG").Value) Then
                        strTAG = rsSFJ.Fields("TAG").Value
                    Else
                        strTAG = ""
                    End If
                    If Not IsDBNull(rsSFJ.Fields("BrixMel").Value) Then
                        BrixMel = rsSFJ.Fields("BrixMel").Value
                    Else
                        BrixMel = ""
                    End If
                    If Not IsDBNull(rsSFJ.Fields("BrixMassa").Value) Then
                        BrixMassa = rsSFJ.Fields("BrixMassa").Value
                    Else
                        BrixMassa = ""
                    End If
                    If Not IsDBNull(rsSFJ.Fields("Pol").Value) Then
                        Pol = rsSFJ.Fields("Pol").Value
                    Else
                        Pol = ""
                    End If
                    If Not IsDBNull(rsSFJ.Fields("Pureza").Value) Then
                        Pureza = rsSFJ.Fields("Pureza").Value
                    Else
                        Pureza = ""
                    End If
                    ' This fixes the column order: 0 Index, 1 TAG, 2 XS, 3 RS, 4 CanalCorrente, 5
                    ' TempInterna, 6 BrixMel, 7 BrixMassa, 8 Pol, 9 Pureza. cmdLogAtualizar_Click
                    ' reads cells by these positions.
                    Dim row As String() = New String() {rsSFJ.Fields("Index").Value, strTAG, rsSFJ.Fields("XS").Value, rsSFJ.Fields("RS").Value, rsSFJ.Fields("CanalCorrente").Value, rsSFJ.Fields("TempInterna").Value, BrixMel, BrixMassa, Pol, Pureza}
                    dgLog.Rows.Add(row)
                    rsSFJ.MoveNext()
                End While
            End If
            rsSFJ.Close()
            Database.Close()
            ' Keeps the text box in step with gstrFilePathLOG for cmbLog_Click, which opens the
            ' path shown here.
            txtFilePath.Text = gstrFilePathLOG
        End If

    End Sub
    ''' <summary>
    ''' Writes every grid row back to the log file, matched by the Index in column 0. Only TAG and
    ''' the four manual columns are saved, and the recorded readings in columns 2 to 5 are left as
    ''' they are in the file.
    ''' </summary>
    Private Sub cmdLogAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogAtualizar.Click
        Dim indexRow As Integer
        Dim idEqui As Integer = 0
        Dim NomeEQuip As String = ""
        Sub_GetIDandNomeEqui(idEqui, NomeEQuip)
        indexRow = 0
        Dim strSQL As String = ""
        If gstrFilePathLOG.Length > 0 Then
            Dim DataBase As DAO.Database
            DataBase = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            Dim XS As Double, CanalCorrente As Double, TempInterna As Double
            Dim lindex As Integer
            Dim rsPSW As DAO.Recordset
            Dim strTAG As String
            For indexRow = 0 To (dgLog.Rows.Count - 1) Step 1
                lindex = dgLog.Rows(indexRow).Cells(0).Value
                strTAG = dgLog.Rows(indexRow).Cells(1).Value
                ' Cells 6 to 9 hold BrixMel, BrixMassa, Pol and Pureza as laid out by
                ' Sub_ShowDataGridLog, so, whatever the local variable names, each value goes to
                ' the field of its own column. An empty or non-numeric cell is stored as 0, so a
                ' blank Pol cell writes 0 rather than null.
                XS = IIf(IsNumeric(dgLog.Rows(indexRow).Cells(6).Value) = True, dgLog.Rows(indexRow).Cells(6).Value, 0)
                CanalCorrente = IIf(IsNumeric(dgLog.Rows(indexRow).Cells(7).Value) = True, dgLog.Rows(indexRow).Cells(7).Value, 0)
                TempInterna = IIf(IsNumeric(dgLog.Rows(indexRow).Cells(8).Value) = True, dgLog.Rows(indexRow).Cells(8).Value, 0)
                Dim Pureza As Double = IIf(IsNumeric(dgLog.Rows(indexRow).Cells(9).Value) = True, dgLog.Rows(indexRow).Cells(9).Value, 0)
                strSQL = "SELECT * FROM [" & NomeEQuip & "_Log] WHERE [Index] = " & CStr(lindex) & "  ; "
                rsPSW = DataBase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' A grid row whose Index no longer exists in the file is skipped without notice.
                If Not rsPSW.EOF Then
                    rsPSW.Edit()
                    rsPSW.Fields("TAG").Value = strTAG
                    ' Values are rounded to three decimals before storing, so 12.34567 is saved as
                    ' 12.346.
                    rsPSW.Fields("BrixMel").Value = Math.Round(XS, 3)
                    rsPSW.Fields("BrixMassa").Value = Math.Round(CanalCorrente, 3)
                    rsPSW.Fields("Pol").Value = Math.Round(TempInterna, 3)
                    rsPSW.Fields("Pureza").Value = Math.Round(Pureza, 3)
                    rsPSW.Update(1, False)
                End If
                rsPSW.Close()
            Next indexRow
            DataBase.Close()
            ' Reloading shows the stored, rounded values, and cells that were blank now show 0.
            Sub_ShowDataGridLog()
        End If
    End Sub
    Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
        Dim strDir As String = "", OrigAccessfile As String = "", copiaAccessFile As String = "", strArq() As String
        Dim strNomeArq As String = "", fname As String = ""
        Dim aOK As Boolean = False, nIdx As Integer = 0
        Dim SaveFileDialog1 As New SaveFileDialog

        Try
            If gstrFilePathLOG.Length > 0 Then
                SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
                SaveFileDialog1.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                SaveFileDialog1.Title = "Exportar Dados"
                ' exibe o exportar dados
                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    fname = SaveFileDialog1.FileName
                    If gstrFilePathLOG.Length > 0 Then
                        Dim Database As DAO.Database
                        Database = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)
                        OrigAccessfile = fname
                        ' Dir returns the bare file name only when the file exists. Comparing it
                        ' with the last segment of the path split on backslashes (dados.xls from
                        ' C:\Out\dados.xls) detects an existing file, which is then deleted so the
                        ' export writes a new one.
                        copiaAccessFile = Dir(OrigAccessfile)
                        strArq = fname.Split("\"c)
                        nIdx = strArq.GetUpperBound(0)
                        strNomeArq = strArq(nIdx)
                        If StrComp(copiaAccessFile, strNomeArq, vbTextCompare) = 0 Then
                            Kill(OrigAccessfile)
                        End If
                        Dim cmd As String = "", nRecs As Integer, aCount As Object
                        nRecs = 0
                        Dim idEqui As Integer = 0, NomeEQuip As String = ""
                        Sub_GetIDandNomeEqui(idEqui, NomeEQuip)

                        Dim strTableName As String = ""
                        aCount = Database.TableDefs.Count
                        ' Finds the equipment's _Log table, ignoring case, and keeps its stored
                        ' name for the export query. If none is found, the export stops with the
                        ' message also used when opening a log fails.
                        For nRecs = 0 To (Database.TableDefs.Count - 1)
                            If StrComp(Database.TableDefs(nRecs).Name, NomeEQuip & "_Log", vbTextCompare) = 0 Then
                                strTableName = Database.TableDefs(nRecs).Name
                                Exit For
                            End If
                        Next nRecs
                        If strTableName.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            Database.Close()
                            Exit Sub
                        End If
                        Dim arq As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OrigAccessfile)
                        Dim strPathName As String = arq.DirectoryName
                        Dim strFileName As String = arq.Name
                        Dim strExtension As String = arq.Extension
                        ' FilterIndex is 1-based and follows the filter order: 1 is Excel and 2 is
                        ' HTML. For Excel the whole path is the workbook and rows go to Sheet1,
                        ' while the HTML target takes the folder as its database and the file name
                        ' as its table.
                        Select Case SaveFileDialog1.FilterIndex 'This corrosponds to the filter title numbers
                            Case 1
                                cmd = "SELECT * INTO [Excel 8.0;Database=" & OrigAccessfile & "].[Sheet1] " & "FROM [" & strTableName & "] ;"
                            Case 2
                                cmd = "SELECT * INTO [HTML Export;Database=" & strPathName & "].[" & strFileName & "] " & "FROM [" & strTableName & "] ;"
                        End Select
                        Database.Execute(cmd)
                        ' The success message is shown only after Execute returns without error.
                        MsgBox(GetStrings(118 + gintLanguage), MsgBoxStyle.Information)
                        Database.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            ' The error message depends on the chosen format. FilterIndex defaults to 1, so a
            ' failure before a format is picked shows the Excel message.
            Select Case SaveFileDialog1.FilterIndex 'This corrosponds to the filter title numbers
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox("O arquivo não pode ser exportado para o formato HTML!", MsgBoxStyle.Information)
            End Select
        End Try
    End Sub
End Class
