' Event handlers for a configuration form. They cover the reference-type combo, the high and low
' limit spinners, two key filters for numeric text and the linearization grid dgViewLin, whose
' column 0 labels a point while columns 1 and 2 hold its input and output values. Each grid edit
' passes through CellValueChanged, which range-checks the value and rounds it. Any code that
' writes a cell, such as the move, insert, delete and sort buttons, goes through the same check.
' Those buttons first copy every row into fdgvAuxLin and then write from that copy, so they never
' read a row they have already overwritten. Sorting goes through a temporary DAO table, LIN_Temp,
' in gdbTrab.
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data


Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form


#Region "Eventos do form" 'Eventos do formulário geral. #######################################################################

    ''' <summary>
    ''' Enables the two limit spinners only for reference index 1. It then compares both combos with
    ''' the RTTYP value stored for the current equipment and marks the document as changed when they
    ''' differ.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged

        ' Parâmetro de Referência
        If cmbTRReferencia.SelectedIndex = 1 Then 'Field
            Me.nUpDwnLHigh.Enabled = True
            Me.nUpDwnLLow.Enabled = True
        Else
            Me.nUpDwnLHigh.Enabled = False
            Me.nUpDwnLLow.Enabled = False
        End If
        Dim TRFaixa As Integer = 0
        Dim TRRef As Integer = 0
        Dim intComm As Integer
        Dim intIdComm As Integer = 0
        Dim strNomeEmp As String = ""
        ' strNomeEmp, as filled by this call, prefixes the config table name, so a name X gives
        ' the table [X_Config].
        Call Sub_GetIDandNomeEqui(intIdComm, strNomeEmp)
        Dim strSearch As String = "SELECT * FROM [" & strNomeEmp & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        intComm = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSearch, "Mnemonico"))
        ' The comparison runs only while the combo has focus, so selections set by code while it
        ' lacks focus never mark the document as changed.
        If cmbTRReferencia.Focused = True Then
            ' RTTYP packs both combos: the range index is the high bit and the reference index is
            ' the low bit. For example, 2 gives TRFaixa 1 and TRRef 0, and 3 gives 1 and 1. Values
            ' outside 0 to 3 leave both at 0.
            If intComm = 0 Then 'Sem definição
                TRFaixa = 0
                TRRef = 0
            ElseIf intComm = 1 Then
                TRFaixa = 0
                TRRef = 1
            ElseIf intComm = 2 Then
                TRFaixa = 1
                TRRef = 0
            ElseIf intComm = 3 Then
                TRFaixa = 1
                TRRef = 1
            End If
            If TRFaixa <> cmbTRFaixa.SelectedIndex Or TRRef <> cmbTRReferencia.SelectedIndex Then
                ' A difference is flagged only when a file has been opened or saved, so a fresh
                ' unsaved session is not marked.
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged
        ' The value is checked against ±30000 after every change. The message text is chosen by
        ' adding the language offset to base index 225.
        Dim singResult As Single = Convert.ToSingle(Me.nUpDwnLHigh.Value)

        If singResult > 30000 Or singResult < -30000 Then
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            ' Setting Value raises ValueChanged again. The second pass sees 0, which is inside
            ' ±30000, so no second message appears.
            Me.nUpDwnLHigh.Value = 0
        End If
    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLLow.ValueChanged
        Dim singResult As Single = Convert.ToSingle(Me.nUpDwnLLow.Value)

        ' For sensor type index 8 the spinner's minimum is lowered to -200. This happens on every
        ' value change, not when the sensor changes.
        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            Me.nUpDwnLLow.Minimum = New Decimal(-200)
        End If

        If singResult > 30000 Or singResult < -30000 Then
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            ' An out-of-range low limit falls back to the indicator minimum rather than to 0,
            ' unlike the high limit.
            Me.nUpDwnLLow.Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' The empty handlers below keep their event hookups but add no behaviour.
    ''' </summary>
    Private Sub frmI210_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub

    Private Sub dgViewLin_CellValueChanged1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' This variant checks columns 2 and above against per-row bounds taken from cells 3 and 4
        ' of the same row, instead of the fixed ±30000.
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            dgViewLin.Refresh()
            Dim intCasasDecimais As Integer = Me.cmbPontoDecimal.SelectedIndex
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                Dim CurrVal As Single = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) 'Armazena o valor do item selecionado para uso posterior
                Dim LowVal As Single = CSng(dgViewLin.Rows(e.RowIndex).Cells(3).Value) 'Armazena o valor abaixo do qual a variável não pode ficar
                Dim HighVal As Single = CSng(dgViewLin.Rows(e.RowIndex).Cells(4).Value) 'Armazena o valor acima do qual a variável não pode ficar
                If CurrVal > HighVal Or CurrVal < LowVal Then 'Se estiver fora do permitido, avisa e apaga a entrada.
                    ' fblnCameFromAjustaMaxMinLin silences the warning while limits are being
                    ' adjusted from code, but the cell is still reset to 0.
                    If Me.fblnCameFromAjustaMaxMinLin = False Then
                        MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                    End If
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0

                Else
                    ' The number of decimals is the index of cmbPontoDecimal, so index 2 turns
                    ' 12.3456 into 12.35.
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Round(CurrVal, intCasasDecimais)

                End If

            Else
                MsgBox("Valor não válido.", MsgBoxStyle.Critical) 'Só gera um evento na entrada de dados inválidos
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub

    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Sp As Short
        Dim KeyAsc As Short
        ' Asc takes the first character of the UI culture's currency decimal separator. Only that
        ' one character is allowed besides digits.
        Dim strSymbol As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        Sp = Asc(strSymbol)
        KeyAsc = Asc(e.KeyChar)
        ' Keeps backspace (8), the separator and digits 48 to 57; any other key is cancelled by
        ' setting KeyChar to character 0, with a beep. For example, '5' (53) passes and 'a' (97)
        ' is dropped.
        If (KeyAsc <> 8) And (KeyAsc <> Sp) Then
            If (KeyAsc <= 47 Or KeyAsc >= 58) Then
                e.KeyChar = ChrW(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same filter as txtTotSP_Al1_KeyPress, for the second set point.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Sp As Short
        Dim KeyAsc As Short
        Dim strSymbol As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        Sp = Asc(strSymbol)
        KeyAsc = Asc(e.KeyChar)
        If (KeyAsc <> 8) And (KeyAsc <> Sp) Then
            If (KeyAsc <= 47 Or KeyAsc >= 58) Then
                e.KeyChar = ChrW(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdLimparTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Runs for every value column (1 and up) of any data row. Row -1 is the header and column
        ' 0 is the point label.
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLin.Refresh()
            Dim intCasasDecimais As Integer = Me.cmbPontoDecimal.SelectedIndex
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                Dim CurrVal As Single = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) 'Armazena o valor do item selecionado para uso posterior
                Dim LowVal As Single = 0
                Dim HighVal As Single = 0

                ' Both branches currently apply the same ±30000 bounds, so input and output
                ' columns are checked alike.
                If e.ColumnIndex = 1 Then
                    LowVal = -30000     'Armazena o valor abaixo do qual a variável não pode ficar
                    HighVal = 30000     'Armazena o valor acima do qual a variável não pode ficar

                Else
                    LowVal = -30000     'Armazena o valor abaixo do qual a variável não pode ficar
                    HighVal = 30000     'Armazena o valor acima do qual a variável não pode ficar

                End If

                If CurrVal > HighVal Or CurrVal < LowVal Then 'Se estiver fora do permitido, avisa e apaga a entrada.
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                    ' Writing 0 raises this event again. Since 0 is inside the bounds, the second
                    ' pass neither warns nor changes anything.
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    ' Writing back to the cell raises CellValueChanged again. The rounded value is
                    ' already inside ±30000, so the second pass only rounds it again and shows no
                    ' message.
                    ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                    If Not Object.Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Round(CurrVal, intCasasDecimais)) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Round(CurrVal, intCasasDecimais)
                End If

            Else
                ' A non-numeric entry is replaced by 0 and the cell is selected so the user sees
                ' which value was rejected.
                MsgBox("Valor não válido.", MsgBoxStyle.Critical) 'Só gera um evento na entrada de dados inválidos
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If

        End If
    End Sub

    ' Movimentação de linhas dos pontos de linearização *

    Private Sub cmd_MoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim dgvAuxLin As DataGridView
        Dim counter As Integer
        Try
            ' The move works on the row of the current cell. The column is read but does not
            ' affect the result.
            intRowIdx = dgViewLin.CurrentCellAddress.Y
            intColIdx = dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(intRowIdx).Selected = True
            ' The top row cannot move up, and -1 means there is no current cell.
            If (intRowIdx = 0) Or (intRowIdx = -1) Then
                Exit Sub
            End If
            Application.UseWaitCursor = True

            ' Realiza movimento de valores
            dgvAuxLin = New DataGridView
            For counter = 0 To dgViewLin.Rows.Count - 1
                ' Copy every row first so the swap below reads the old values of both rows.
                ' fdgvAuxLin must already hold at least one entry per grid row. CSng keeps the
                ' decimals of each point, so 12.6 stays 12.6.
                fdgvAuxLin(counter).sintLinIn = CSng(dgViewLin.Rows(counter).Cells(1).Value)
                fdgvAuxLin(counter).sintLinOut = CSng(dgViewLin.Rows(counter).Cells(2).Value)
            Next

            ' Only columns 1 and 2 are swapped, so the point labels in column 0 stay in place
            ' while their values trade rows. For example, with row 3 current, rows 2 and 3
            ' exchange values. Each write re-runs CellValueChanged, which rounds the values again.
            dgViewLin.Rows(intRowIdx - 1).Cells(1).Value = fdgvAuxLin(intRowIdx).sintLinIn
            dgViewLin.Rows(intRowIdx - 1).Cells(2).Value = fdgvAuxLin(intRowIdx).sintLinOut
            dgViewLin.Rows(intRowIdx).Cells(1).Value = fdgvAuxLin(intRowIdx - 1).sintLinIn
            dgViewLin.Rows(intRowIdx).Cells(2).Value = fdgvAuxLin(intRowIdx - 1).sintLinOut

            ' The current cell follows the moved values, so repeated clicks keep moving the same
            ' pair upward.
            dgViewLin.CurrentCell = dgViewLin.Rows(intRowIdx - 1).Cells(0)
            dgViewLin.Rows(intRowIdx - 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Errors clear the wait cursor before showing the generic message, so the cursor is
            ' restored on both paths.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub cmd_MoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim dgvAuxLin As DataGridView
        Dim counter As Integer
        Try
            intRowIdx = dgViewLin.CurrentCellAddress.Y
            intColIdx = dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(intRowIdx).Selected = True
            ' Row index 19 is treated as the bottom row, where a downward move is refused.
            If (intRowIdx = 19) Or (intRowIdx = -1) Then
                Exit Sub
            End If
            Application.UseWaitCursor = True
            ' Realiza movimento de valores
            dgvAuxLin = New DataGridView
            For counter = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(counter).sintLinIn = CSng(dgViewLin.Rows(counter).Cells(1).Value)
                fdgvAuxLin(counter).sintLinOut = CSng(dgViewLin.Rows(counter).Cells(2).Value)
            Next

            ' Mirror of the upward swap: the current row's values go to the row below and the
            ' cursor follows them.
            dgViewLin.Rows(intRowIdx + 1).Cells(1).Value = fdgvAuxLin(intRowIdx).sintLinIn
            dgViewLin.Rows(intRowIdx + 1).Cells(2).Value = fdgvAuxLin(intRowIdx).sintLinOut
            dgViewLin.Rows(intRowIdx).Cells(1).Value = fdgvAuxLin(intRowIdx + 1).sintLinIn
            dgViewLin.Rows(intRowIdx).Cells(2).Value = fdgvAuxLin(intRowIdx + 1).sintLinOut

            dgViewLin.CurrentCell = dgViewLin.Rows(intRowIdx + 1).Cells(0)
            dgViewLin.Rows(intRowIdx + 1).Selected = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub cmdAddLineDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDown.Click
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim dgvAuxLin As DataGridView
        Dim counter As Integer, zeroCnt As Integer
        Try
            intRowIdx = dgViewLin.CurrentCellAddress.Y
            intColIdx = dgViewLin.CurrentCellAddress.X
            ' Asks for confirmation first, because the shift discards the values in the last row.
            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Application.UseWaitCursor = True
            dgvAuxLin = New DataGridView
            For counter = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(counter).sintLinIn = CSng(dgViewLin.Rows(counter).Cells(1).Value)
                fdgvAuxLin(counter).sintLinOut = CSng(dgViewLin.Rows(counter).Cells(2).Value)
            Next

            ' Rows above the current one are untouched. The current row becomes 0/0, and each
            ' later row takes the old values of the row above it from the copy. For example, with
            ' row 2 current in a 20-row grid, row 3 receives old row 2 and old row 19 is dropped.
            For zeroCnt = 0 To dgViewLin.Rows.Count - 1
                If zeroCnt >= intRowIdx Then
                    If zeroCnt = intRowIdx Then
                        dgViewLin.Rows(zeroCnt).Cells(1).Value = 0
                        dgViewLin.Rows(zeroCnt).Cells(2).Value = 0
                    ElseIf zeroCnt > intRowIdx Then
                        dgViewLin.Rows(zeroCnt).Cells(1).Value = fdgvAuxLin(zeroCnt - 1).sintLinIn
                        dgViewLin.Rows(zeroCnt).Cells(2).Value = fdgvAuxLin(zeroCnt - 1).sintLinOut
                    End If
                End If
            Next
            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub cmdDelLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLine.Click
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim dgvAuxLin As DataGridView
        Dim counter As Integer, zeroCnt As Integer

        Try
            intRowIdx = dgViewLin.CurrentCellAddress.Y
            intColIdx = dgViewLin.CurrentCellAddress.X
            ' The delete asks for confirmation before it overwrites any row.
            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Application.UseWaitCursor = True
            dgvAuxLin = New DataGridView
            For counter = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(counter).sintLinIn = CSng(dgViewLin.Rows(counter).Cells(1).Value)
                fdgvAuxLin(counter).sintLinOut = CSng(dgViewLin.Rows(counter).Cells(2).Value)
            Next


            ' From the current row down, each row takes the old values of the next row, which
            ' closes the gap. For example, deleting row 2 moves old row 3 into row 2, old row 4
            ' into row 3, and so on. Rows above are left as they were.
            For zeroCnt = 0 To dgViewLin.Rows.Count - 1
                If zeroCnt >= intRowIdx Then
                    dgViewLin.Rows(zeroCnt).Cells(1).Value = fdgvAuxLin(zeroCnt + 1).sintLinIn
                    dgViewLin.Rows(zeroCnt).Cells(2).Value = fdgvAuxLin(zeroCnt + 1).sintLinOut
                ElseIf zeroCnt < intRowIdx Then

                End If
            Next
            Application.UseWaitCursor = False


        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Sorts the first N points by input value, keeping each output paired with its input. The
    ''' pairs are written to LIN_Temp, read back with ORDER BY LININ ASC, and copied over the same
    ''' rows from the top.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLININ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Dim tdf As DAO.TableDef
        Dim fld1 As DAO.Field
        Dim rs1 As DAO.Recordset
        Dim strSQL As String, sintINVAL As Integer
        Dim counter As Integer, counter2 As Integer


        Try
            sintINVAL = 20
            Try
                ' The entered point count is turned into the last zero-based row, so entering 15
                ' sorts rows 0 to 14 and leaves later rows as they are. Entering 0 gives -1:
                ' nothing is inserted, the query returns no rows and the grid is unchanged. Text
                ' that CInt cannot convert ends the operation with a message.
                sintINVAL = CInt(InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15))
                sintINVAL = sintINVAL - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True
            ' Deleta tabela de ordenação *
            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria tabela de ordenação *
            tdf = New DAO.TableDef()
            ' The table is deleted and built again on each run, so no points from an earlier sort
            ' remain in it.
            tdf.Name = "LIN_Temp"

            '@ Define Campos
            fld1 = New DAO.Field()
            fld1.Name = "LININ"
            ' dbSingle is a 4-byte floating-point field. The ±30000 range accepted by the grid
            ' fits inside it, decimals included.
            fld1.Type = DAO.DataTypeEnum.dbSingle
            fld1.Size = 4
            tdf.Fields.Append(fld1)

            fld1 = New DAO.Field()
            fld1.Name = "LINOUT"
            fld1.Type = DAO.DataTypeEnum.dbSingle
            fld1.Size = 4
            tdf.Fields.Append(fld1)

            'Cria a tabela
            gdbTrab.TableDefs.Append(tdf)

            '@ Insere os pontos de linearização
            rs1 = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Each point becomes one record with its LININ and LINOUT, so an output value moves
            ' together with its input value when sorted. Points with equal inputs have no fixed
            ' order after sorting.
            For counter = 0 To sintINVAL
                rs1.AddNew()
                rs1.Fields("LININ").Value = dgViewLin.Rows(counter).Cells(1).Value
                rs1.Fields("LINOUT").Value = dgViewLin.Rows(counter).Cells(2).Value
                rs1.Update()
            Next
            rs1.Close()
            ' Clearing the reference after Close keeps the error handler from closing this
            ' recordset a second time if reopening it fails.
            rs1 = Nothing

            ' Insere pontos de linearização em ordem crescente *
            strSQL = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"
            rs1 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rs1.EOF = False Then
                counter2 = 0
                While rs1.EOF = False
                    ' Rows are refilled from the top in sorted order. Each write re-runs
                    ' CellValueChanged, which rounds the values to the current decimals.
                    dgViewLin.Rows(counter2).Cells(1).Value = rs1.Fields("LININ").Value
                    dgViewLin.Rows(counter2).Cells(2).Value = rs1.Fields("LINOUT").Value
                    rs1.MoveNext()
                    counter2 = counter2 + 1
                End While
            End If

            rs1.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            ' The recordset may still be open when an error is thrown, for example when the point
            ' count exceeds the grid's rows, so it is closed here.
            If rs1 IsNot Nothing Then rs1.Close()
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Same procedure as the ascending sort, but it reads LIN_Temp back with ORDER BY LININ DESC,
    ''' so the first N rows end up in descending input order.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLININ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Dim tdf As DAO.TableDef
        Dim fld1 As DAO.Field
        Dim rs1 As DAO.Recordset
        Dim strSQL As String, sintINVAL As Integer
        Dim counter As Integer, counter2 As Integer
        Try
            sintINVAL = 20
            Try
                ' As in the ascending sort, the entered count minus one is the last row included.
                ' For example, 10 sorts rows 0 to 9.
                sintINVAL = CInt(InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15))
                sintINVAL = sintINVAL - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True
            ' Deleta tabela de ordenação *
            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Cria tabela de ordenação *
            tdf = New DAO.TableDef()
            tdf.Name = "LIN_Temp"

            '@ Define Campos
            fld1 = New DAO.Field()
            fld1.Name = "LININ"
            fld1.Type = DAO.DataTypeEnum.dbSingle
            fld1.Size = 4
            tdf.Fields.Append(fld1)

            fld1 = New DAO.Field()
            fld1.Name = "LINOUT"
            fld1.Type = DAO.DataTypeEnum.dbSingle
            fld1.Size = 4
            tdf.Fields.Append(fld1)

            'Cria a tabela
            gdbTrab.TableDefs.Append(tdf)

            '@ Insere os pontos de linearização
            rs1 = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)
            For counter = 0 To sintINVAL
                rs1.AddNew()
                rs1.Fields("LININ").Value = dgViewLin.Rows(counter).Cells(1).Value
                rs1.Fields("LINOUT").Value = dgViewLin.Rows(counter).Cells(2).Value
                rs1.Update()
            Next
            rs1.Close()
            rs1 = Nothing

            ' Insere pontos de linearização em ordem decrescente *
            strSQL = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"
            ' The largest input ends up in row 0, and its output value moves with it.
            rs1 = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rs1.EOF = False Then
                counter2 = 0
                While rs1.EOF = False
                    dgViewLin.Rows(counter2).Cells(1).Value = rs1.Fields("LININ").Value
                    dgViewLin.Rows(counter2).Cells(2).Value = rs1.Fields("LINOUT").Value
                    rs1.MoveNext()
                    counter2 = counter2 + 1
                End While
            End If

            rs1.Close()

            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            If rs1 IsNot Nothing Then rs1.Close()
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region 'Fim dos Eventos do formulário geral. #############################################################################


#Region "Componentes do Form"

#End Region 'Componentes do Form ###########################################################################################


End Class
