' Edits the RS table shown in dgViewLinRS, whose columns 1 and 2 hold paired values, and queues a
' DA command for the SD3000. The insert, delete and move handlers first copy both value columns
' into the form-level buffer fdgvAuxLin. They then rewrite grid cells from that copy, so a shifted
' row gets its neighbour's old pair rather than a cell already overwritten. The four sort handlers
' share the database gdbTrab and a scratch table RS_Temp: each drops and recreates it, copies the
' first N grid rows in, reads them back through an ORDER BY query and writes them over the same
' rows. The DA handler stores spinner values through the config routines and appends one framed
' byte string to the shared gAsyncCmmdSend array.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts a zero pair at the current row by shifting every row above it up one place. Row 0's
    ''' old pair falls off the top, and rows below the current row keep their values. Example with
    ''' pairs A,B,C,D and current row 2: the grid becomes B,C,0,D. With no current cell the row
    ''' index is -1 and no branch matches, so nothing changes.
    ''' </summary>
    Private Sub MnuAddLineUpRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineUpRS.Click
        Dim lintResp As Integer
        Dim lintWork As Integer, lintFunc As Integer
        Dim lngLinha As Integer
        Dim intCol As Integer
        Dim dgvAux As DataGridView


        ' Y is the row of the focused cell, or -1 when no cell is current; only the row drives the
        ' shift.
        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        intCol = dgViewLinRS.CurrentCellAddress.X

        ' The prompt text comes from GetStrings with base index 531 offset by gintLanguage;
        ' answering No leaves the grid untouched.
        lintResp = MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If lintResp = MsgBoxResult.No Then
            Exit Sub
        End If

        dgvAux = New DataGridView

        'load vector fdgvAux from Variables
        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            ' The copy in fdgvAuxLin is the source for every rewritten row, so each row receives
            ' its neighbour's pre-edit pair.
            fdgvAuxLin(lintWork).sintLinIn = dgViewLinRS.Rows(lintWork).Cells(1).Value
            fdgvAuxLin(lintWork).sintLinOut = dgViewLinRS.Rows(lintWork).Cells(2).Value
        Next lintWork


        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            If lintWork < lngLinha Then
                ' Row i takes the old pair of row i+1, so the current row's old pair lands one row
                ' up.
                dgViewLinRS.Rows(lintWork).Cells(1).Value = fdgvAuxLin(lintWork + 1).sintLinIn
                dgViewLinRS.Rows(lintWork).Cells(2).Value = fdgvAuxLin(lintWork + 1).sintLinOut

            ElseIf lintWork = lngLinha Then
                ' The vacated current row becomes the inserted blank pair 0, 0.
                dgViewLinRS.Rows(lintWork).Cells(1).Value = 0
                dgViewLinRS.Rows(lintWork).Cells(2).Value = 0

            ElseIf lintWork > lngLinha Then

            End If
        Next lintWork
    End Sub


    ''' <summary>
    ''' Inserts a zero pair at the current row by pushing it and every row below it down one place.
    ''' The last row's old pair is dropped and rows above are untouched. Example with A,B,C,D and
    ''' current row 1: the result is A,0,B,C.
    ''' </summary>
    Private Sub MnuAddLineDownRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       MnuAddLineDownRS.Click, cmdAddLineDownRS.Click
        Dim lintResp As Integer
        Dim lintWork As Integer, lintFunc As Integer
        Dim lngLinha As Integer
        Dim intCol As Integer
        Dim dgvAux As DataGridView

        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        intCol = dgViewLinRS.CurrentCellAddress.X

        lintResp = MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If lintResp = MsgBoxResult.No Then
            Exit Sub
        End If
        dgvAux = New DataGridView

        'load vector fdgvAux from Variables
        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            ' The snapshot is required here because row i takes the old pair of row i-1, which an
            ' earlier pass of the loop below has already overwritten. Reading the grid instead
            ' would copy the inserted zeros down every following row.
            fdgvAuxLin(lintWork).sintLinIn = dgViewLinRS.Rows(lintWork).Cells(1).Value
            fdgvAuxLin(lintWork).sintLinOut = dgViewLinRS.Rows(lintWork).Cells(2).Value
        Next lintWork

        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            If lintWork >= lngLinha Then

                If lintWork = lngLinha Then
                    dgViewLinRS.Rows(lintWork).Cells(1).Value = 0
                    dgViewLinRS.Rows(lintWork).Cells(2).Value = 0

                ElseIf lintWork > lngLinha Then
                    dgViewLinRS.Rows(lintWork).Cells(1).Value = fdgvAuxLin(lintWork - 1).sintLinIn
                    dgViewLinRS.Rows(lintWork).Cells(2).Value = fdgvAuxLin(lintWork - 1).sintLinOut
                End If
            End If
        Next lintWork
    End Sub


    ''' <summary>
    ''' Deletes the current row's pair by pulling the current row and every row below it up one
    ''' place, which overwrites the current row with the next one. Example with A,B,C,D and current
    ''' row 1: rows 0 to 2 become A,C,D. The prompt here is a literal rather than a GetStrings
    ''' lookup.
    ''' </summary>
    Private Sub MnuDelLineRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDelLineRS.Click, cmdDelLineRS.Click
        Dim lintResp As Integer
        Dim lintWork As Integer, lintFunc As Integer
        Dim lngLinha As Integer
        Dim intCol As Integer
        Dim dgvAux As DataGridView

        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        intCol = dgViewLinRS.CurrentCellAddress.X

        lintResp = MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If lintResp = MsgBoxResult.No Then
            Exit Sub
        End If

        dgvAux = New DataGridView

        'load vector fdgvAux from Variables
        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(lintWork).sintLinIn = dgViewLinRS.Rows(lintWork).Cells(1).Value
            fdgvAuxLin(lintWork).sintLinOut = dgViewLinRS.Rows(lintWork).Cells(2).Value
        Next lintWork


        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            If lintWork >= lngLinha Then
                ' Each write reads one slot past the row being written, and the snapshot makes the
                ' order of the writes irrelevant.
                dgViewLinRS.Rows(lintWork).Cells(1).Value = fdgvAuxLin(lintWork + 1).sintLinIn
                dgViewLinRS.Rows(lintWork).Cells(2).Value = fdgvAuxLin(lintWork + 1).sintLinOut

            ElseIf lintWork < lngLinha Then

            End If
        Next lintWork
    End Sub


    ''' <summary>
    ''' Copies the integer typed in txtCalReg40004RS into column 1 of the current row. A
    ''' confirmation first names the value, the 1-based row number and column 1's header.
    ''' </summary>
    Private Sub MnuAddValorRS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddValorRS.Click, MnuAddValorRS.Click
        Dim lintResp As Integer
        Dim lngLinha As Integer, lngCol As Integer
        Dim strMensagem As String

        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        lngCol = dgViewLinRS.CurrentCellAddress.X

        ' The message joins four GetStrings fragments, each indexed by a base number plus
        ' gintLanguage. lngLinha + 1 turns the zero-based index into the row number a user sees,
        ' so index 4 is shown as row 5.
        strMensagem = GetStrings(533 + gintLanguage) & " " & _
            txtCalReg40004RS.Text & " " & _
            GetStrings(534 + gintLanguage) & " " & _
            (lngLinha + 1) & " " & _
            GetStrings(535 + gintLanguage) & " " & _
            dgViewLinRS.Columns(1).HeaderText & ". " & _
            GetStrings(536 + gintLanguage)
        lintResp = MsgBox(strMensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If lintResp = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            ' CInt throws on non-numeric text and rounds fractional text instead of rejecting it.
            ' Any exception here, including the out-of-range row when no cell is current, shows
            ' the message below and leaves the cell as it was.
            dgViewLinRS.Rows(lngLinha).Cells(1).Value = CInt(txtCalReg40004RS.Text)
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the first N rows by column 1 ascending, with each column 2 value moving with its pair.
    ''' The database engine does the ordering: the pairs are copied into RS_Temp in gdbTrab, read
    ''' back through ORDER BY, and written over the same grid rows in sorted order. Rows from N
    ''' onward are not touched.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLIN_RS_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLIN_RS.Click, cmdOrdenarCrescenteLIN_RS.Click

        Dim lintWork As Integer, lintMaxPoints As Integer = 50
        Dim fldCampo As DAO.Field
        Dim rsTrab As DAO.Recordset, dbsTrab As DAO.Database

        Dim sSQL As String
        Dim tdfTrab As DAO.TableDef
        Dim numResp As Object

        Try
            ' N is typed by the user, with 15 offered as the default. Assigning the returned
            ' Object to an Integer converts it implicitly, so a blank or non-numeric answer,
            ' including Cancel's empty string, throws and reaches the Catch.
            numResp = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", CStr(15))
            lintMaxPoints = numResp
            ' N becomes the last zero-based row index: entering 15 gives 14, so rows 0 to 14 are
            ' sorted. An entry above Rows.Count is rejected by the throw below. An entry of 0 or
            ' less gives a negative bound, so the fill loop never runs, the query returns no
            ' records and the grid stays unchanged.
            lintMaxPoints = lintMaxPoints - 1
            If lintMaxPoints >= dgViewLinRS.Rows.Count Then Throw New ArgumentOutOfRangeException("numResp")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Application.UseWaitCursor = True
        'Start the database        
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        'Now create the table with the fields
        tdfTrab = New DAO.TableDefClass

        tdfTrab.Name = "RS_Temp"
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINI_RS"

        ' dbSingle is a 4-byte floating-point field, so the decimals of each point are kept.
        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINOUT_RS"
        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)

        ' RS_Temp is dropped above before this definition is appended, because appending a
        ' TableDef whose name already exists in gdbTrab fails. All four sort handlers reuse this
        ' name.
        gdbTrab.TableDefs.Append(tdfTrab)

        ' A dynaset is opened for AddNew and Update; each Update commits one row before the next
        ' AddNew.
        rsTrab = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Preenche a nova tabela temporária
        For lintWork = 0 To lintMaxPoints
            rsTrab.AddNew()
            ' Cell values go straight into Single fields, so after the write-back both sorted
            ' columns hold Single values.
            rsTrab.Fields("LINI_RS").Value = dgViewLinRS.Rows(lintWork).Cells(1).Value
            rsTrab.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(lintWork).Cells(2).Value

            rsTrab.Update()
        Next lintWork

        ' The fill recordset is closed before the sorted query is opened on the same table.
        rsTrab.Close()


        ' The ascending key is LINI_RS, filled from column 1. Both fields are read back, so each
        ' pair keeps its two values together; SQL leaves the order of equal keys unspecified.
        sSQL = "SELECT * FROM RS_Temp ORDER BY LINI_RS ASC ;"
        rsTrab = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Repasse os valores para a tabela do form   
        If Not rsTrab.EOF Then
            ' Sorted records are written back from row 0. Their count equals the rows copied in,
            ' so the write-back stops at row N-1.
            lintWork = 0
            While Not rsTrab.EOF
                dgViewLinRS.Rows(lintWork).Cells(1).Value = rsTrab.Fields("LINI_RS").Value
                dgViewLinRS.Rows(lintWork).Cells(2).Value = rsTrab.Fields("LINOUT_RS").Value
                rsTrab.MoveNext()
                lintWork = lintWork + 1
            End While
        End If
        rsTrab.Close()

        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Same pipeline as the ascending column 1 sort, with only the ORDER BY direction changed; the
    ''' prompt, bounds check and RS_Temp table are identical. Example: column 1 values 5, 2, 9 in
    ''' rows 0 to 2 with N = 3 come back as 9, 5, 2.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLIN_RS_Click( _
   ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLIN_RS.Click, cmdOrdenarDecrescenteLIN_RS.Click

        Dim lintWork As Integer, lintMaxPoints As Integer = 50
        Dim fldCampo As DAO.Field
        Dim rsTrab As DAO.Recordset, dbsTrab As DAO.Database
        Dim sSQL As String, tdfTrab As DAO.TableDef, numResp As Object

        Try
            numResp = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", CStr(15))
            lintMaxPoints = numResp
            lintMaxPoints = lintMaxPoints - 1
            If lintMaxPoints >= dgViewLinRS.Rows.Count Then Throw New ArgumentOutOfRangeException("numResp")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Application.UseWaitCursor = True

        'Start the database
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        'Now create the table with the fields
        tdfTrab = New DAO.TableDefClass

        tdfTrab.Name = "RS_Temp"
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINI_RS"

        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINOUT_RS"
        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)

        gdbTrab.TableDefs.Append(tdfTrab)

        rsTrab = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Preenche a nova tabela temporária
        For lintWork = 0 To lintMaxPoints
            rsTrab.AddNew()
            rsTrab.Fields("LINI_RS").Value = dgViewLinRS.Rows(lintWork).Cells(1).Value
            rsTrab.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(lintWork).Cells(2).Value
            rsTrab.Update()
        Next lintWork

        rsTrab.Close()


        ' DESC on LINI_RS puts the largest column 1 value in row 0.
        sSQL = "SELECT * FROM RS_Temp ORDER BY LINI_RS DESC ;"
        rsTrab = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Repasse os valores para a tabela do form   
        If Not rsTrab.EOF Then
            lintWork = 0
            While Not rsTrab.EOF
                dgViewLinRS.Rows(lintWork).Cells(1).Value = rsTrab.Fields("LINI_RS").Value
                dgViewLinRS.Rows(lintWork).Cells(2).Value = rsTrab.Fields("LINOUT_RS").Value
                rsTrab.MoveNext()
                lintWork = lintWork + 1
            End While
        End If
        rsTrab.Close()

        Application.UseWaitCursor = False

    End Sub


    ''' <summary>
    ''' Sorts the first N rows by column 2 ascending, with the column 1 values travelling with their
    ''' pairs. Only the ORDER BY key differs from the column 1 sort, so RS_Temp still receives both
    ''' columns in the same order.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLINO_RS.Click, cmdOrdenarCrescenteLINO_RS.Click
        Dim lintWork As Integer, lintMaxPoints As Integer = 50, numResp As Object
        Dim fldCampo As DAO.Field
        Dim rsTrab As DAO.Recordset, dbsTrab As DAO.Database
        Dim sSQL As String, tdfTrab As DAO.TableDef

        Try
            numResp = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", CStr(15))
            lintMaxPoints = numResp
            lintMaxPoints = lintMaxPoints - 1
            If lintMaxPoints >= dgViewLinRS.Rows.Count Then Throw New ArgumentOutOfRangeException("numResp")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try



        Application.UseWaitCursor = True

        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        'Now create the table with the fields
        tdfTrab = New DAO.TableDefClass

        tdfTrab.Name = "RS_Temp"
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINI_RS"

        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINOUT_RS"
        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)

        gdbTrab.TableDefs.Append(tdfTrab)

        rsTrab = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Preenche a nova tabela temporária
        For lintWork = 0 To lintMaxPoints
            rsTrab.AddNew()
            rsTrab.Fields("LINI_RS").Value = dgViewLinRS.Rows(lintWork).Cells(1).Value
            rsTrab.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(lintWork).Cells(2).Value
            rsTrab.Update()
        Next lintWork

        rsTrab.Close()


        ' The key is LINOUT_RS, filled from column 2, while the write-back still puts LINI_RS in
        ' column 1 and LINOUT_RS in column 2.
        sSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS ASC ;"
        rsTrab = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Repasse os valores para a tabela do form   
        If Not rsTrab.EOF Then
            lintWork = 0
            While Not rsTrab.EOF
                dgViewLinRS.Rows(lintWork).Cells(1).Value = rsTrab.Fields("LINI_RS").Value
                dgViewLinRS.Rows(lintWork).Cells(2).Value = rsTrab.Fields("LINOUT_RS").Value
                rsTrab.MoveNext()
                lintWork = lintWork + 1
            End While
        End If
        rsTrab.Close()

        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Sorts the first N rows by column 2 descending; otherwise it matches the ascending column 2
    ''' handler.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLINO_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLINO_RS.Click, cmdOrdenarDecrescenteLINO_RS.Click
        Dim lintWork As Integer, lintMaxPoints As Integer = 50
        Dim fldCampo As DAO.Field
        Dim rsTrab As DAO.Recordset, dbsTrab As DAO.Database
        Dim sSQL As String, tdfTrab As DAO.TableDef, numResp As Object

        Try
            numResp = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", CStr(15))
            lintMaxPoints = numResp
            lintMaxPoints = lintMaxPoints - 1
            If lintMaxPoints >= dgViewLinRS.Rows.Count Then Throw New ArgumentOutOfRangeException("numResp")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
            Exit Sub
        End Try


        Application.UseWaitCursor = True

        'Start the database
        ModSub_DeletaTabela(gdbTrab, "RS_Temp")

        'Now create the table with the fields
        tdfTrab = New DAO.TableDefClass

        tdfTrab.Name = "RS_Temp"
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINI_RS"

        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)
        fldCampo = New DAO.FieldClass
        fldCampo.Name = "LINOUT_RS"
        fldCampo.Type = DAO.DataTypeEnum.dbSingle
        fldCampo.Size = 4
        tdfTrab.Fields.Append(fldCampo)

        gdbTrab.TableDefs.Append(tdfTrab)

        rsTrab = gdbTrab.OpenRecordset("RS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Preenche a nova tabela temporária
        For lintWork = 0 To lintMaxPoints
            rsTrab.AddNew()
            rsTrab.Fields("LINI_RS").Value = dgViewLinRS.Rows(lintWork).Cells(1).Value
            rsTrab.Fields("LINOUT_RS").Value = dgViewLinRS.Rows(lintWork).Cells(2).Value
            rsTrab.Update()
        Next lintWork

        rsTrab.Close()


        ' Example with N = 3: pairs (1, 7), (3, 2), (2, 9) come back as (2, 9), (1, 7), (3, 2).
        sSQL = "SELECT * FROM RS_Temp ORDER BY LINOUT_RS DESC ;"
        rsTrab = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Repasse os valores para a tabela do form   
        If Not rsTrab.EOF Then
            lintWork = 0
            While Not rsTrab.EOF
                dgViewLinRS.Rows(lintWork).Cells(1).Value = rsTrab.Fields("LINI_RS").Value
                dgViewLinRS.Rows(lintWork).Cells(2).Value = rsTrab.Fields("LINOUT_RS").Value
                rsTrab.MoveNext()
                lintWork = lintWork + 1
            End While
        End If

        rsTrab.Close()


        Application.UseWaitCursor = False


    End Sub

    ''' <summary>
    ''' Swaps the current row's pair with the one above it and moves the focus up with it, so
    ''' repeated clicks carry the same pair toward row 0. Example at row 3: rows 2 and 3 exchange
    ''' pairs and row 2 becomes current.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveUPLine.Click
        Dim lintWork As Integer, lintFunc As Integer
        Dim lngLinha As Integer
        Dim intCol As Integer
        Dim dgvAux As DataGridView

        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        intCol = dgViewLinRS.CurrentCellAddress.X

        If lngLinha >= 0 Then
            dgViewLinRS.Rows(lngLinha).Selected = True
        End If

        ' Row 0 has nothing above it and -1 means no cell is current, so both exit before any
        ' value moves.
        If lngLinha = 0 Or lngLinha = -1 Then
            Exit Sub
        End If

        Application.UseWaitCursor = True

        dgvAux = New DataGridView

        'load vector fdgvAux from Variables
        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(lintWork).sintLinIn = dgViewLinRS.Rows(lintWork).Cells(1).Value
            fdgvAuxLin(lintWork).sintLinOut = dgViewLinRS.Rows(lintWork).Cells(2).Value
        Next lintWork

        ' All four writes read from the snapshot, so the last two still see row lngLinha-1's
        ' pre-swap pair after the first two have overwritten it in the grid.
        dgViewLinRS.Rows(lngLinha - 1).Cells(1).Value = fdgvAuxLin(lngLinha).sintLinIn
        dgViewLinRS.Rows(lngLinha - 1).Cells(2).Value = fdgvAuxLin(lngLinha).sintLinOut
        dgViewLinRS.Rows(lngLinha).Cells(1).Value = fdgvAuxLin(lngLinha - 1).sintLinIn
        dgViewLinRS.Rows(lngLinha).Cells(2).Value = fdgvAuxLin(lngLinha - 1).sintLinOut

        ' Moving the current cell to column 0 of the destination row keeps CurrentCellAddress.Y on
        ' the moved pair for the next click.
        dgViewLinRS.CurrentCell = dgViewLinRS.Rows(lngLinha - 1).Cells(0)
        dgViewLinRS.Rows(lngLinha - 1).Selected = True

        Application.UseWaitCursor = False


    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler: swaps the current row's pair with the one below it and moves
    ''' the focus down.
    ''' </summary>
    Private Sub cmdRS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRS_MoveDownLine.Click
        Dim lintWork As Integer, lintFunc As Integer
        Dim lngLinha As Integer
        Dim intCol As Integer
        Dim dgvAux As DataGridView

        lngLinha = dgViewLinRS.CurrentCellAddress.Y
        intCol = dgViewLinRS.CurrentCellAddress.X

        If lngLinha >= 0 Then
            dgViewLinRS.Rows(lngLinha).Selected = True
        End If

        ' Row 49 is treated as the last row; the guard uses this fixed index rather than
        ' Rows.Count.
        If lngLinha = 49 Or lngLinha = -1 Then
            Exit Sub
        End If

        Application.UseWaitCursor = True
        dgvAux = New DataGridView

        'load vector fdgvAux from Variables
        For lintWork = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(lintWork).sintLinIn = dgViewLinRS.Rows(lintWork).Cells(1).Value
            fdgvAuxLin(lintWork).sintLinOut = dgViewLinRS.Rows(lintWork).Cells(2).Value
        Next lintWork

        ' Example at row 10: row 11 receives row 10's old pair and row 10 receives row 11's, both
        ' read from the snapshot.
        dgViewLinRS.Rows(lngLinha + 1).Cells(1).Value = fdgvAuxLin(lngLinha).sintLinIn
        dgViewLinRS.Rows(lngLinha + 1).Cells(2).Value = fdgvAuxLin(lngLinha).sintLinOut
        dgViewLinRS.Rows(lngLinha).Cells(1).Value = fdgvAuxLin(lngLinha + 1).sintLinIn
        dgViewLinRS.Rows(lngLinha).Cells(2).Value = fdgvAuxLin(lngLinha + 1).sintLinOut

        dgViewLinRS.CurrentCell = dgViewLinRS.Rows(lngLinha + 1).Cells(0)
        dgViewLinRS.Rows(lngLinha + 1).Selected = True

        Application.UseWaitCursor = False

    End Sub




    Private Sub optCtrlLinHabilita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtrlLinHabilita.CheckedChanged

    End Sub

    Private Sub optCtrlLinDesabi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCtrlLinDesabi.CheckedChanged

    End Sub

    ''' <summary>
    ''' When online, stores the DA1, DA2 and DA4 spinner values through
    ''' MDBFunInt_UpdateConfigSD3000. It then appends one command to gAsyncCmmdSend carrying DA1 to
    ''' DA4 as four two-byte values. DA3 is always sent as 0 and is not stored.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdDAs.Click

        ' The whole handler is skipped unless the And of gintOnLineStatus with gcstOnlineState is
        ' true.
        If gintOnLineStatus And gcstOnlineState Then

            Dim bLRetorno As Boolean
            Dim intOffset As Integer
            Dim sngDA1 As Single
            Dim sngDA2 As Single
            Dim sngDA3 As Single
            Dim sngDA4 As Single
            Dim strBuffer As String
            Dim CmdCount As Long
            Dim strValores As String

            strValores = ""

            bLRetorno = False

            ' Negative spinner values are mapped to their 16-bit two's-complement form by adding
            ' 65536: -1 becomes 65535 and -256 becomes 65280. Zero and positive values pass
            ' unchanged, and the mapped value is what gets stored and sent.
            sngDA1 = CSng(nDUDA1.Value)
            If sngDA1 < 0 Then
                sngDA1 = &H10000 - (sngDA1 * -1)
            End If

            ' Each value is stored before the command is built, and a non-positive result from the
            ' store does not stop the command from being queued.
            If Not MDBFunInt_UpdateConfigSD3000("DA1", sngDA1) > 0 Then
                bLRetorno = False
            End If

            sngDA2 = CSng(nDUDA2.Value)
            If sngDA2 < 0 Then
                sngDA2 = &H10000 - (sngDA2 * -1)
            End If

            If Not MDBFunInt_UpdateConfigSD3000("DA2", sngDA2) > 0 Then
                bLRetorno = False
            End If

            sngDA3 = 0

            sngDA4 = CSng(nDUDA4.Value)
            If sngDA4 < 0 Then
                sngDA4 = &H10000 - (sngDA4 * -1)
            End If
            If Not MDBFunInt_UpdateConfigSD3000("DA4", sngDA4) > 0 Then
                bLRetorno = False
            End If

            CmdCount = 0
            strBuffer = ""

            ' UBound plus one is the index of a new slot; ReDim Preserve grows the array by one
            ' and keeps the commands already in it.
            CmdCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CmdCount)

            ' Each value is split high byte first, as value \ 256 then value Mod 256: 65535 gives
            ' 255 then 255, and 1000 gives 3 then 232. strValores ends up eight characters long,
            ' two per value, in the order DA1, DA2, DA3, DA4.
            strValores = Chr(CInt(sngDA1 \ 256))
            strValores = strValores & Chr(CInt(sngDA1 Mod 256))

            strValores = strValores & Chr(CInt(sngDA2 \ 256))
            strValores = strValores & Chr(CInt(sngDA2 Mod 256))

            strValores = strValores & Chr(CInt(sngDA3 \ 256))
            strValores = strValores & Chr(CInt(sngDA3 Mod 256))

            strValores = strValores & Chr(CInt(sngDA4 \ 256))
            strValores = strValores & Chr(CInt(sngDA4 Mod 256))

            ' Only DA1's offset is looked up, and the four values go out as one block starting
            ' there. DA2 to DA4 are placed by their position in strValores, not by offsets of
            ' their own.
            intOffset = MDBFunInt_GetOffsetSD3000("DA1")
            'Envia comando para SD3000
            strBuffer = Chr(gbytID) & ChrW(16)
            ' The frame so far is the ID byte and the byte 16. The DA1 offset follows high byte
            ' first, so offset 300 gives 1 then 44.
            strBuffer = strBuffer & Chr(intOffset \ 256) & Chr(intOffset Mod 256)
            ' The bytes 0 and 4 form a two-byte count matching the four values, and 8 matches the
            ' eight bytes of strValores, which close the frame.
            strBuffer = strBuffer & ChrW(0) & ChrW(4) & ChrW(8) & strValores


            ' The command fills the new slot with a TimeOut of 1000 and gcstAsyncOLSendCmdDAs as
            ' its command index.
            gAsyncCmmdSend(CmdCount).Buffer = strBuffer
            gAsyncCmmdSend(CmdCount).TimeOut = 1000
            gAsyncCmmdSend(CmdCount).CommandIndex = gcstAsyncOLSendCmdDAs

        End If

    End Sub

    Private Sub nDUDA1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nDUDA1_.ValueChanged

    End Sub
End Class
