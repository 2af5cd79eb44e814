' A form that shows, edits and extends the rows of one equipment's log table, which lives in a
' separate DAO database file whose path is kept in gstrFilePathLOG. Loading the form or choosing a
' log file fills dgLog from the table named after the equipment plus "_Log". Cell edits and the
' update button write values back to the records with the same Index. The register button appends
' a record built from current Modbus values read from gdbTrab, and other buttons export the table,
' delete a record, or copy log rows into the XS or RS linearization slots. Most handlers first
' call Sub_GetIDandNomeEqui to get the equipment name that builds the table names, and each opens
' and closes its own database handle.
Imports System
Imports DAO

Imports System.Data.OleDb

''' <summary>
''' The form keeps no fields of its own. The current log file, language offset, main database and
''' online flag are read from globals (gstrFilePathLOG, gintLanguage, gdbTrab, gintOnLineStatus), so
''' other forms see the log file chosen here.
''' </summary>
Public Class frmSD3000_DataLog

    ''' <summary>
    ''' When gstrFilePathLOG is already set from an earlier session, the grid is filled at once.
    ''' When it is empty, the form opens with an empty grid.
    ''' </summary>
    Private Sub frmSD3000_DataLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Sub_ShowDataGridLog()
    End Sub
    ''' <summary>
    ''' InitializeComponent must run before the language update because that method writes to
    ''' controls and to the grid columns created by the designer. The form is attached to the
    ''' default instance of frmMain, which is shown so the child has a visible parent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        sub_UpdateLanguage_frmSD3000_DataLog()

    End Sub
    ''' <summary>
    ''' Each caption is GetStrings at a fixed base index plus gintLanguage, so the language offset
    ''' picks the text variant. The whole block shares one Try. If any assignment throws, for
    ''' example when a column name is not found and Columns returns Nothing, the captions after it
    ''' keep their designer text and no error is shown.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmSD3000_DataLog()
        Try

            Me.Text = GetStrings(630 + gintLanguage)

            lblFile.Text = GetStrings(469 + gintLanguage)

            gbLogArquivo.Text = GetStrings(470 + gintLanguage)
            cmdNovo.Text = GetStrings(471 + gintLanguage)
            cmdExistente.Text = GetStrings(472 + gintLanguage)

            gbLogRegistro.Text = GetStrings(473 + gintLanguage)
            cmbLog.Text = GetStrings(474 + gintLanguage)
            cmdLogAtualizar.Text = GetStrings(475 + gintLanguage)

            cmdExportar.Text = GetStrings(477 + gintLanguage)
            ' Grid columns are looked up by name here. Only the listed columns get translated
            ' headers, and the selection, BrixEstimado, Nivel, XSLin and RSLin columns keep their
            ' designer headers.
            dgLog.Columns("colIndex").HeaderText = GetStrings(476 + gintLanguage)
            dgLog.Columns("colDataHora").HeaderText = GetStrings(632 + gintLanguage)
            dgLog.Columns("colTag").HeaderText = GetStrings(478 + gintLanguage)
            dgLog.Columns("colEvento").HeaderText = GetStrings(631 + gintLanguage)
            dgLog.Columns("ColXs").HeaderText = GetStrings(479 + gintLanguage)
            dgLog.Columns("colRS").HeaderText = GetStrings(480 + gintLanguage)
            dgLog.Columns("colCanalCorrente").HeaderText = GetStrings(492 + gintLanguage)
            dgLog.Columns("ColTempInt").HeaderText = GetStrings(482 + gintLanguage)
            dgLog.Columns("colBrixMel").HeaderText = GetStrings(483 + gintLanguage)
            dgLog.Columns("colBrixMassa").HeaderText = GetStrings(484 + gintLanguage)
            dgLog.Columns("colPol").HeaderText = GetStrings(485 + gintLanguage)
            dgLog.Columns("colPureza").HeaderText = GetStrings(486 + gintLanguage)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds dgLog from every record of the equipment's log table, in ascending Index order. It
    ''' is the common refresh step: the update, register, delete and open-file handlers all end by
    ''' calling it. When no log path is set it does nothing, so the grid and txtFilePath keep their
    ''' old contents.
    ''' </summary>
    Private Sub Sub_ShowDataGridLog()
        Dim blnSelected As Boolean
        Dim dbTrab As DAO.Database
        Dim intIDEqui As Integer = 0
        Dim strEqui As String = ""

        Dim strBrixEstimado As String
        Dim strBrixMel As String
        Dim strBrixMassa As String
        Dim strPol As String
        Dim strPureza As String
        Dim strNivel As String
        Dim rsTrab As DAO.Recordset
        Dim strTag As String
        Dim strSQL_TAG As String
        Dim strXSLin As String
        Dim strRSLin As String
        Dim strEvento As String

        If gstrFilePathLOG.Length > 0 Then
            ' The grid is cleared first so that a refresh replaces the rows instead of appending
            ' duplicates.
            dgLog.Rows.Clear()

            ' Only the equipment name is used here. It prefixes "_Log" to form the table name, so
            ' a table called "X_Log" belongs to equipment "X".
            Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

            dbTrab = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)

            ' These start values are overwritten for each record inside the loop. Every field is
            ' reassigned on every pass, so no value carries over from the previous record.
            blnSelected = True

            strEvento = ""
            strBrixMel = ""
            strBrixMassa = ""
            strBrixEstimado = ""
            strTag = ""
            strPol = ""
            strPureza = ""
            strNivel = ""
            strXSLin = ""
            strRSLin = ""

            '    Loop for each record in the table...

            strSQL_TAG = "SELECT * FROM [" & strEqui & "_Log]" & " ORDER BY [Index] ASC " & " ; "
            ' A dynaset is opened over the sorted query, so the row order in the grid follows
            ' Index.
            rsTrab = dbTrab.OpenRecordset(strSQL_TAG, RecordsetTypeEnum.dbOpenDynaset)
            ' An empty table adds no rows, but the recordset and database are still closed and
            ' txtFilePath is still updated below.
            If Not rsTrab.EOF Then
                Do While Not rsTrab.EOF
                    ' A Null Selecionado is shown as selected. This matches the True default that
                    ' cmdExistente_Click and cmbLog_Click write.
                    If Not IsDBNull(rsTrab.Fields("Selecionado").Value) Then
                        blnSelected = rsTrab.Fields("Selecionado").Value
                    Else
                        blnSelected = True
                    End If

                    ' Null text and measurement fields become empty strings so the grid shows
                    ' blanks. Index, Date_Time, XS, RS, CanalCorrente and TempInterna are placed
                    ' without this check.
                    If Not IsDBNull(rsTrab.Fields("TAG").Value) Then
                        strTag = rsTrab.Fields("TAG").Value
                    Else
                        strTag = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("Evento").Value) Then
                        strEvento = rsTrab.Fields("Evento").Value
                    Else
                        strEvento = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("BrixMel").Value) Then
                        strBrixMel = rsTrab.Fields("BrixMel").Value
                    Else
                        strBrixMel = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("BrixMassa").Value) Then
                        strBrixMassa = rsTrab.Fields("BrixMassa").Value
                    Else
                        strBrixMassa = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("BrixEstimado").Value) Then
                        strBrixEstimado = rsTrab.Fields("BrixEstimado").Value
                    Else
                        strBrixEstimado = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("Pol").Value) Then
                        strPol = rsTrab.Fields("Pol").Value
                    Else
                        strPol = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("Pureza").Value) Then
                        strPureza = rsTrab.Fields("Pureza").Value
                    Else
                        strPureza = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("Nivel").Value) Then
                        strNivel = rsTrab.Fields("Nivel").Value
                    Else
                        strNivel = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("XSLin").Value) Then
                        strXSLin = rsTrab.Fields("XSLin").Value
                    Else
                        strXSLin = ""
                    End If

                    If Not IsDBNull(rsTrab.Fields("RSLin").Value) Then
                        strRSLin = rsTrab.Fields("RSLin").Value
                    Else
                        strRSLin = ""
                    End If

                    ' Rows.Add fills cells by position, so this order must match the designer
                    ' column order: 0 selection flag (CStr gives "True"/"False"), 1 Index, 2
                    ' Date_Time, 3 TAG, 4 Evento, 5 XS, 6 RS, 7 CanalCorrente, 8 TempInterna, 9
                    ' BrixMel, 10 BrixMassa, 11 BrixEstimado, 12 Pol, 13 Nivel, 14 Pureza, 15
                    ' XSLin, 16 RSLin.
                    Dim row As String() = New String() _
                    {CStr(blnSelected), rsTrab.Fields("Index").Value,
                    rsTrab.Fields("Date_Time").Value, strTag,
                     strEvento, rsTrab.Fields("XS").Value, rsTrab.Fields("RS").Value,
                     rsTrab.Fields("CanalCorrente").Value, rsTrab.Fields("TempInterna").Value,
                     strBrixMel, strBrixMassa,
                     strBrixEstimado, strPol, strNivel, strPureza, strXSLin, strRSLin}
                    ' Mono raises CellValueChanged for an added row (.NET does not), which would write the half-filled row back.
                    RemoveHandler dgLog.CellValueChanged, AddressOf dgLog_CellValueChanged
                    dgLog.Rows.Add(row)
                    ' Reattaching after each row means that once loading ends, edits typed by the
                    ' user again reach dgLog_CellValueChanged and are written back.
                    AddHandler dgLog.CellValueChanged, AddressOf dgLog_CellValueChanged

                    ' Advancing last keeps each pass on one record and ends the loop at EOF.
                    rsTrab.MoveNext()

                Loop

            End If

            ' The recordset is closed before its database.
            rsTrab.Close()
            dbTrab.Close()
            ' txtFilePath mirrors gstrFilePathLOG only after a load. cmbLog_Click and both
            ' transfer buttons open the file named in txtFilePath, not the global.
            txtFilePath.Text = gstrFilePathLOG

        End If

    End Sub

    ''' <summary>
    ''' Creates a new log file. The user picks a path, any existing file there is deleted, an empty
    ''' database is created with ModSub_CriaBancoDeDados, and the equipment's log table is copied
    ''' into it from gdbTrab. The new file then becomes the current log. Any exception shows message
    ''' 139. If it is thrown before the path is stored, the previous log stays current.
    ''' </summary>
    Private Sub cmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNovo.Click

        Dim intIDEqui As Integer = 0
        Dim strEqui As String = ""


        Dim saveFile1 As New SaveFileDialog()
        Dim strFilePath As String = String.Empty
        Dim fileinfoTrab As IO.FileInfo
        Dim dbTrab As DAO.Database

        Dim blnastement As Boolean = False

        ' The equipment name is needed to name both the source and destination tables for the
        ' copy.
        Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

        ' Set Filter options and filter index.
        ' Call the ShowDialog method to show the dialog box, provided that the directory exists
        Try

            ' gstrAppPath is joined to "Working" with no separator, so it is expected to end with
            ' one.
            saveFile1.InitialDirectory = gstrAppPath & "Working"
            saveFile1.Filter = "Files (*.Log)|*.Log"
            saveFile1.Title = GetStrings(138 + gintLanguage)

            ' Cancelling the dialog leaves the current log file, text box and grid unchanged.
            If saveFile1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strFilePath = saveFile1.FileName

                '   Delete it if already exists
                fileinfoTrab = My.Computer.FileSystem.GetFileInfo(strFilePath)
                ' The old file is removed so that the database creation below starts from nothing
                ' rather than failing on an existing file.
                With fileinfoTrab
                    If .Exists = True Then
                        Kill(.FullName)
                    End If

                End With

                ' Create a database that creates the new file
                ModSub_CriaBancoDeDados(fileinfoTrab.DirectoryName & "\", fileinfoTrab.Name, True, blnastement, ".Log")
                ' The new file is opened only after it has been created. The copy receives gdbTrab
                ' as source and this handle as destination, along with the folder (with a trailing
                ' backslash) and the file name given separately.
                dbTrab = DAODBEngine_definst.OpenDatabase(strFilePath)

                'Copia a tabela de log do equipamento
                Call ModSub_CopiaTabela(strEqui & "_Log", gdbTrab, dbTrab, fileinfoTrab.DirectoryName & "\", fileinfoTrab.Name, strEqui & "_Log")

                ' The handle is closed before the path is published, so later handlers open the
                ' file themselves.
                dbTrab.Close()

                txtFilePath.Text = strFilePath
                gstrFilePathLOG = strFilePath

                ' The grid is cleared rather than reloaded, so the copied records stay hidden
                ' until the next load, such as reopening the form or pressing update.
                dgLog.Rows.Clear()

            End If

        Catch ex As Exception
            MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Writes every grid row back to the log file and then reloads the grid.
    ''' </summary>
    Private Sub cmdLogAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogAtualizar.Click

        SubLogAtualizar()


    End Sub

    ''' <summary>
    ''' Writes one edited cell back to its record. The record is found by the value in the row's
    ''' colIndex cell, not by the row position, and the field is chosen by the column position
    ''' pintIndexCol. Numeric cells that hold non-numeric text are stored as 0, and numbers are
    ''' rounded to three decimals, so 12.34567 is stored as 12.346. For a column not listed in the
    ''' Select Case, the record is opened for edit and updated with no field changed.
    ''' </summary>
    Public Sub SubLogAtualizarValorIndex(ByVal pintIndexRow As Integer, ByVal pintIndexCol As Integer)

        Dim dbTrab As DAO.Database
        Dim rsTrab As DAO.Recordset
        Dim strSQL_TAG As String

        Dim strEqui As String = ""
        Dim intIDEqui As Integer = 0
        Dim intIndex As Integer = 0
        Dim dblBrinxMel As Double = 0
        Dim dblBrinxMassa As Double = 0
        Dim dblPol As Double = 0
        Dim dblPureza As Double = 0
        Dim strTag As String = ""
        Dim strEvento As String = ""

        intIDEqui = 0
        '   Which series
        Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

        ' The key is read before the database is opened. It must match an existing Index, or
        ' nothing is written.
        intIndex = dgLog.Rows(pintIndexRow).Cells("colIndex").Value
        strTag = ""
        strEvento = ""
        dblBrinxMel = 0
        dblBrinxMassa = 0
        dblPol = 0
        dblPureza = 0
        strSQL_TAG = ""

        ' Without a current log file, the method only reads the key and returns.
        If gstrFilePathLOG.Length > 0 Then
            dbTrab = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            strSQL_TAG = "SELECT * FROM [" & strEqui & "_Log]" & " WHERE [Index] = " & intIndex & " " & " ; "
            rsTrab = dbTrab.OpenRecordset(strSQL_TAG, RecordsetTypeEnum.dbOpenDynaset)
            ' No record with that Index means no write, but the recordset and database are still
            ' closed.
            If Not rsTrab.EOF Then
                'Atualiza o registro com os parâmetros


                rsTrab.Edit()
                Select Case pintIndexCol
                    ' Positions 0 and 1 only fill local variables, so an edit there changes
                    ' nothing in the file.
                    Case 0

                        intIndex = dgLog.Rows(pintIndexRow).Cells(0).Value

                    Case 1
                        strTag = dgLog.Rows(pintIndexRow).Cells(1).Value

                    Case 2
                        strTag = dgLog.Rows(pintIndexRow).Cells(2).Value
                        rsTrab.Fields("TAG").Value = strTag

                    Case 3
                        strEvento = dgLog.Rows(pintIndexRow).Cells(3).Value

                        rsTrab.Fields("Evento").Value = strEvento

                    ' IIf evaluates both branches before choosing, which is harmless here because
                    ' both only read the cell. A cell holding "abc" yields 0, and that 0 is
                    ' stored.
                    Case 9
                        dblBrinxMel = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(9).Value),
                        dgLog.Rows(pintIndexRow).Cells(9).Value, 0)

                        rsTrab.Fields("BrixMel").Value = Math.Round(dblBrinxMel, 3)

                    Case 10
                        dblBrinxMassa = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(10).Value),
                        dgLog.Rows(pintIndexRow).Cells(10).Value, 0)

                        rsTrab.Fields("BrixMassa").Value = Math.Round(dblBrinxMassa, 3)

                    Case 12
                        dblPol = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(12).Value),
                        dgLog.Rows(pintIndexRow).Cells(12).Value, 0)

                        rsTrab.Fields("Pol").Value = Math.Round(dblPol, 3)

                    Case 14
                        dblPureza = IIf(IsNumeric(dgLog.Rows(pintIndexRow).Cells(14).Value),
                        dgLog.Rows(pintIndexRow).Cells(14).Value, 0)

                        rsTrab.Fields("Pureza").Value = Math.Round(dblPureza, 3)

                End Select

                ' Update commits the field assigned after Edit. Without it the change would be
                ' dropped when the recordset closes.
                rsTrab.Update()

            End If
            rsTrab.Close()
            dbTrab.Close()

        End If

    End Sub

    ''' <summary>
    ''' Saves the whole grid. For each row it reads the editable columns by name, opens the record
    ''' with the same Index, overwrites the flag, tag, event and nine numeric fields, and commits.
    ''' It then reloads the grid so the displayed values are exactly what was stored, including
    ''' rounding. The database stays open for the whole pass, while each recordset is opened and
    ''' closed per row.
    ''' </summary>
    Public Sub SubLogAtualizar()

        Dim dbTrab As DAO.Database
        Dim rsTrab As DAO.Recordset
        Dim strSQL_TAG As String

        Dim strEqui As String = ""
        Dim intIDEqui As Integer = 0
        Dim intI As Integer = 0

        Dim BrixEstimado As Double
        Dim BrixMel As Double
        Dim BrixMassa As Double
        Dim dblPol As Double
        Dim dblNivel As Double
        Dim dblPureza As Double
        Dim dblXSlin As Double
        Dim dblRSlin As Double

        Dim blnSelecionado As Boolean
        Dim intIndex As Integer
        Dim strDatahora As String
        Dim strTag As String
        Dim strEvento As String

        intIDEqui = 0
        '   Which series
        Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

        intI = 0
        strSQL_TAG = ""
        If gstrFilePathLOG.Length > 0 Then

            ' Opens the database and the recordset
            dbTrab = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)


            ' With no grid rows the loop is skipped, but the database is still closed and the grid
            ' reloaded.
            For intI = 0 To dgLog.Rows.Count - 1

                ' The selection cell holds the string "True" or "False" from the load, and it
                ' converts to Boolean here.
                blnSelecionado = dgLog.Rows(intI).Cells("ColSelect").Value
                intIndex = dgLog.Rows(intI).Cells("colIndex").Value
                strDatahora = dgLog.Rows(intI).Cells("colDataHora").Value

                strTag = dgLog.Rows(intI).Cells("colTag").Value
                strEvento = dgLog.Rows(intI).Cells("colEvento").Value

                ' Blank cells are not numeric, so they are saved as 0. A BrixMel cell left empty
                ' at load shows 0 after the next update.
                BrixMel = IIf(IsNumeric(dgLog.Rows(intI).Cells("colBrixMel").Value),
                                 dgLog.Rows(intI).Cells("colBrixMel").Value, 0)
                BrixMassa = IIf(IsNumeric(dgLog.Rows(intI).Cells("colBrixMassa").Value),
                                 dgLog.Rows(intI).Cells("colBrixMassa").Value, 0)
                BrixEstimado = IIf(IsNumeric(dgLog.Rows(intI).Cells("ColBrixEstimado").Value),
                                 dgLog.Rows(intI).Cells("ColBrixEstimado").Value, 0)

                dblPol = IIf(IsNumeric(dgLog.Rows(intI).Cells("colPol").Value),
                                 dgLog.Rows(intI).Cells("colPol").Value, 0)
                dblNivel = IIf(IsNumeric(dgLog.Rows(intI).Cells("ColNivel").Value),
                                 dgLog.Rows(intI).Cells("ColNivel").Value, 0)
                dblPureza = IIf(IsNumeric(dgLog.Rows(intI).Cells("colPureza").Value),
                                 dgLog.Rows(intI).Cells("colPureza").Value, 0)
                dblXSlin = IIf(IsNumeric(dgLog.Rows(intI).Cells("ColXSlin").Value),
                                 dgLog.Rows(intI).Cells("ColXSlin").Value, 0)
                dblRSlin = IIf(IsNumeric(dgLog.Rows(intI).Cells("ColRSLin").Value),
                                 dgLog.Rows(intI).Cells("ColRSLin").Value, 0)

                strSQL_TAG = "SELECT * FROM [" & strEqui & "_Log]" & " WHERE [Index] = " & intIndex & " " & " ; "
                ' Each row's Index is placed in the query as an integer, so one row fetches at
                ' most the records with that Index.
                rsTrab = dbTrab.OpenRecordset(strSQL_TAG, RecordsetTypeEnum.dbOpenDynaset)

                ' Grid rows whose Index has no record are skipped silently.
                If Not rsTrab.EOF Then
                    'Atualiza o registro com os parâmetros

                    rsTrab.Edit()
                    rsTrab.Fields("Selecionado").Value = blnSelecionado
                    rsTrab.Fields("TAG").Value = strTag
                    rsTrab.Fields("Evento").Value = strEvento
                    rsTrab.Fields("BrixMel").Value = Math.Round(BrixMel, 3)
                    rsTrab.Fields("BrixMassa").Value = Math.Round(BrixMassa, 3)
                    rsTrab.Fields("BrixEstimado").Value = Math.Round(BrixEstimado, 3)
                    rsTrab.Fields("Pol").Value = Math.Round(dblPol, 3)
                    rsTrab.Fields("Nivel").Value = Math.Round(dblNivel, 3)
                    rsTrab.Fields("Pureza").Value = Math.Round(dblPureza, 3)
                    rsTrab.Fields("XSlin").Value = Math.Round(dblXSlin, 3)
                    rsTrab.Fields("RSLin").Value = Math.Round(dblRSlin, 3)

                    rsTrab.Update()

                End If

                ' Each recordset is closed inside the loop so only one is open at a time.
                rsTrab.Close()

            Next

            dbTrab.Close()
            ' The reload runs after the database handle is closed, because Sub_ShowDataGridLog
            ' opens the file again.
            Call Sub_ShowDataGridLog()

        End If

    End Sub

    Private Sub dgLog_CellMouseUp(
    ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
    Handles dgLog.CellMouseUp

    End Sub
    ''' <summary>
    ''' Validates an edited cell and writes it to the file. Only numbers within ±30000 are accepted.
    ''' Other input shows a message and resets the cell to 0.
    ''' </summary>
    Private Sub dgLog_CellValueChanged(
    ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellValueChanged

        ' The bounds >= 6 and <= 9 already imply > 0 and <> 1, so only columns 6 to 9 pass. By the
        ' order Sub_ShowDataGridLog uses, these hold RS, CanalCorrente, TempInterna and BrixMel.
        ' RowIndex > -1 excludes the header row.
        If e.RowIndex > -1 _
            And e.ColumnIndex > 0 _
            And e.ColumnIndex <> 1 _
            And e.ColumnIndex >= 6 _
            And e.ColumnIndex <= 9 Then

            dgLog.Refresh()
            ' Writing 0 into the cell raises CellValueChanged again. That second call sees a valid
            ' number and writes 0 to the file, so rejected text ends up stored as 0.
            If Not IsNumeric(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox(GetStrings(523 + gintLanguage), MsgBoxStyle.Critical)
                dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            ' The cell value is converted implicitly to Single, which is safe because it has just
            ' passed IsNumeric.
            Dim sVal As Single = dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim sMax As Single = 0.0!
            Dim sMin As Single = 0.0!

            sMin = -30000
            sMax = 30000

            ' Example: 30001 exceeds sMax, so message 526 is shown followed by the row's first
            ' cell, and the cell is reset to 0. As with non-numeric input, that reset re-enters
            ' this handler and stores 0.
            If sVal > sMax Or sVal < sMin Then

                MsgBox(GetStrings(526 + gintLanguage) & dgLog.Rows(e.RowIndex).Cells(0).Value, MsgBoxStyle.Critical)
                dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Exit Sub
            Else
                ' When the cell holds text such as "5.50", it is not equal to the Single 5.5, so
                ' the cell is replaced by 5.5. That raises this event once more, and the nested
                ' call finds the values equal and writes the record. The outer call then writes
                ' the same value again.
                If Not Object.Equals(dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, sVal) Then dgLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sVal
                Call SubLogAtualizarValorIndex(e.RowIndex, e.ColumnIndex)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Exports the equipment's log table to Excel or HTML. It uses Jet's "SELECT INTO" with an ISAM
    ''' target: the Excel 8.0 driver for filter 1 and HTML Export for filter 2. An existing
    ''' destination file is deleted first. Any exception closes the database and shows a message
    ''' chosen by the selected filter.
    ''' </summary>
    Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click

        Dim fileSource As String = ""
        Dim fileTarget As String = ""

        Dim strParts() As String
        Dim strFile As String = ""

        Dim saveFileTrab As New SaveFileDialog()

        Dim dbTrab As DAO.Database = Nothing
        Dim fileinfoTrab As IO.FileInfo
        Dim strArqDest As String
        Dim strArqExt As String
        Dim strArqDestName As String
        Dim strArqDestDir As String
        Dim strNameTabela As String
        Dim intI As Integer
        Dim intIDEqui As Integer = 0
        Dim strArqOrig As String = ""
        Dim strSQL As String
        Dim objQTD As Object

        ' Set Filter options and filter index.
        ' Call the ShowDialog method to show the dialog box, provided that the directory exists
        Try
            If gstrFilePathLOG.Length > 0 Then
                saveFileTrab.InitialDirectory = gstrAppPath & "Working"
                saveFileTrab.Filter = "MS Excel(*.xls)|*.xls|(*.HTML)|*.HTML"
                saveFileTrab.Title = GetStrings(527 + gintLanguage)


                If saveFileTrab.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    strArqDest = saveFileTrab.FileName
                    If gstrFilePathLOG.Length > 0 Then
                        ' The path is trimmed before opening, so surrounding spaces in the stored
                        ' path are ignored.
                        dbTrab = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG.Trim)

                        ' Full pathname of the destination file
                        fileSource = strArqDest
                        ' Name of the file if it already exists
                        fileTarget = Dir(fileSource)
                        ' Dir returns the bare name of the file when it exists and an empty string
                        ' otherwise. Comparing it with the last path segment tests existence. For
                        ' "C:\Working\a.xls", strFile is "a.xls", and the file is deleted only
                        ' when Dir also returns "a.xls".
                        strParts = strArqDest.Split("\"c)
                        intI = strParts.GetUpperBound(0)
                        strFile = strParts(intI)
                        ' Delete the destination file if it already exists
                        If StrComp(fileTarget, strFile, CompareMethod.Text) = 0 Then
                            Kill(fileSource)
                        End If

                        strArqOrig = ""

                        intI = 0
                        intIDEqui = 0
                        ' The equipment name is returned in strArqOrig and used to look up the
                        ' table.
                        Call Sub_GetIDandNomeEqui(intIDEqui, strArqOrig)

                        ' Descobre o nome da tabela a ser exportada
                        strNameTabela = ""
                        objQTD = dbTrab.TableDefs.Count
                        ' The search is case-insensitive, and the name as stored in the file is
                        ' kept for the SQL.
                        For intI = 0 To dbTrab.TableDefs.Count - 1
                            If StrComp(dbTrab.TableDefs.Item(intI).Name, strArqOrig & "_Log", CompareMethod.Text) = 0 Then
                                strNameTabela = dbTrab.TableDefs.Item(intI).Name
                                Exit For
                            End If
                        Next
                        ' A file without this equipment's log table shows message 269 and exports
                        ' nothing.
                        If strNameTabela.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            dbTrab.Close()
                            Exit Sub
                        End If

                        ' Destino ..Ponto
                        fileinfoTrab = My.Computer.FileSystem.GetFileInfo(fileSource)
                        strArqDestDir = fileinfoTrab.DirectoryName
                        strArqDestName = fileinfoTrab.Name
                        strArqExt = fileinfoTrab.Extension

                        ' Exporta a tabela de log para o formato escolhido

                        strSQL = ""
                        ' FilterIndex is 1-based and follows the order of the entries in the
                        ' Filter string.
                        Select Case saveFileTrab.FilterIndex
                            Case 1
                                ' For Excel, the Database part names the workbook and the table
                                ' part names the sheet, so the table lands in a sheet called
                                ' Sheet1 of the chosen file.
                                strSQL = "SELECT * INTO [Excel 8.0;Database=" & fileSource & "].[Sheet1]" & " FROM " & "[" & strNameTabela & "]" & " ;"
                            Case 2
                                ' For HTML, the Database part is the folder and the table part is
                                ' the file name with its extension, so the output is written at
                                ' the chosen path.
                                strSQL = "SELECT * INTO [HTML Export;Database=" & strArqDestDir & "].[" & strArqDestName & "] FROM " & "[" & strNameTabela & "]" & " ;"
                        End Select

                        ' The export runs inside the log database, reading the table directly from
                        ' the file.
                        dbTrab.Execute(strSQL)

                        MsgBox(GetStrings(118 + gintLanguage), MsgBoxStyle.Information)
                        dbTrab.Close()

                    End If
                End If
            End If

        Catch ex As Exception

            ' The handle may be Nothing if the failure happened before the database was opened,
            ' hence the check.
            If dbTrab IsNot Nothing Then dbTrab.Close()
            Select Case saveFileTrab.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox(GetStrings(528 + gintLanguage), MsgBoxStyle.Information)
            End Select

            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Opens an existing log file and prepares it for this form. For equipment IDs 19 and 34, it
    ''' first checks that the file has the equipment's log table. Then it adds any of the columns
    ''' Selecionado, BrixEstimado, Nivel, XSLin and RSLin that are missing, and may fill them with
    ''' defaults. Finally it makes the file the current log and loads it. Any exception shows
    ''' message 269, the same text as for a missing table.
    ''' </summary>
    Private Sub cmdExistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExistente.Click
        Dim dbObj As Object
        Dim strEqui As String
        Dim intI As Integer
        Dim intIDEqui As Integer
        Dim strTable As String
        Dim blnTem As Boolean
        Dim strFinal As String
        'Declara o objeto OpenFileDialog
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFilePath As String

        Dim strSQL As String
        Dim rsTrab As DAO.Recordset

        Try

            ' Filtra só os arquivos .log e seta para o default
            fd.InitialDirectory = gstrAppPath & "Working"
            fd.Filter = "Files (*.log)|*.log"
            fd.FilterIndex = 2
            ' RestoreDirectory makes the dialog put the process's current directory back after it
            ' closes.
            fd.RestoreDirectory = True

            fd.Title = GetStrings(529 + gintLanguage)

            If fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                strFilePath = fd.FileName
                strFinal = strFilePath
                dbObj = DAODBEngine_definst.OpenDatabase(strFinal)

                strTable = ""
                intI = 0
                intIDEqui = 0
                strEqui = ""
                Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)
                ' The table check runs only for IDs 19 and 34. For other IDs the column step runs
                ' without it.
                Select Case intIDEqui
                    Case 19, 34

                        ' Descobre o nome da tabela a ser usada para transferencia
                        strTable = ""
                        ' Table names are compared case-insensitively, as in the export.
                        For intI = 0 To dbObj.TableDefs.Count - 1
                            If StrComp(dbObj.TableDefs(intI).Name, strEqui & "_Log", CompareMethod.Text) = 0 Then
                                strTable = dbObj.TableDefs(intI).Name
                                Exit For
                            End If
                        Next

                        If strTable.Length = 0 Then
                            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                            dbObj.Close()
                            Exit Sub
                        End If
                End Select

                blnTem = False
                intI = 1
                Dim objValue As Object
                Dim intField As Integer
                Dim strCampo As String
                ' The loop makes five passes, intI 1 to 5, each naming one column and its DAO
                ' type. objValue is set but not used by the calls that follow.
                Do
                    strCampo = ""
                    intField = 0
                    If intI = 1 Then
                        strCampo = "Selecionado"
                        intField = DataTypeEnum.dbBoolean
                        objValue = True
                    ElseIf intI = 2 Then
                        strCampo = "BrixEstimado"
                        intField = DataTypeEnum.dbDouble
                        objValue = 0
                    ElseIf intI = 3 Then
                        strCampo = "Nivel"
                        intField = DataTypeEnum.dbDouble
                        objValue = 0
                    ElseIf intI = 4 Then
                        strCampo = "XSLin"
                        intField = DataTypeEnum.dbDouble
                        objValue = 0
                    ElseIf intI = 5 Then
                        strCampo = "RSLin"
                        intField = DataTypeEnum.dbDouble
                        objValue = 0
                    End If
                    ' blnTem is True when the column is missing, and only then is it added.
                    blnTem = Not MOD_FunBool_CampoExistente(dbObj, strEqui & "_Log", strCampo)
                    If blnTem Then
                        Mod_SubAdicionaCampo(dbObj, strEqui & "_Log", strCampo, intField, 2, False, False, False)
                    End If

                    intI = intI + 1
                Loop While intI <= 5

                ' blnTem holds the result of the last pass only, that is, whether RSLin had to be
                ' added. When it is True, every record gets Selecionado True and 0 in the four
                ' numeric columns.
                If blnTem Then
                    strSQL = "SELECT * FROM " & strEqui & "_Log " & " ORDER BY [Index] ASC  ; "
                    rsTrab = dbObj.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
                    If Not rsTrab.EOF Then
                        Do While Not rsTrab.EOF
                            ' Each record is put in edit mode, changed and committed before moving
                            ' on.
                            rsTrab.Edit()

                            rsTrab.Fields("Selecionado").Value = True
                            rsTrab.Fields("BrixEstimado").Value = 0
                            rsTrab.Fields("Nivel").Value = 0
                            rsTrab.Fields("XSLin").Value = 0
                            rsTrab.Fields("RSLin").Value = 0
                            rsTrab.Update()

                            rsTrab.MoveNext()

                        Loop

                    End If
                    rsTrab.Close()

                End If


                dbObj.Close()

                ' The chosen file becomes the current log only after the checks and the column
                ' step succeed. The load then sets txtFilePath to match.
                gstrFilePathLOG = strFilePath

                Call Sub_ShowDataGridLog()

            End If

        Catch ex As Exception
            MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Registers a new sample in the log. It reads six current values from the equipment's _Modbus
    ''' table in gdbTrab by their Mnemonico codes. It then appends a log record with the next Index,
    ''' a timestamp, a tag "P" plus the index, and those values, and reloads the grid. It runs only
    ''' when a log file is set and gintOnLineStatus is non-zero. Both conditions are evaluated
    ''' because And does not short-circuit.
    ''' </summary>
    Private Sub cmbLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLog.Click

        Dim intI As Integer
        Dim intIDequi As Integer = 0
        Dim strFieldMnem As String = ""
        Dim strFieldName As String = ""
        Dim strEqui As String = ""

        Call Sub_GetIDandNomeEqui(intIDequi, strEqui)

        If gstrFilePathLOG.Length > 0 And gintOnLineStatus <> 0 Then

            Dim db As DAO.Database

            ' Abre o banco de dados correto para registrar os valores

            db = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)

            Dim dbValorXS As Double = 0
            Dim dbValorRS As Double = 0
            Dim dbValorCanalCorrente As Double = 0
            Dim dbValorTempInterna As Double = 0
            Dim dbValorXSLin As Double = 0
            Dim dbValorRSLin As Double = 0

            Dim strSQL As String = ""

            intI = 0
            ' Each pass pairs a Mnemonico code with its log field. A code with no matching row
            ' leaves its value at 0.
            For intI = 0 To 5

                Select Case intI
                    Case 0
                        strFieldMnem = "CXSV"
                        strFieldName = "XS"
                    Case 1
                        strFieldMnem = "CRSV"
                        strFieldName = "RS"
                    Case 2
                        strFieldMnem = "CCOR"
                        strFieldName = "CanalCorrente"
                    Case 3
                        strFieldMnem = "TEMPI"
                        strFieldName = "TempInterna"
                    Case 4
                        strFieldMnem = "CXSL"
                        strFieldName = "XSLin"
                    Case 5
                        strFieldMnem = "CRSL"
                        strFieldName = "RSLin"
                End Select


                Dim objValor1 As Double

                'Le o valor atual da variável no banco de dados
                strSQL = "SELECT * FROM [" & strEqui & "_Modbus]" & " WHERE Mnemonico =  " & "'" & strFieldMnem & "'" & "  ; "
                ' The values come from the main database gdbTrab, not from the log file that
                ' receives the record.
                Dim rsTrab As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

                objValor1 = 0
                If Not rsTrab.EOF Then
                    ' The Valor field is converted implicitly to Double when assigned.
                    objValor1 = rsTrab.Fields("Valor").Value

                    Select Case intI
                        Case 0
                            dbValorXS = objValor1
                        Case 1
                            dbValorRS = objValor1

                        Case 2
                            dbValorCanalCorrente = objValor1
                        Case 3
                            dbValorTempInterna = objValor1
                        Case 4
                            dbValorXSLin = objValor1

                        Case 5
                            dbValorRSLin = objValor1


                    End Select


                End If

                rsTrab.Close()


            Next

            ' Include new record

            Dim newLogindex As Integer

            newLogindex = 0

            ' The sort is descending, so the first record holds the largest Index.
            strSQL = "SELECT * FROM [" & strEqui & "_Log]" & " ORDER BY [Index] DESC " & " ; "
            Dim rsTrabLog As DAO.Recordset = db.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' Gets the values for log...

            If Not rsTrabLog.EOF Then

                ' Example: when the largest Index is 7, the new record gets Index 8 and tag "P8".
                rsTrabLog.MoveFirst()

                newLogindex = rsTrabLog.Fields("Index").Value + 1
                'Inclui o registro com os parâmetros

                rsTrabLog.AddNew()
                rsTrabLog.Fields("Selecionado").Value = True
                rsTrabLog.Fields("Index").Value = newLogindex
                rsTrabLog.Fields("Date_Time").Value = Date.Now
                ' The text copy uses the current culture's format. It comes from a second call to
                ' Date.Now, so it can differ from Date_Time by a fraction of a second.
                rsTrabLog.Fields("date_Time_Text").Value = Date.Now.ToString
                rsTrabLog.Fields("TAG").Value = "P" & newLogindex

                rsTrabLog.Fields("XS").Value = dbValorXS
                rsTrabLog.Fields("RS").Value = dbValorRS

                '-------------------------------------------------------
                rsTrabLog.Fields("XSLin").Value = dbValorXSLin
                rsTrabLog.Fields("RSLin").Value = dbValorRSLin

                rsTrabLog.Fields("CanalCorrente").Value = dbValorCanalCorrente
                rsTrabLog.Fields("TempInterna").Value = dbValorTempInterna

                rsTrabLog.Update()

            Else
                ' An empty table starts numbering at 0, giving tag "P0". This matches the
                ' zero-based Index that the delete handler relies on.
                newLogindex = 0
                rsTrabLog.AddNew()
                rsTrabLog.Fields("Selecionado").Value = True
                rsTrabLog.Fields("Index").Value = newLogindex
                rsTrabLog.Fields("Date_Time").Value = Date.Now
                rsTrabLog.Fields("date_Time_Text").Value = Date.Now.ToString
                rsTrabLog.Fields("TAG").Value = "P" & newLogindex
                rsTrabLog.Fields("XS").Value = dbValorXS
                rsTrabLog.Fields("RS").Value = dbValorRS

                '-------------------------------------------------------
                rsTrabLog.Fields("XSLin").Value = dbValorXSLin
                rsTrabLog.Fields("RSLin").Value = dbValorRSLin

                rsTrabLog.Fields("CanalCorrente").Value = dbValorCanalCorrente
                rsTrabLog.Fields("TempInterna").Value = dbValorTempInterna

                rsTrabLog.Update()

            End If

            rsTrabLog.Close()

            db.Close()

            ' The Brix, Pol, Pureza, Nivel and Evento fields are not set on the new record, so
            ' they load as blanks.
            Call Sub_ShowDataGridLog()


        End If

    End Sub

    ''' <summary>
    ''' The chart form is opened only when a log file is set, using the default form instance.
    ''' </summary>
    Private Sub cmdGraficoRSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraficoRSxT.Click
        If gstrFilePathLOG.Length > 0 Then
            frmSD3000_Chart_Log.Show()
        End If

    End Sub

    Private Sub cmdGraficoXSxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same guard as the RS chart: the Brix chart needs a current log file.
    ''' </summary>
    Private Sub cmdGraficoBrixXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraficoBrixXS.Click
        If gstrFilePathLOG.Length > 0 Then
            frmSD3000_GrafBRIX.Show()
        End If
    End Sub

    Private Sub dgLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgLog.CellContentClick

    End Sub
    ''' <summary>
    ''' Shows or hides the delete entry of the grid's context menu.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuApagaReg(ByVal pblnControl As Boolean)
        Dim intI = 0
        MnuSD3000_DataLog.Items("MnuApagarReg").Visible = pblnControl

    End Sub

    ''' <summary>
    ''' Deletes one record and closes the gap in the numbering. The record removed is the one whose
    ''' Index equals the current row's position. Every larger Index is then decreased by one. This
    ''' works as long as Index values run 0, 1, 2 … in grid order, which the register button's
    ''' numbering and this renumbering keep.
    ''' </summary>
    Private Sub MnuApagarReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuApagarReg.Click
        '   Objetivo: Apaga um registro da tabela
        '
        Dim intIRow As Integer = dgLog.CurrentCellAddress.Y
        Dim intICol As Integer = dgLog.CurrentCellAddress.X

        Dim intIDequi As Integer = 0
        Dim strEqui As String = ""

        Call Sub_GetIDandNomeEqui(intIDequi, strEqui)

        ' Confirms the deletion

        If MsgBox("você tem certeza que quer apagar o registro nº " & intIRow, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        If gstrFilePathLOG.Length > 0 Then
            ' The grid is emptied before the file changes and refilled afterwards from the file.
            dgLog.Rows.Clear()
            Dim dbLOG As DAO.Database

            dbLOG = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
            ' Apaga o registro e renumera os seguintes
            dbLOG.Execute("DELETE * FROM " & strEqui & "_Log WHERE [Index] = " & intIRow & "; ")
            ' Deleting before shifting is required. Example: with Index 0 to 4 and row 2 current,
            ' Index 2 is deleted, then 3 becomes 2 and 4 becomes 3. The reverse order would delete
            ' the record just moved into slot 2.
            dbLOG.Execute("UPDATE " & strEqui & "_Log SET [Index] = [Index] - 1 WHERE [Index] > " & intIRow & "; ")
            dbLOG.Close()

            Call Sub_ShowDataGridLog()
        End If

    End Sub

    Private Sub dgLog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseMove

    End Sub

    Private Sub dgLog_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgLog.MouseClick
        ' A right click makes the delete entry visible and attaches the context menu to the grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Call Sub_HabilitaDesabilitaMenuApagaReg(True)
            ' 2. Attach the ContextMenuStrip to the control.
            dgLog.ContextMenuStrip = MnuSD3000_DataLog

        End If

    End Sub

    ''' <summary>
    ''' Copies the selected log records into the XS linearization table through
    ''' MDBFunInt_UpdateConfigSD3000. For each record, XS goes to input slot LINIXSnn and BrixMassa
    ''' to output slot LINOXSnn, where nn is Index + 1 padded to two digits. Slots after the last
    ''' one written are set to 0 up to 50. An open configuration form is then refreshed. The file is
    ''' read from txtFilePath.
    ''' </summary>
    Private Sub cmbTransfLinXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinXS.Click


        Try

            Dim strSQL_TAG_X As String = ""
            Dim strSQL_TAG_Y As String = ""

            Dim intIndexSD3000 As Integer = 0

            Dim dbTrabLog As DAO.Database
            Dim rsTrabLog As DAO.Recordset

            Dim strSQL As String

            Dim strEqui As String = ""
            Dim intIDEqui As Integer = 0

            Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

            ' Answering No leaves the linearization table unchanged.
            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. Os dados de linearização XS existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            dbTrabLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            ' Jet stores True as -1, so only records marked selected are read, in Index order.
            strSQL = "SELECT * FROM [" & strEqui & "_Log]" & " WHERE Selecionado = -1 " & " ORDER BY [Index] ASC " & " ; "
            rsTrabLog = dbTrabLog.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rsTrabLog.EOF Then

                Do While Not rsTrabLog.EOF
                    ' Slots start at 1 while Index starts at 0. Index 0 gives "LINIXS01" and Index
                    ' 12 gives "LINIXS13".
                    intIndexSD3000 = rsTrabLog.Fields("Index").Value + 1

                    If intIndexSD3000 < 10 Then
                        strSQL_TAG_X = "LINIXS0" & intIndexSD3000

                    Else
                        strSQL_TAG_X = "LINIXS" & intIndexSD3000

                    End If


                    ' The value is stored as Single, and Null becomes 0.
                    Dim dbValor As Single = 0
                    If IsDBNull(rsTrabLog.Fields("XS").Value) Then
                        dbValor = 0
                    Else
                        dbValor = rsTrabLog.Fields("XS").Value
                    End If

                    '------------------------------------
                    ' Atualiza a variável XS linearizada valor

                    If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_X, dbValor) <= 0 Then
                    End If

                    '------------------------------------
                    ' Atualiza a variável linearizada sinal secundário
                    If intIndexSD3000 < 10 Then
                        strSQL_TAG_Y = "LINOXS0" & intIndexSD3000

                    Else
                        strSQL_TAG_Y = "LINOXS" & intIndexSD3000

                    End If

                    If IsDBNull(rsTrabLog.Fields("BrixMassa").Value) Then
                        dbValor = 0
                    Else
                        dbValor = rsTrabLog.Fields("BrixMassa").Value
                    End If


                    If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_Y, dbValor) <= 0 Then
                    End If
                    ' The return value of each update is not checked, and the loop continues
                    ' regardless.
                    rsTrabLog.MoveNext()
                Loop
            End If
            rsTrabLog.Close()
            dbTrabLog.Close()

            ' The counter still holds the slot of the last record processed, so zeroing starts one
            ' past it. Example: when the last selected Index is 4, slot 5 is written and slots 6
            ' to 50 are zeroed. With no selected records it stays 0, so slots 1 to 50 are all
            ' zeroed.
            intIndexSD3000 = intIndexSD3000 + 1

            ' Fill all the others with zero values

            For intI As Integer = intIndexSD3000 To 50
                ' Slot names below 10 get a leading zero, matching the names written in the loop
                ' above.
                If intI < 10 Then
                    strSQL_TAG_X = "LINIXS0" & intI
                Else
                    strSQL_TAG_X = "LINIXS" & intI
                End If
                '------------------------------------
                ' Atualiza a variável XS linearizada valor

                If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_X, 0) <= 0 Then
                End If
                If intI < 10 Then
                    strSQL_TAG_Y = "LINOXS0" & intI
                Else
                    strSQL_TAG_Y = "LINOXS" & intI
                End If
                '------------------------------------
                ' Atualiza a variável linearizada sinal secundário

                If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_Y, 0) <= 0 Then
                End If

            Next

            ' The configuration grid is reloaded only when that form is open, so it shows the new
            ' slots without reopening.
            If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                Call frmSD3000_Config.Sub_PopulateGridLin()
            End If

        Catch ex As Exception

            ' Any exception stops the transfer with a generic message. Slots already written keep
            ' their new values.
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' RS counterpart of the XS transfer. It reads every log record, not only the selected ones,
    ''' and writes RS to LINIRSnn and BrixMassa to LINORSnn, with nn equal to Index + 1. It then
    ''' zeroes the remaining slots up to 50 and refreshes an open configuration form.
    ''' </summary>
    Private Sub cmbTransfLinRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTransfLinRS.Click

        Try

            Dim strSQL_TAG_X As String = ""
            Dim strSQL_TAG_Y As String = ""

            Dim intIndexSD3000 As Integer = 0

            Dim dbTrabLog As DAO.Database
            Dim rsTrabLog As DAO.Recordset

            Dim strSQL As String

            Dim strEqui As String = ""
            Dim intIDEqui As Integer = 0

            Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

            If MsgBox("Esta função irá transferir os dados listados na planilha abaixo para a tabela de linearização. Os dados de linearização RS existentes serão substituídos. Deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            dbTrabLog = DAODBEngine_definst.OpenDatabase(txtFilePath.Text)
            ' Unlike the XS transfer, this query has no Selecionado filter.
            strSQL = "SELECT * FROM [" & strEqui & "_Log]" & " ORDER BY [Index] ASC " & " ; "
            rsTrabLog = dbTrabLog.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rsTrabLog.EOF Then

                Do While Not rsTrabLog.EOF
                    ' Index 0 maps to slot 1, giving "LINIRS01", as in the XS transfer.
                    intIndexSD3000 = rsTrabLog.Fields("Index").Value + 1

                    If intIndexSD3000 < 10 Then
                        strSQL_TAG_X = "LINIRS0" & intIndexSD3000
                    Else
                        strSQL_TAG_X = "LINIRS" & intIndexSD3000
                    End If

                    Dim dbValor As Single = 0
                    If IsDBNull(rsTrabLog.Fields("RS").Value) Then
                        dbValor = 0
                    Else
                        dbValor = rsTrabLog.Fields("RS").Value
                    End If

                    '------------------------------------
                    ' Atualiza a variável RS linearizada valor
                    If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_X, dbValor) <= 0 Then
                    End If

                    '------------------------------------
                    ' Atualiza a variável linearizada sinal secundário
                    If intIndexSD3000 < 10 Then
                        strSQL_TAG_Y = "LINORS0" & intIndexSD3000
                    Else
                        strSQL_TAG_Y = "LINORS" & intIndexSD3000
                    End If

                    If IsDBNull(rsTrabLog.Fields("BrixMassa").Value) Then
                        dbValor = 0
                    Else
                        dbValor = rsTrabLog.Fields("BrixMassa").Value
                    End If

                    If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_Y, dbValor) <= 0 Then
                    End If
                    rsTrabLog.MoveNext()
                Loop
            End If
            rsTrabLog.Close()
            dbTrabLog.Close()

            ' Zeroing starts one slot past the last record. An empty table leaves the counter at
            ' 0, so slots 1 to 50 are all cleared.
            intIndexSD3000 = intIndexSD3000 + 1

            ' Fill all the others with zero values

            For intI As Integer = intIndexSD3000 To 50
                If intI < 10 Then
                    strSQL_TAG_X = "LINIRS0" & intI
                Else
                    strSQL_TAG_X = "LINIRS" & intI
                End If
                '------------------------------------
                ' Atualiza a variável RS linearizada valor

                If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_X, 0) <= 0 Then
                End If
                If intI < 10 Then
                    strSQL_TAG_Y = "LINORS0" & intI
                Else
                    strSQL_TAG_Y = "LINORS" & intI
                End If
                '------------------------------------
                ' Atualiza a variável linearizada sinal secundário

                If MDBFunInt_UpdateConfigSD3000(strSQL_TAG_Y, 0) <= 0 Then
                End If

            Next

            ' The configuration grid is reloaded only when that form is open.
            If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                Call frmSD3000_Config.Sub_PopulateGridLin()
            End If

        Catch ex As Exception

            ' Slots written before a failure are kept, as in the XS transfer.
            MsgBox("Problema interno. Não foi possível executar a função!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Closes only this form. The current log path stays in gstrFilePathLOG for the next time the
    ''' form opens.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()

    End Sub

    Private Sub dgLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLog.SelectionChanged

    End Sub


End Class
