' Edits the two-column linearization tables in the dgViewLinXS and dgViewLinRS grids, where column
' 1 and column 2 hold each point's input and output values. Insert, delete and move actions first
' copy every row's two values into the shared fdgvAuxLin buffer, then rewrite the grid from that
' snapshot shifted by one row, so the snapshot must be taken before any cell is written. Sort
' actions copy the first N XS rows into a scratch DAO table XS_Temp in gdbTrab, read them back
' through an ORDER BY query and write them over the same rows. Reading-entry actions copy a text
' box value into column 1 of the current row after a Yes/No confirmation. Row count never changes,
' so an insert drops the values pushed off one end of the grid.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Inserts a blank XS point at the current row: that row becomes 0,0 and each row below takes
    ''' the values of the row above it, so the last row's old values are lost. Example: A,B,C,D with
    ''' row 1 current becomes A,0,B,C.
    ''' </summary>
    Private Sub MnuAddLineDownXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineDownXS.Click, cmdAddLineDownXS.Click

        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = Me.dgViewLinXS.CurrentCellAddress.Y
        intCurrCol = Me.dgViewLinXS.CurrentCellAddress.X


        ' Answering No jumps to Fim before the wait cursor is turned on, so nothing needs to be
        ' reset on that path.
        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Fim

        ' Turned back off at the end of the method.
        System.Windows.Forms.Application.UseWaitCursor = True
        Dim dgv As New DataGridView

        ' Without this copy, walking down the grid would read row intI - 1 after it had already
        ' been overwritten, repeating one value into every row below the current one.
        For intI = 0 To dgViewLinXS.Rows.Count - 1
            ' A cell holding Nothing converts to 0. Text that is not a number makes CSng throw
            ' here, before any grid cell has been changed.
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinXS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinXS.Rows(intI).Cells(2).Value)
        Next

        For intI = 0 To dgViewLinXS.Rows.Count - 1
            ' Rows above the current one keep their values.
            If intI >= intCurrRow Then
                If intI = intCurrRow Then
                    dgViewLinXS.Rows(intI).Cells(1).Value = 0
                    dgViewLinXS.Rows(intI).Cells(2).Value = 0
                ElseIf intI > intCurrRow Then
                    ' Takes the snapshot of the row above; with row 1 current, row 2 gets old row
                    ' 1 and row 3 gets old row 2.
                    dgViewLinXS.Rows(intI).Cells(1).Value = fdgvAuxLin(intI - 1).sintLinIn
                    dgViewLinXS.Rows(intI).Cells(2).Value = fdgvAuxLin(intI - 1).sintLinOut
                End If

            End If
        Next


        System.Windows.Forms.Application.UseWaitCursor = False
Fim:
    End Sub

    ''' <summary>
    ''' Inserts a blank RS point by shifting upward: every row above the current one takes the next
    ''' row's values, the current row becomes 0,0 and rows below stay. Row 0's old values are lost.
    ''' Example: A,B,C,D with row 2 current becomes B,C,0,D.
    ''' </summary>
    Private Sub MnuAddLineUpRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurrCol = Me.dgViewLinRS.CurrentCellAddress.X


        ' Uses prompt text 531, while both downward inserts use 532; the text index is offset by
        ' gintLanguage.
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Fim

        Dim dgv As New DataGridView

        For intI = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinRS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinRS.Rows(intI).Cells(2).Value)
        Next

        For intI = 0 To dgViewLinRS.Rows.Count - 1
            ' Reads row intI + 1 from the snapshot; for row 0 this overwrites the only copy of its
            ' old values in the grid.
            If intI < intCurrRow Then
                dgViewLinRS.Rows(intI).Cells(1).Value = fdgvAuxLin(intI + 1).sintLinIn
                dgViewLinRS.Rows(intI).Cells(2).Value = fdgvAuxLin(intI + 1).sintLinOut
            ElseIf intI = intCurrRow Then
                dgViewLinRS.Rows(intI).Cells(1).Value = 0
                dgViewLinRS.Rows(intI).Cells(2).Value = 0
            ElseIf intI > intCurrRow Then
            End If

        Next


Fim:
    End Sub

    ''' <summary>
    ''' Same downward shift as MnuAddLineDownXS_Click, applied to dgViewLinRS and without switching
    ''' the wait cursor.
    ''' </summary>
    Private Sub MnuAddLineDownRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = Me.dgViewLinRS.CurrentCellAddress.Y
        intCurrCol = Me.dgViewLinRS.CurrentCellAddress.X


        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Fim

        Dim dgv As New DataGridView

        For intI = 0 To dgViewLinRS.Rows.Count - 1
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinRS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinRS.Rows(intI).Cells(2).Value)
        Next

        For intI = 0 To dgViewLinRS.Rows.Count - 1
            If intI >= intCurrRow Then
                If intI = intCurrRow Then
                    dgViewLinRS.Rows(intI).Cells(1).Value = 0
                    dgViewLinRS.Rows(intI).Cells(2).Value = 0
                ElseIf intI > intCurrRow Then
                    dgViewLinRS.Rows(intI).Cells(1).Value = fdgvAuxLin(intI - 1).sintLinIn
                    dgViewLinRS.Rows(intI).Cells(2).Value = fdgvAuxLin(intI - 1).sintLinOut
                End If

            End If
        Next


Fim:
    End Sub

    ''' <summary>
    ''' Writes the reading shown in txtCalReg40003XS into column 1 of the current XS row. The
    ''' confirmation quotes the reading, the 1-based row number (intOut + 1) and column 1's header.
    ''' intOut holds the current row (Y) and intIn the column (X); only the row is used.
    ''' </summary>
    Private Sub MnuAddValorXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddValorXS.Click, cmdAddValorXS.Click
        Dim intIn As Integer
        Dim intOut As Integer

        intOut = Me.dgViewLinXS.CurrentCellAddress.Y
        intIn = Me.dgViewLinXS.CurrentCellAddress.X

        If MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40003XS.Text & " " & GetStrings(534 + gintLanguage) _
                  & " " & intOut + 1 & " " & GetStrings(535 + gintLanguage) _
                  & " " & Me.dgViewLinXS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), _
                  MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' A reading that is not numeric, or no current row, is refused only after the user has
        ' answered Yes.
        Try
            ' CInt parses with the current culture and rounds halves to even, so 12.5 is stored as
            ' 12 and 13.5 as 14, whereas the shifting actions keep Single values.
            Me.dgViewLinXS.Rows(intOut).Cells(1).Value = CInt(txtCalReg40003XS.Text)
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' RS counterpart of MnuAddValorXS_Click, reading txtCalReg40004RS and using prompt text 537 in
    ''' place of 534.
    ''' </summary>
    Private Sub MnuAddValorRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intIn As Integer
        Dim intOut As Integer

        intOut = Me.dgViewLinRS.CurrentCellAddress.Y
        intIn = Me.dgViewLinRS.CurrentCellAddress.X


        If MsgBox(GetStrings(533 + gintLanguage) & " " & txtCalReg40004RS.Text & " " & GetStrings(537 + gintLanguage) _
                & " " & intOut + 1 & " " & GetStrings(535 + gintLanguage) _
                & " " & Me.dgViewLinRS.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), _
                MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' With no Try here, a non-numeric reading or a missing current row raises its exception
        ' out of this handler after the user answers Yes.
        Me.dgViewLinRS.Rows(intOut).Cells(1).Value = CInt(txtCalReg40004RS.Text)


    End Sub
    ''' <summary>
    ''' Shows frmSD3000_RepGrafLin modally, so this handler returns only when that form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        frmSD3000_RepGrafLin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the current XS point. Rows from the current one down each take the values of the row
    ''' below, and the last row is cleared to 0,0. Example: A,B,C,D with row 1 current becomes
    ''' A,C,D,0.
    ''' </summary>
    Private Sub MnuDelLineXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDelLineXS.Click, cmdDelLineXS.Click
        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = Me.dgViewLinXS.CurrentCellAddress.Y
        intCurrCol = Me.dgViewLinXS.CurrentCellAddress.X


        ' Answering No jumps to Fim, so the wait cursor is never switched on.
        If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Fim

        System.Windows.Forms.Application.UseWaitCursor = True
        Dim dgv As New DataGridView

        ' Each row's new values come from this snapshot, not from cells the loop below has already
        ' rewritten.
        For intI = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinXS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinXS.Rows(intI).Cells(2).Value)
        Next

        For intI = 0 To dgViewLinXS.Rows.Count - 1
            If intI >= intCurrRow Then
                ' The last row has no row below it, so it is cleared; checking it first keeps the
                ' intI + 1 read within the grid's rows.
                If intI = dgViewLinXS.Rows.Count - 1 Then
                    dgViewLinXS.Rows(intI).Cells(1).Value = 0
                    dgViewLinXS.Rows(intI).Cells(2).Value = 0
                Else
                    dgViewLinXS.Rows(intI).Cells(1).Value = fdgvAuxLin(intI + 1).sintLinIn
                    dgViewLinXS.Rows(intI).Cells(2).Value = fdgvAuxLin(intI + 1).sintLinOut
                End If
            ElseIf intI < intCurrRow Then
            End If
        Next


        System.Windows.Forms.Application.UseWaitCursor = False

Fim:

    End Sub

    ''' <summary>
    ''' Sorts the first N XS points ascending by column 1, with N typed by the user (default 15);
    ''' rows from N on are not touched. Each point's two values move together because whole records
    ''' are sorted.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLIN_XS.Click, cmdOrdenarCrescenteLIN_XS.Click
        Dim strSQL As String
        ' The initial 50 is always replaced by the InputBox result or the method exits.
        Dim intNRecs As Integer = 50
        Dim rstLins As DAO.Recordset
        Dim tdfTemp As DAO.TableDef
        Dim fld As DAO.Field
        Dim i As Integer

        Try
            ' InputBox returns text; the implicit conversion to Integer throws on empty or
            ' non-numeric text, including the empty string returned on Cancel, which lands in the
            ' Catch. Typing 15 gives intNRecs 14, so rows 0 to 14 are sorted.
            intNRecs = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            intNRecs = intNRecs - 1
            ' Only an upper bound is checked: with 20 rows, 20 is accepted and 21 refused. An
            ' entry of 0 or less leaves intNRecs below 0, so no rows are copied, the query returns
            ' nothing and the grid is unchanged.
            If intNRecs >= dgViewLinXS.Rows.Count Then Throw New ArgumentOutOfRangeException("intNRecs")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
            Exit Sub
        End Try
        System.Windows.Forms.Application.UseWaitCursor = True
        'Se existir então apaga a tabela e cria uma nova
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Cria a tabela de backup
        tdfTemp = New DAO.TableDef
        tdfTemp.Name = "XS_Temp"
        fld = New DAO.Field
        fld.Name = "LINI_XS"
        ' dbSingle is a 4-byte floating-point field, so the decimals of each point are kept.
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)
        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)

        ' Appending the definition is what creates the table in gdbTrab; the recordset below can
        ' only be opened after this.
        gdbTrab.TableDefs.Append(tdfTemp)

        rstLins = gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Rows(i) is indexed directly; an end point past the grid's last row was refused above.
        For i = 0 To intNRecs
            rstLins.AddNew()
            rstLins.Fields("LINI_XS").Value = dgViewLinXS.Rows(i).Cells(1).Value
            rstLins.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(i).Cells(2).Value
            rstLins.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        Next
        rstLins.Close()

        ' ORDER BY sorts on LINI_XS alone, so points with equal column-1 values come back in no
        ' guaranteed order.
        strSQL = "SELECT * FROM XS_Temp ORDER BY LINI_XS ASC ;"
        rstLins = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The query returns exactly the rows inserted above, so i stays within rows 0 to intNRecs.
        If Not rstLins.EOF Then
            i = 0
            Do Until rstLins.EOF
                dgViewLinXS.Rows(i).Cells(1).Value = rstLins.Fields("LINI_XS").Value
                dgViewLinXS.Rows(i).Cells(2).Value = rstLins.Fields("LINOUT_XS").Value
                rstLins.MoveNext()
                i = i + 1
            Loop
        End If
        rstLins.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' In-place ascending insertion sort: each element from index 1 on is shifted left past every
    ''' larger one before it. Values are compared and written back through CInt, so non-integer
    ''' elements end up rounded. Example: 3,1,2 becomes 1,3,2 and then 1,2,3.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)

        Dim tmp As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0

        For i = 1 To (arr.Length - 1)
            tmp = CInt(arr.GetValue(i))
            j = i - 1
            ' AndAlso stops at j = -1 before GetValue(-1) is evaluated; the strict greater-than
            ' keeps equal values in their original order.
            While j >= 0 AndAlso CInt(arr.GetValue(j)) > tmp
                arr.SetValue(arr.GetValue(j), j + 1)
                j -= 1
            End While
            ' Drops tmp into the gap left by the elements shifted right.
            arr.SetValue(tmp, (j + 1))
        Next

    End Sub
    ''' <summary>
    ''' Same flow as the ascending sort by column 1, but ordered by column 2 (LINOUT_XS), so the
    ''' column-1 values follow their paired outputs.
    ''' </summary>
    Private Sub MnuOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarCrescenteLINO_XS.Click, cmdOrdenarCrescenteLINO_XS.Click
        Dim strSQL As String
        Dim intNRecs As Integer = 50
        Dim rstLins As DAO.Recordset
        Dim tdfTemp As DAO.TableDef
        Dim fld As DAO.Field
        Dim i As Integer

        Try
            intNRecs = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
            intNRecs = intNRecs - 1
            If intNRecs >= dgViewLinXS.Rows.Count Then Throw New ArgumentOutOfRangeException("intNRecs")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
            Exit Sub
        End Try
        System.Windows.Forms.Application.UseWaitCursor = True
        'Se existir então apaga a tabela e cria uma nova
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Cria a tabela de backup
        tdfTemp = New DAO.TableDef
        tdfTemp.Name = "XS_Temp"
        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)
        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)

        gdbTrab.TableDefs.Append(tdfTemp)

        rstLins = gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i = 0 To intNRecs
            rstLins.AddNew()
            rstLins.Fields("LINI_XS").Value = dgViewLinXS.Rows(i).Cells(1).Value
            rstLins.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(i).Cells(2).Value
            rstLins.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        Next
        rstLins.Close()

        strSQL = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS ASC ;"
        rstLins = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstLins.EOF Then
            i = 0
            Do Until rstLins.EOF
                dgViewLinXS.Rows(i).Cells(1).Value = rstLins.Fields("LINI_XS").Value
                dgViewLinXS.Rows(i).Cells(2).Value = rstLins.Fields("LINOUT_XS").Value
                rstLins.MoveNext()
                i = i + 1
            Loop
        End If
        rstLins.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same flow as the ascending sort by column 1, with the query ordered DESC.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLIN_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLIN_XS.Click, cmdOrdenarDecrescenteLIN_XS.Click
        Dim strSQL As String
        Dim intNRecs As Integer = 50
        Dim rstLins As DAO.Recordset
        Dim tdfTemp As DAO.TableDef
        Dim fld As DAO.Field
        Dim i As Integer

        Try
            intNRecs = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intNRecs = intNRecs - 1
            If intNRecs >= dgViewLinXS.Rows.Count Then Throw New ArgumentOutOfRangeException("intNRecs")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
            Exit Sub
        End Try
        System.Windows.Forms.Application.UseWaitCursor = True
        'Se existir então apaga a tabela e cria uma nova
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Cria a tabela de backup
        tdfTemp = New DAO.TableDef
        tdfTemp.Name = "XS_Temp"
        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)
        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)

        gdbTrab.TableDefs.Append(tdfTemp)

        rstLins = gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i = 0 To intNRecs
            rstLins.AddNew()
            rstLins.Fields("LINI_XS").Value = dgViewLinXS.Rows(i).Cells(1).Value
            rstLins.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(i).Cells(2).Value
            rstLins.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        Next
        rstLins.Close()

        strSQL = "SELECT * FROM XS_Temp ORDER BY LINI_XS DESC ;"
        rstLins = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstLins.EOF Then
            i = 0
            Do Until rstLins.EOF
                dgViewLinXS.Rows(i).Cells(1).Value = rstLins.Fields("LINI_XS").Value
                dgViewLinXS.Rows(i).Cells(2).Value = rstLins.Fields("LINOUT_XS").Value
                rstLins.MoveNext()
                i = i + 1
            Loop
        End If
        rstLins.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Same flow as the ascending sort by column 2, with the query ordered DESC.
    ''' </summary>
    Private Sub MnuOrdenarDecrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuOrdenarDecrescenteLINO_XS.Click, cmdOrdenarDecrescenteLINO_XS.Click
        Dim strSQL As String
        Dim intNRecs As Integer = 50
        Dim rstLins As DAO.Recordset
        Dim tdfTemp As DAO.TableDef
        Dim fld As DAO.Field
        Dim i As Integer

        Try
            intNRecs = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
            intNRecs = intNRecs - 1
            If intNRecs >= dgViewLinXS.Rows.Count Then Throw New ArgumentOutOfRangeException("intNRecs")
        Catch ex As Exception
            MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
            Exit Sub
        End Try
        System.Windows.Forms.Application.UseWaitCursor = True
        'Se existir então apaga a tabela e cria uma nova
        ModSub_DeletaTabela(gdbTrab, "XS_Temp")
        'Cria a tabela de backup
        tdfTemp = New DAO.TableDef
        tdfTemp.Name = "XS_Temp"
        fld = New DAO.Field
        fld.Name = "LINI_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)
        fld = New DAO.Field
        fld.Name = "LINOUT_XS"
        fld.Type = DAO.DataTypeEnum.dbSingle
        fld.Size = 4
        tdfTemp.Fields.Append(fld)

        gdbTrab.TableDefs.Append(tdfTemp)

        rstLins = gdbTrab.OpenRecordset("XS_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

        For i = 0 To intNRecs
            rstLins.AddNew()
            rstLins.Fields("LINI_XS").Value = dgViewLinXS.Rows(i).Cells(1).Value
            rstLins.Fields("LINOUT_XS").Value = dgViewLinXS.Rows(i).Cells(2).Value
            rstLins.Update(DAO.UpdateTypeEnum.dbUpdateRegular)
        Next
        rstLins.Close()

        strSQL = "SELECT * FROM XS_Temp ORDER BY LINOUT_XS DESC ;"
        rstLins = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstLins.EOF Then
            i = 0
            Do Until rstLins.EOF
                dgViewLinXS.Rows(i).Cells(1).Value = rstLins.Fields("LINI_XS").Value
                dgViewLinXS.Rows(i).Cells(2).Value = rstLins.Fields("LINOUT_XS").Value
                rstLins.MoveNext()
                i = i + 1
            Loop
        End If
        rstLins.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Swaps the current XS point with the one above it and moves the current cell and selection up
    ''' too, so repeated clicks keep carrying the same point upward.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXS_MoveUPLine.Click
        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = dgViewLinXS.CurrentCellAddress.Y
        intCurrCol = dgViewLinXS.CurrentCellAddress.X

        ' Selecting before the check highlights the row even when nothing moves.
        If intCurrRow >= 0 Then dgViewLinXS.Rows(intCurrRow).Selected = True

        ' Row 0 has no row above it and -1 means there is no current cell; both end without
        ' changes.
        If intCurrRow = 0 Or intCurrRow = -1 Then GoTo Fim

        System.Windows.Forms.Application.UseWaitCursor = True
        Dim dgv As New DataGridView

        For intI = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinXS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinXS.Rows(intI).Cells(2).Value)
        Next


        dgViewLinXS.Rows(intCurrRow - 1).Cells(1).Value = fdgvAuxLin(intCurrRow).sintLinIn
        dgViewLinXS.Rows(intCurrRow - 1).Cells(2).Value = fdgvAuxLin(intCurrRow).sintLinOut


        ' Both writes read from the snapshot, so this one still sees the upper row's original
        ' values after the first write replaced them in the grid.
        dgViewLinXS.Rows(intCurrRow).Cells(1).Value = fdgvAuxLin(intCurrRow - 1).sintLinIn
        dgViewLinXS.Rows(intCurrRow).Cells(2).Value = fdgvAuxLin(intCurrRow - 1).sintLinOut

        ' Setting the current cell to column 0 of the row above makes the next click act on the
        ' point just moved.
        dgViewLinXS.CurrentCell = dgViewLinXS.Rows(intCurrRow - 1).Cells(0)
        dgViewLinXS.Rows(intCurrRow - 1).Selected = True

        System.Windows.Forms.Application.UseWaitCursor = False

Fim:
    End Sub

    ''' <summary>
    ''' Swaps the current XS point with the one below it and moves the current cell and selection
    ''' down with it.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdXS_MoveDownLine.Click
        Dim intCurrRow As Integer
        Dim intCurrCol As Integer
        Dim intI As Integer

        intCurrRow = dgViewLinXS.CurrentCellAddress.Y
        intCurrCol = dgViewLinXS.CurrentCellAddress.X

        If intCurrRow >= 0 Then dgViewLinXS.Rows(intCurrRow).Selected = True

        ' Row 49 and the no-current-cell value -1 end without changes; any other row is swapped
        ' with row intCurrRow + 1.
        If intCurrRow = 49 Or intCurrRow = -1 Then GoTo Fim

        System.Windows.Forms.Application.UseWaitCursor = True
        Dim dgv As New DataGridView

        For intI = 0 To dgViewLinXS.Rows.Count - 1
            fdgvAuxLin(intI).sintLinIn = CSng(dgViewLinXS.Rows(intI).Cells(1).Value)
            fdgvAuxLin(intI).sintLinOut = CSng(dgViewLinXS.Rows(intI).Cells(2).Value)
        Next


        dgViewLinXS.Rows(intCurrRow + 1).Cells(1).Value = fdgvAuxLin(intCurrRow).sintLinIn
        dgViewLinXS.Rows(intCurrRow + 1).Cells(2).Value = fdgvAuxLin(intCurrRow).sintLinOut


        dgViewLinXS.Rows(intCurrRow).Cells(1).Value = fdgvAuxLin(intCurrRow + 1).sintLinIn
        dgViewLinXS.Rows(intCurrRow).Cells(2).Value = fdgvAuxLin(intCurrRow + 1).sintLinOut

        ' Following the moved point lets repeated clicks keep carrying it downward.
        dgViewLinXS.CurrentCell = dgViewLinXS.Rows(intCurrRow + 1).Cells(0)
        dgViewLinXS.Rows(intCurrRow + 1).Selected = True


        System.Windows.Forms.Application.UseWaitCursor = False

Fim:
    End Sub


    ''' <summary>
    ''' Also wired to cmdAddLineDownXS.Click, alongside MnuAddLineDownXS_Click; its body is empty,
    ''' so that button's effect comes entirely from the other handler.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDownXS.Click


    End Sub

    ''' <summary>
    ''' Empty; the same button click is also handled by MnuOrdenarCrescenteLINO_XS_Click, which
    ''' performs the sort.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINO_XS.Click

    End Sub
    ''' <summary>
    ''' Leaves e.Cancel unchanged, so the menu always opens as built.
    ''' </summary>
    Private Sub MnuSD3000_AddLineXS_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuSD3000_AddLineXS.Opening

    End Sub

End Class
