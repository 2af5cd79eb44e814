' Lets the user reorder the first N linearization points in grid dgViewLin by the value in column
' 2 (LINOUT), ascending or descending, and scale or shift either grid column by a number typed in
' a text box. Each sort handler copies grid rows into a table LIN_Temp in gdbTrab, reads them back
' through an ORDER BY query, and overwrites the same grid rows in the new order. Both sort
' handlers drop and rebuild LIN_Temp on every run, so they share the table's name but never its
' contents. Column 1 holds LININ and column 2 holds LINOUT.
Imports DAO

Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form

    Public Structure LinAux
        Public sintLinIn As Single
        Public sintLinOut As Single
    End Structure

    ''' <summary>
    ''' Sorts the first N grid rows by LINOUT, smallest first, using the database engine to do the
    ''' ordering. Any failure after the prompt clears the wait cursor and shows a generic message.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINOUT_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Try
            Dim i As Integer, sintIntervalo As Integer, src_LIN As String
            Dim tblDefTemp As TableDef, fldTemp As Field, rst As Recordset

            sintIntervalo = 20
            Try
                ' The typed count becomes the last zero-based row index, e.g. entering 15 gives
                ' sintIntervalo = 14, so rows 0 to 14 (15 points) are sorted. Non-numeric text
                ' makes CInt throw and the handler stops before touching the database.
                sintIntervalo = CInt(InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15))
                sintIntervalo -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", CType(MsgBoxStyle.Critical + _
                                         MsgBoxStyle.OkOnly, MsgBoxStyle))
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' The table is dropped first so each run starts with an empty LIN_Temp, because DAO
            ' will not append a second TableDef under a name already in use.
            ModSub_DeletaTabela(gdbTrab, ("LIN_Temp"))

            tblDefTemp = New TableDef
            tblDefTemp.Name = ("LIN_Temp")
            'cria os campos da tabela temporária
            fldTemp = New Field
            fldTemp.Name = ("LININ")
            ' dbSingle is a 4-byte floating-point field, so the decimals of each point are kept.
            fldTemp.Type = DataTypeEnum.dbSingle
            fldTemp.Size = 4
            tblDefTemp.Fields.Append((fldTemp))

            fldTemp = New Field
            fldTemp.Name = ("LINOUT")
            fldTemp.Type = DataTypeEnum.dbSingle
            fldTemp.Size = 4
            tblDefTemp.Fields.Append((fldTemp))

            gdbTrab.TableDefs.Append((tblDefTemp))

            rst = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            'faz a cópia de todos os registros, para a tabela temporária
            Try
                ' Entering 0 gives an upper bound of -1, so no rows are copied and the query below
                ' returns nothing. A count larger than the grid's row count makes Rows(i) throw;
                ' Finally still closes the recordset and the outer Catch reports the failure.
                For i = 0 To sintIntervalo
                    rst.AddNew()
                    rst.Fields(("LININ")).Value = dgViewLin.Rows(i).Cells(1).Value
                    rst.Fields(("LINOUT")).Value = dgViewLin.Rows(i).Cells(2).Value
                    rst.Update(UpdateTypeEnum.dbUpdateRegular, False)
                Next
            Finally
                rst.Close()
            End Try

            'Ordena as Linearizações pelo valor de LINOUT
            src_LIN = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"
            rst = gdbTrab.OpenRecordset(src_LIN, RecordsetTypeEnum.dbOpenDynaset)

            ' Sorted rows are written back over grid rows 0 to N-1 only, so rows after the chosen
            ' end point keep their place and values.
            If Not rst.EOF Then
                i = 0
                While Not rst.EOF
                    dgViewLin.Rows(i).Cells(1).Value = rst.Fields(("LININ")).Value
                    dgViewLin.Rows(i).Cells(2).Value = rst.Fields(("LINOUT")).Value
                    rst.MoveNext()
                    i += 1
                End While
            End If

            rst.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            ' Resetting the cursor here keeps the wait cursor from staying on after an error.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", CType(MsgBoxStyle.Exclamation + _
                                        MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same copy, query and write-back as the ascending handler, differing only in the prompt text
    ''' and in ordering LINOUT descending.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLINOUT_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click
        Dim i As Integer, sintIntervalo As Integer = 20, src_LIN As String
        Dim fldTemp As Field, rst As Recordset, tblDefTemp As TableDef

        Try
            Try
                sintIntervalo = CInt(InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15))
                sintIntervalo -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", CType(MsgBoxStyle.Critical + _
                                         MsgBoxStyle.OkOnly, MsgBoxStyle))
                Exit Sub
            End Try
            Application.UseWaitCursor = True
            ModSub_DeletaTabela(gdbTrab, ("LIN_Temp"))

            tblDefTemp = New TableDef
            tblDefTemp.Name = ("LIN_Temp")
            'cria os campos da tabela temporária
            fldTemp = New Field
            fldTemp.Name = ("LININ")
            fldTemp.Type = DataTypeEnum.dbSingle
            fldTemp.Size = 4
            tblDefTemp.Fields.Append((fldTemp))

            fldTemp = New Field
            fldTemp.Name = ("LINOUT")
            fldTemp.Type = DataTypeEnum.dbSingle
            fldTemp.Size = 4
            tblDefTemp.Fields.Append((fldTemp))

            gdbTrab.TableDefs.Append((tblDefTemp))

            rst = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            'faz a cópia de todos os registros, para a tabela temporária
            Try
                For i = 0 To sintIntervalo
                    rst.AddNew()
                    rst.Fields(("LININ")).Value = dgViewLin.Rows(i).Cells(1).Value
                    rst.Fields(("LINOUT")).Value = dgViewLin.Rows(i).Cells(2).Value
                    rst.Update(UpdateTypeEnum.dbUpdateRegular, False)
                Next
            Finally
                rst.Close()
            End Try

            'ordena decrescente pelo valor de LINOUT
            src_LIN = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"
            rst = gdbTrab.OpenRecordset(src_LIN, RecordsetTypeEnum.dbOpenDynaset)

            If Not rst.EOF Then
                i = 0
                While Not rst.EOF
                    dgViewLin.Rows(i).Cells(1).Value = rst.Fields(("LININ")).Value
                    dgViewLin.Rows(i).Cells(2).Value = rst.Fields(("LINOUT")).Value
                    rst.MoveNext()
                    i += 1
                End While
            End If
            rst.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", CType(MsgBoxStyle.Exclamation + _
                                        MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the graph form modally, so this form waits until it is closed.
    ''' </summary>
    Private Sub cmdLinAnaGrafico_Click(sender As System.Object, e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        My.Forms.frmI210_RepGrafLin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applies the typed number to column 1 of every grid row: multiplication changes every row,
    ''' while addition and subtraction change only rows whose column-1 value is above zero. For
    ''' example, factor 2 turns 3.5 into 7; adding 0.5 turns 3.5 into 4.0 but leaves a row holding 0
    ''' unchanged.
    ''' </summary>
    Private Sub cmdFatorMulLINI_Click(sender As System.Object, e As System.EventArgs) Handles cmdFatorMulLINI.Click
        Dim N As Byte, sngLinOut As Single

        If IsNumeric(txtFatorMulLINI.Text) = False Then
            MsgBox(GetStrings((530 + gintLanguage)), CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            txtFatorMulLINI.Text = 1
            Exit Sub
        End If

        Try
            ' N counts from 1, so each row is addressed as N - 1. If a row throws, rows already
            ' changed keep their new values and the text box is still reset below.
            For N = 1 To dgViewLin.Rows.Count
                sngLinOut = dgViewLin.Rows(N - 1).Cells(1).Value
                ' CDbl reads the text with the system's decimal separator, the same way IsNumeric
                ' checked it.
                If radioFatorMulLINI.Checked = True Then dgViewLin.Rows(N - 1).Cells(1).Value = sngLinOut * CDbl(txtFatorMulLINI.Text)

                If radioFatorAdiLINI.Checked = True And dgViewLin.Rows(N - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(N - 1).Cells(1).Value = sngLinOut + CDbl(txtFatorMulLINI.Text)
                End If

                If radioFatorSubLINI.Checked = True And dgViewLin.Rows(N - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(N - 1).Cells(1).Value = sngLinOut - CDbl(txtFatorMulLINI.Text)
                End If
            Next N

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgViewLin.Update()
        ' The box is reset to the neutral value of the chosen operation (1 for multiply, 0 for add
        ' or subtract), so clicking again without typing leaves the grid unchanged.
        If radioFatorMulLINI.Checked = True Then txtFatorMulLINI.Text = 1
        If radioFatorAdiLINI.Checked = True Then txtFatorMulLINI.Text = 0
        If radioFatorSubLINI.Checked = True Then txtFatorMulLINI.Text = 0
    End Sub

    ''' <summary>
    ''' Same logic as the column-1 handler but writes column 2. The positive-value test for addition
    ''' and subtraction still reads column 1, so a LINOUT value changes only when that row's LININ
    ''' value is above zero.
    ''' </summary>
    Private Sub cmdFatorMulLINO_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINO.Click
        Dim N As Byte, sngLinOut As Single

        If IsNumeric(txtFatorMulLINO.Text) = False Then
            MsgBox(GetStrings((530 + gintLanguage)), CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            txtFatorMulLINO.Text = 1
            Exit Sub
        End If

        Try
            For N = 1 To dgViewLin.Rows.Count
                sngLinOut = dgViewLin.Rows(N - 1).Cells(2).Value
                If radioFatorMulLINO.Checked = True Then dgViewLin.Rows(N - 1).Cells(2).Value = sngLinOut * CDbl(txtFatorMulLINO.Text)

                ' For example, with a column-1 value of 0 this row's column 2 is left as it is
                ' even when adding.
                If radioFatorAdiLINO.Checked = True And dgViewLin.Rows(N - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(N - 1).Cells(2).Value = sngLinOut + CDbl(txtFatorMulLINO.Text)
                End If

                If radioFatorSubLINO.Checked = True And dgViewLin.Rows(N - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(N - 1).Cells(2).Value = sngLinOut - CDbl(txtFatorMulLINO.Text)
                End If
            Next N

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        dgViewLin.Update()
        If radioFatorMulLINO.Checked = True Then txtFatorMulLINO.Text = 1
        If radioFatorAdiLINO.Checked = True Then txtFatorMulLINO.Text = 0
        If radioFatorSubLINO.Checked = True Then txtFatorMulLINO.Text = 0
    End Sub

End Class
