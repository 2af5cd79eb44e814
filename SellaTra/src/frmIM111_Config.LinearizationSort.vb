Partial Public Class frmIM111_Config
    Inherits System.Windows.Forms.Form

    ' Essa estrutura foi declarada publica
    Public Structure LinAux
        Dim sintLinIn As Integer
        Dim sintLinOut As Integer
    End Structure

    ''' <summary>
    ''' Sorts the leading rows of the table by output value, highest first, through a temporary DAO
    ''' table in gdbTrab.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLINOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINOUT.Click

        Dim Field As DAO.Field
        Dim rstLTemp As DAO.Recordset
        Dim LSql As String
        Dim tdfNSVTemp As DAO.TableDef
        Dim i As Integer
        Dim j As Integer
        Dim sintNSVTotal As Integer = 20

        Try
            Try
                sintNSVTotal = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)
                ' The entered count is made a zero-based last index, so entering 15 sorts rows 0
                ' to 14. A cancelled or non-numeric entry fails the Integer conversion and leaves
                ' through the inner handler before the wait cursor is set.
                sintNSVTotal = sintNSVTotal - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' Deletando tabela temporária, se existir
            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")
            ' Criando a tabela temporária
            tdfNSVTemp = New DAO.TableDef
            tdfNSVTemp.Name = "LIN_Temp"
            Field = New DAO.Field
            Field.Name = "LININ"
            ' dbDouble is an 8-byte field, so fractional grid values keep their precision through
            ' the sort.
            Field.Type = DAO.DataTypeEnum.dbDouble
            Field.Size = 8
            tdfNSVTemp.Fields.Append(Field)
            Field = New DAO.Field
            Field.Name = "LINOUT"
            Field.Type = DAO.DataTypeEnum.dbDouble
            Field.Size = 8
            tdfNSVTemp.Fields.Append(Field)
            ' Appending fails if LIN_Temp already exists, which is why the table is deleted first.
            gdbTrab.TableDefs.Append(tdfNSVTemp)
            ' Abrindo a tabela temporaria
            rstLTemp = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Preenchendo a tabela temporaria
            For i = 0 To sintNSVTotal
                ' Carregando o buffer
                rstLTemp.AddNew()
                ' Column 1 holds the input value and column 2 the output value. A count larger
                ' than the grid makes Rows(i) throw before any row is written back.
                rstLTemp.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                rstLTemp.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                Call rstLTemp.Update(1, False)
            Next i
            ' Fechando a tabela
            rstLTemp.Close()

            ' Only the first rows up to the chosen point are copied, sorted and written back, so
            ' later rows keep their places.
            LSql = "SELECT * FROM LIN_Temp ORDER BY LINOUT DESC ;"
            rstLTemp = gdbTrab.OpenRecordset(LSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Carregando os valores da tabela e apresantando no  Datagridview
            If rstLTemp.EOF = False Then
                j = 0
                Do While rstLTemp.EOF = False
                    dgViewLin.Rows(j).Cells(1).Value = rstLTemp.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rstLTemp.Fields("LINOUT").Value
                    Call rstLTemp.MoveNext()
                    j += 1
                Loop
            End If
            rstLTemp.Close()

            Application.UseWaitCursor = False

        Catch erro As Exception
            Application.UseWaitCursor = False
            Sub_FechaRecordset(rstLTemp)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdLinAnaGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinAnaGrafico.Click
        ' Opens the chart modally, so this form waits until it closes.
        frmIM111_RepGrafLin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applies the typed factor to the input column of the table.
    ''' </summary>
    Private Sub cmdFatorMulLINI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINI.Click
        Dim i As Byte
        Dim varEntrada As Single

        ' Verificação de informação no campo de digitação
        If IsNumeric(txtFatorMulLINI.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            ' A non-numeric entry is replaced by 1 and nothing is changed.
            txtFatorMulLINI.Text = 1
            Exit Sub
        End If

        ' Se as informações estão  corretas faz o calculo.
        Try
            ' Iniciando o calculo do fator multiplicador.
            For i = 1 To dgViewLin.Rows.Count
                varEntrada = dgViewLin.Rows(i - 1).Cells(1).Value
                ' Faz o rateio usando multiplicação.
                If radioFatorMulLINI.Checked = True Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = varEntrada * Val(txtFatorMulLINI.Text)
                End If

                ' Faz o rateio usando adição.
                If radioFatorAdiLINI.Checked = True And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = varEntrada + Val(txtFatorMulLINI.Text)
                End If

                ' Faz o rateio usando subtração.
                If radioFatorSubLINI.Checked = True And dgViewLin.Rows(i - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(i - 1).Cells(1).Value = varEntrada - Val(txtFatorMulLINI.Text)
                End If
            Next
        Catch ex As Exception
            ' An exception stops the loop, and rows already changed keep their new values.
            MessageBox.Show(ex.Message)
        End Try
        ' The box is then reset to the neutral value of the chosen operation, 1 for multiply and 0
        ' for add or subtract, so a second click leaves the table unchanged.
        dgViewLin.Update()

        ' Se a ação não for muito eficaz resete o campo do formulário.
        If radioFatorMulLINI.Checked = True Then txtFatorMulLINI.Text = 1
        If radioFatorAdiLINI.Checked = True Then txtFatorMulLINI.Text = 0
        If radioFatorSubLINI.Checked = True Then txtFatorMulLINI.Text = 0
    End Sub

    ''' <summary>
    ''' Applies the typed factor to the output column of the table.
    ''' </summary>
    Private Sub cmdFatorMulLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulLINO.Click
        Dim j As Byte
        Dim varEntrada As Single

        ' Verificação de informação no campo de digitação.
        If IsNumeric(txtFatorMulLINO.Text) = False Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation)
            txtFatorMulLINO.Text = 1
            Exit Sub
        End If

        ' Inica o calculo do rateio.
        Try
            For j = 1 To dgViewLin.Rows.Count
                varEntrada = dgViewLin.Rows(j - 1).Cells(2).Value

                ' Faz o rateio usando multiplicação.
                If radioFatorMulLINO.Checked = True Then
                    dgViewLin.Rows(j - 1).Cells(2).Value = varEntrada * Val(txtFatorMulLINO.Text)
                End If

                ' Faz o rateio usando adição.
                If radioFatorAdiLINO.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(j - 1).Cells(2).Value = varEntrada + Val(txtFatorMulLINO.Text)
                End If

                ' Faz o rateio usando subtração.
                If radioFatorSubLINO.Checked = True And dgViewLin.Rows(j - 1).Cells(1).Value > 0 Then
                    dgViewLin.Rows(j - 1).Cells(2).Value = varEntrada - Val(txtFatorMulLINO.Text)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        dgViewLin.Update()
        ' Se a ação não for muito eficaz resete o campo do formulário.
        If radioFatorMulLINO.Checked = True Then txtFatorMulLINO.Text = 1
        If radioFatorAdiLINO.Checked = True Then txtFatorMulLINO.Text = 0
        If radioFatorSubLINO.Checked = True Then txtFatorMulLINO.Text = 0
    End Sub
End Class
