' Lets the user reorder, scale or shift the point pairs of the dgViewLin grid, where column 1
' holds the input value and column 2 the output value of each point. The two sort handlers copy
' the first N rows into a scratch DAO table LIN_Temp in gdbTrab, read them back ordered by LINOUT,
' and write them over the same grid rows so each input stays with its output. The factor handlers
' change one column in place using the number typed in their text box and the checked radio
' button, then reset that box.
Imports DAO

Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two Single fields, one linearization point as an input/output pair.
    ''' </summary>
    Public Structure LinAux
        Dim sintLinIn As Single
        Dim sintLinOut As Single
    End Structure

#Region " ORDENAÇÃO POR VALOR (LIN_XS)"
    ''' <summary>
    ''' Sorts the first N points by output value, ascending; rows after row N are left as they were.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click

        Dim sping As Integer
        Dim pintLinha As Integer
        Dim Rst As Recordset
        Dim pstrSql As String
        Dim Prop As Field
        Dim NewTableDef As DAO.TableDef

        Try

            ' ORDENAÇÃO CRESCENTE VALOR DE SAÍDA 
            sping = 20
            Try
                ' InputBox returns text that is converted implicitly to Integer; Cancel returns an
                ' empty string, the conversion throws, and the handler stops before touching the
                ' database or the grid. The user types a count, so subtracting one gives the last
                ' zero-based row: entering 15 gives sping = 14.
                sping = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)
                sping = sping - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return
            End Try

            Application.UseWaitCursor = True

            ' Runs before LIN_Temp is defined again, since appending a TableDef whose name already
            ' exists in the database fails in DAO.
            Mod_DataBase.ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            'Criação propriedades da tabela Temp
            NewTableDef = New TableDefClass()
            NewTableDef.Name = "LIN_Temp"


            Prop = New FieldClass
            Prop.Name = "LININ"
            ' dbSingle is a 4-byte floating-point field, so the decimals of each point are kept.
            Prop.Type = DataTypeEnum.dbSingle
            Prop.Size = 4
            NewTableDef.Fields.Append(Prop)

            Prop = New FieldClass
            Prop.Name = "LINOUT"
            Prop.Type = DataTypeEnum.dbSingle
            Prop.Size = 4
            NewTableDef.Fields.Append(Prop)

            ' The table exists in gdbTrab only from this point, so it must come before the
            ' recordset is opened on it.
            gdbTrab.TableDefs.Append(NewTableDef)

            'Adicionar dados na tabela criada
            Rst = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            ' With 15 entered this copies rows 0 to 14; a count above the grid's row count makes
            ' Rows() throw, which lands in the outer Catch.
            For pintLinha = 0 To sping

                Rst.AddNew()
                Rst("LININ").Value = dgViewLin.Rows(pintLinha).Cells(1).Value
                Rst("LINOUT").Value = dgViewLin.Rows(pintLinha).Cells(2).Value
                Rst.Update()

            Next

            Rst.Close()

            'SQL Query que retorna ordenação crescente da coluna LINOUT
            pstrSql = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"

            ' Sorting on LINOUT alone while reading both fields per record keeps each LININ paired
            ' with its own LINOUT.
            Rst = gdbTrab.OpenRecordset(pstrSql, RecordsetTypeEnum.dbOpenDynaset)

            'Preencher grid
            If Not Rst.EOF Then
                pintLinha = 0
                ' The query returns exactly the rows inserted above, so the write-back covers rows
                ' 0 to sping and no others.
                While Not Rst.EOF
                    dgViewLin.Rows(pintLinha).Cells(1).Value = Rst("LININ").Value
                    dgViewLin.Rows(pintLinha).Cells(2).Value = Rst("LINOUT").Value
                    Rst.MoveNext()
                    pintLinha = pintLinha + 1
                End While
            End If



            Rst.Close()
            Application.UseWaitCursor = False

        Catch ex As Exception
            ' The wait cursor is cleared on failure too, otherwise it would stay on after the
            ' message.
            Application.UseWaitCursor = False
            Sub_FechaRecordset(Rst)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Same pipeline as the ascending handler, with the query ordered DESC, so the largest output
    ''' value ends up in row 0.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLINO_XS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click

        Dim sping As Integer = 20
        Dim pintLinha As Integer
        Dim Rst As Recordset
        Dim pstrSql As String
        Dim Prop As Field
        Dim NewTableDef As DAO.TableDef

        Try
            Try
                ' The initial 20 is always replaced here or the handler returns, so the entered
                ' count alone decides how many rows are sorted.
                sping = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                sping = sping - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return
            End Try

            Application.UseWaitCursor = True

            Mod_DataBase.ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            'Criação propriedades da tabela Temp
            NewTableDef = New TableDefClass()
            NewTableDef.Name = "LIN_Temp"

            Prop = New FieldClass
            Prop.Name = "LININ"
            Prop.Type = DataTypeEnum.dbSingle
            Prop.Size = 4
            NewTableDef.Fields.Append(Prop)

            Prop = New FieldClass
            Prop.Name = "LINOUT"
            Prop.Type = DataTypeEnum.dbSingle
            Prop.Size = 4
            NewTableDef.Fields.Append(Prop)

            gdbTrab.TableDefs.Append(NewTableDef)

            'Adicionar dados na tabela criada
            Rst = gdbTrab.OpenRecordset("LIN_Temp", RecordsetTypeEnum.dbOpenDynaset)

            For pintLinha = 0 To sping

                Rst.AddNew()
                Rst("LININ").Value = dgViewLin.Rows(pintLinha).Cells(1).Value
                Rst("LINOUT").Value = dgViewLin.Rows(pintLinha).Cells(2).Value
                Rst.Update()

            Next

            Rst.Close()

            'SQL Query que retorna ordenação decrescente da coluna LINOUT
            pstrSql = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"

            Rst = gdbTrab.OpenRecordset(pstrSql, RecordsetTypeEnum.dbOpenDynaset)

            'Preencher grid
            If Not Rst.EOF Then
                pintLinha = 0
                While Not Rst.EOF
                    dgViewLin.Rows(pintLinha).Cells(1).Value = Rst("LININ").Value
                    dgViewLin.Rows(pintLinha).Cells(2).Value = Rst("LINOUT").Value
                    Rst.MoveNext()
                    pintLinha = pintLinha + 1
                End While
            End If

            Rst.Close()
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            Sub_FechaRecordset(Rst)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try
    End Sub

#End Region

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS2.CheckedChanged

    End Sub

    Private Sub chkHabVS1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabVS1.CheckedChanged

    End Sub

    Private Sub cmdLinAnaGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        ' Opens the chart form modally, so this form waits until it is closed.
        frmXM112_RepGrafLin.ShowDialog()
    End Sub

#Region "[PARA FORM frmCFCI_Config]"

    ''' <summary>
    ''' Applies the number in txtFatorMulLINI to the input column (cell 1): multiply changes every
    ''' row, while add and subtract change only rows whose input is above zero.
    ''' </summary>
    Private Sub cmdFatorMulLINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINI.Click
        '--------------------------------------------------------------
        'Analisa a correção ou multiplicação da LINEARIZAÇÃO DE ENTRADA
        '--------------------------------------------------------------

        Dim pintLin As Byte       'Varre entre as linhas do dgView
        Dim psinLININ As Single

        ' A non-numeric entry resets the box to 1 and leaves the grid untouched.
        If Not IsNumeric(txtFatorMulLINI.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINI.Text = 1
            Exit Sub
        End If

        Try
            ' The counter runs from 1 to the row count and each row is addressed as pintLin - 1.
            For pintLin = 1 To dgViewLin.Rows.Count
                'para cada linha
                psinLININ = dgViewLin.Rows(pintLin - 1).Cells(1).Value

                ' The cell is read into a Single first, so the product uses Single precision on
                ' the grid side: 3.5 with factor 2 gives 7.
                If radioFatorMulLINI.Checked = True Then
                    ' CDbl reads the text with the system's decimal separator, the same way IsNumeric
                    ' checked it.
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value = psinLININ * CDbl(txtFatorMulLINI.Text)
                End If

                ' The test uses the cell's current value, so rows at zero or below keep their
                ' value under add or subtract.
                If (radioFatorAdiLINI.Checked = True And
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value > 0) Then
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value = psinLININ + CDbl(txtFatorMulLINI.Text)
                End If

                If (radioFatorSubLINI.Checked = True And
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value > 0) Then
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value = psinLININ - CDbl(txtFatorMulLINI.Text)
                End If
            Next pintLin
        Catch Exc As Exception
            ' Rows changed before an exception keep their new values; only the message is shown.
            MessageBox.Show(Exc.Message)
        End Try

        dgViewLin.Update()

        'Retorna ao valor original
        If radioFatorMulLINI.Checked = True Then txtFatorMulLINI.Text = 1
        If radioFatorAdiLINI.Checked = True Then txtFatorMulLINI.Text = 0
        If radioFatorSubLINI.Checked = True Then txtFatorMulLINI.Text = 0
    End Sub

    ''' <summary>
    ''' Same steps as the input handler, applied to the output column (cell 2) with the value from
    ''' txtFatorMulLINO.
    ''' </summary>
    Private Sub cmdFatorMulLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINO.Click
        '---------------------------------------------------------------
        'Analisa a correção ou multiplicação da LINEARIZAÇÃO DE SAÍDA
        '---------------------------------------------------------------

        Dim pintLin As Byte       'Varre entre as linhas do dgView
        Dim psinLINOUT As Single

        If Not IsNumeric(txtFatorMulLINO.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINO.Text = 1
            Exit Sub
        End If

        Try
            For pintLin = 1 To dgViewLin.Rows.Count
                'para cada linha

                psinLINOUT = dgViewLin.Rows(pintLin - 1).Cells(2).Value

                If radioFatorMulLINO.Checked = True Then
                    dgViewLin.Rows(pintLin - 1).Cells(2).Value = psinLINOUT * CDbl(txtFatorMulLINO.Text)
                End If

                ' Add and subtract here are gated on the input column (cell 1) being above zero,
                ' while the result is written to cell 2: with input 0, output 4 and add 1, the row
                ' stays at 4.
                If (radioFatorAdiLINO.Checked = True And
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value > 0) Then
                    dgViewLin.Rows(pintLin - 1).Cells(2).Value = psinLINOUT + CDbl(txtFatorMulLINO.Text)
                End If

                If (radioFatorSubLINO.Checked = True And
                    dgViewLin.Rows(pintLin - 1).Cells(1).Value > 0) Then
                    dgViewLin.Rows(pintLin - 1).Cells(2).Value = psinLINOUT - CDbl(txtFatorMulLINO.Text)
                End If

            Next pintLin
        Catch Exc As Exception
            MessageBox.Show(Exc.Message)
        End Try

        ' Runs after the loop whether it finished or stopped on an exception.
        dgViewLin.Update()

        'Retorna ao valor original
        If radioFatorMulLINO.Checked = True Then txtFatorMulLINO.Text = 1
        If radioFatorAdiLINO.Checked = True Then txtFatorMulLINO.Text = 0
        If radioFatorSubLINO.Checked = True Then txtFatorMulLINO.Text = 0
    End Sub

#End Region


End Class
