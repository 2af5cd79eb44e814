' Edits the linearization table in the dgViewLin grid and validates a few numeric inputs of the
' configuration form. Columns 1 and 2 of the grid hold each point's input/output pair, and column
' 0 supplies the point name used in error messages. The move, insert and delete buttons first copy
' columns 1 and 2 of every row into the shared fdgvAuxLin array, then write shifted values back.
' Each of those writes passes through the CellValueChanged handler, which rejects non-numeric or
' out-of-range entries and rounds to the decimal places chosen in cmbPontoDecimal. The sort
' buttons send the pairs through a temporary LIN_Temp table in gdbTrab and let a SQL ORDER BY set
' the new row order.
Partial Public Class frmIM111_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the lower-limit control against a fixed ±30000 range and puts the indicator minimum
    ''' back in place of any value outside it.
    ''' </summary>
    Private Sub nUpDwnLLow_ValueChanged(sender As Object, e As EventArgs) Handles nUpDwnLLow.ValueChanged
        Dim fsngValAux As Single

        fsngValAux = CSng(nUpDwnLLow.Value)

        ' For the sensor entry at list index 8, the control's Minimum is set to -200 so the
        ' control accepts values down to -200.
        If Me.cmbTipoSensor.SelectedIndex = 8 Then
            'engenharia em Celsius (foi necessario isso somente para o tipo de sensor J, pois vai ate -210 graus C
            '29/09/2017 (criado juntamente com a mudanca para colocar sensor tipo N e J com -200 graus C
            nUpDwnLLow.Minimum = -200
        End If

        ' The Then branch is empty on purpose: in-range values pass silently. Values such as 30001
        ' or -30001 go to the Else branch.
        If fsngValAux <= 30000 And fsngValAux >= -30000 Then
        Else
            ' The message is chosen by adding gintLanguage to the base index 226, so each language
            ' value reads a different string entry.
            MsgBox(Mod_General.GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            ' Assigning Value raises ValueChanged again whenever the value differs, so the
            ' replacement is checked by this same handler.
            nUpDwnLLow.Value = nUpDowIndMin.Value
        End If

    End Sub

    Private Sub dgTot_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub frmIM111_Config_LostFocus(sender As System.Object, e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(sender As Object, e As PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(sender As Object, e As EventArgs) Handles nUpDowIndMin.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(sender As Object, e As EventArgs) Handles nUpDowIndMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Alternate validator that bounds each edited cell, in columns 2 and above, by the limits held
    ''' in columns 3 and 4 of its own row. For example, with 0 and 100 there, 150 becomes 0, and
    ''' 42.567 with two decimals becomes 42.57.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            Dim AD_Imp As Single
            Dim InptLo, InptHi As Single
            Dim valAux As Integer

            ' Forces a repaint so the edited cell shows its new content before any message box
            ' below can appear.
            dgViewLin.Refresh()

            'pega o numero de casas decimais correto
            valAux = cmbPontoDecimal.SelectedIndex

            ' IsNumeric is also False for an emptied cell, so clearing a cell shows the message
            ' and sets it to 0.
            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            AD_Imp = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            InptLo = CSng(dgViewLin.Rows(e.RowIndex).Cells(3).Value)
            InptHi = CSng(dgViewLin.Rows(e.RowIndex).Cells(4).Value)

            '27/09/2012
            If AD_Imp > InptHi Or AD_Imp < InptLo Then
                ' When the flag is True, an out-of-range value is still zeroed, but no message box
                ' is shown.
                If fblnCameFromAjustaMaxMinLin = False Then 'nao veio da rotina que ajusta o max e min
                    MsgBox("O Parâmetro da Linearização: " & (dgViewLin.Rows(e.RowIndex).Cells(0).Value) & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                End If
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(AD_Imp, valAux)
            End If

        End If

    End Sub

    Private Sub dgViewLin_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub

    'Rotina para deixar somente valor numericos no TextBox.
    Private Sub txtTotSP_Al1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)

        Dim icaraterConvertido As Int16
        Dim caraterConvertido As Int16
        Dim stringSeparadorDecimal As String

        ' Uses the UI culture's currency decimal separator, for example "," under pt-BR or "."
        ' under en-US; Asc takes its first character.
        stringSeparadorDecimal = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        icaraterConvertido = Asc(stringSeparadorDecimal)
        caraterConvertido = Asc(e.KeyChar)

        ' Three kinds of key are accepted: backspace (8), the culture's separator, and digits 48
        ' to 57 ('0' to '9'). Everything else is dropped, including the minus sign, so negative
        ' numbers cannot be typed here.
        Select Case caraterConvertido
            Case 8
                ' Os valores entre '0' e '9' ou o bckspace (chr8)
                ' backspace para funcionar no momento de apagar e a virgula para poder colocar valor decimal
            Case icaraterConvertido
            Case Else
                If caraterConvertido > 47 And caraterConvertido < 58 Then '24/11/2011
                    ' Os valores entre '0' e '9' ou o bckspace (chr8)
                    ' backspace para funcionar no momento de apagar e a virgula para poder colocar valor decimal
                Else ' cancela a tecla que foi pressionada
                    ' Replacing the character with ChrW(0) makes the text box insert nothing for
                    ' this key press.
                    e.KeyChar = ChrW(0)
                    Beep()
                End If
        End Select

    End Sub

    Private Sub txtTotSP_Al1_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    'Rotina para deixar somente valor numericos no TextBox.
    Private Sub txtTotSP_Al2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)

        ' Same key filter as txtTotSP_Al1_KeyPress, applied to the second set-point text box.
        Dim icaraterConvertido As Int16
        Dim caraterConvertido As Int16
        Dim stringSeparadorDecimal As String

        stringSeparadorDecimal = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        icaraterConvertido = Asc(stringSeparadorDecimal)
        caraterConvertido = Asc(e.KeyChar)

        Select Case caraterConvertido
            Case 8
                ' Os valores entre '0' e '9' ou o bckspace (chr8)
                ' backspace para funcionar no momento de apagar e a virgula para poder colocar valor decimal
            Case icaraterConvertido
            Case Else
                If caraterConvertido > 47 And caraterConvertido < 58 Then '24/11/2011
                    ' Os valores entre '0' e '9' ou o bckspace (chr8)
                    ' backspace para funcionar no momento de apagar e a virgula para poder colocar valor decimal
                Else ' cancela a tecla que foi pressionada
                    e.KeyChar = ChrW(0)
                    Beep()
                End If
        End Select

    End Sub

    Private Sub txtTotSP_Al2_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub chkLigaTot_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub cmdLimparTot_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub dgViewLin_CellContentClick_2(sender As Object, e As DataGridViewCellEventArgs) Handles dgViewLin.CellContentClick

    End Sub

    ''' <summary>
    ''' Validator attached to the grid: every cell from column 1 onward must be numeric and within
    ''' ±30000, and it is then rounded to the selected number of decimals.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Dim valAux As Integer
            Dim AD_Imp As Single
            Dim InptLo, InptHi As Single

            dgViewLin.Refresh()

            'pega o numero de casas decimais correto
            valAux = cmbPontoDecimal.SelectedIndex

            If IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = False Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Writing 0 here re-enters this handler, which then finds a numeric, in-range
                ' value and only rounds it.
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            AD_Imp = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            InptLo = 0
            InptHi = 0

            'NO CASO DO IM111 COMO TEM APENAS 4 LINHAS, ENTAO NAO TERAO OS CONCEITOS LININ e LINOUT
            'POIS s SAIDAS DA LINEARIZACAO SAO AS SAIDAS DO BLOCO AICON e A ENTRADA U5 era entra no fim de curso.
            If e.ColumnIndex = 1 Then
                InptLo = -30000
                InptHi = 30000

            Else
                InptLo = -30000
                InptHi = 30000
            End If

            '27/09/2012
            If AD_Imp > InptHi Or AD_Imp < InptLo Then
                MsgBox("O Parâmetro da Linearização: " & (dgViewLin.Rows(e.RowIndex).Cells(0).Value) & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            ElseIf Not Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(AD_Imp, valAux)) Then ' Mono raises CellValueChanged for an equal value too
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(AD_Imp, valAux)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Swaps the current row's pair with the row above and moves the current cell up with it, so
    ''' repeated clicks keep climbing. Column 0 stays in place, so point names keep their order.
    ''' </summary>
    Private Sub cmd_MoveUPLine_Click(sender As Object, e As EventArgs) Handles cmd_MoveUPLine.Click
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        Dim dgvAux As DataGridView

        Try
            k = dgViewLin.CurrentCellAddress.Y
            j = dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(k).Selected = True
            ' Row 0 has no row above it, and -1 means there is no current cell.
            If k = 0 Or k = -1 Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAux = New DataGridView
            ' The copy is needed because row k-1 is overwritten before row k would read its old
            ' value. CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4; a moved pair
            ' loses its fractions.
            For l = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(l).sintLinIn = CInt(dgViewLin.Rows(l).Cells(1).Value)
                fdgvAuxLin(l).sintLinOut = CInt(dgViewLin.Rows(l).Cells(2).Value)
            Next

            ' Each cell write raises CellValueChanged, which checks the value again and rounds it.
            dgViewLin.Rows(k - 1).Cells(1).Value = fdgvAuxLin(k).sintLinIn
            dgViewLin.Rows(k - 1).Cells(2).Value = fdgvAuxLin(k).sintLinOut

            dgViewLin.Rows(k).Cells(1).Value = fdgvAuxLin(k - 1).sintLinIn
            dgViewLin.Rows(k).Cells(2).Value = fdgvAuxLin(k - 1).sintLinOut

            ' Putting the current cell on column 0 of the destination row keeps the selection on
            ' the pair that just moved.
            dgViewLin.CurrentCell = dgViewLin.Rows(k - 1).Cells(0)
            dgViewLin.Rows(k - 1).Selected = True

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of cmd_MoveUPLine_Click: swaps the current row's pair with the row below and moves
    ''' the selection down.
    ''' </summary>
    Private Sub cmd_MoveDownLine_Click(sender As Object, e As EventArgs) Handles cmd_MoveDownLine.Click
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        Dim dgvAux As DataGridView

        Try
            k = dgViewLin.CurrentCellAddress.Y
            j = dgViewLin.CurrentCellAddress.X
            dgViewLin.Rows(k).Selected = True
            ' Row 19 is treated as the last row, and -1 means there is no current cell.
            If k = 19 Or k = -1 Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAux = New DataGridView
            For l = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(l).sintLinIn = CInt(dgViewLin.Rows(l).Cells(1).Value)
                fdgvAuxLin(l).sintLinOut = CInt(dgViewLin.Rows(l).Cells(2).Value)
            Next

            ' Example with k = 3: if row 3 holds (10,1) and row 4 holds (20,2), row 4 becomes
            ' (10,1) and row 3 becomes (20,2).
            dgViewLin.Rows(k + 1).Cells(1).Value = fdgvAuxLin(k).sintLinIn
            dgViewLin.Rows(k + 1).Cells(2).Value = fdgvAuxLin(k).sintLinOut

            dgViewLin.Rows(k).Cells(1).Value = fdgvAuxLin(k + 1).sintLinIn
            dgViewLin.Rows(k).Cells(2).Value = fdgvAuxLin(k + 1).sintLinOut

            dgViewLin.CurrentCell = dgViewLin.Rows(k + 1).Cells(0)
            dgViewLin.Rows(k + 1).Selected = True

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Inserts a zeroed point at the current row and pushes the pairs at and below it down by one
    ''' row.
    ''' </summary>
    Private Sub cmdAddLineDown_Click(sender As Object, e As EventArgs) Handles cmdAddLineDown.Click
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        Dim dgvAux As DataGridView

        Try
            k = dgViewLin.CurrentCellAddress.Y
            j = dgViewLin.CurrentCellAddress.X

            ' Confirmation is asked first because the last row's pair is overwritten by the shift.
            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAux = New DataGridView
            For l = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(l).sintLinIn = CInt(dgViewLin.Rows(l).Cells(1).Value)
                fdgvAuxLin(l).sintLinOut = CInt(dgViewLin.Rows(l).Cells(2).Value)
            Next


            ' Rows above k are left untouched. Example: rows A,B,C,D,E with k = 2 become
            ' A,B,0,C,D, and E is lost.
            For l = 0 To dgViewLin.Rows.Count - 1
                If l >= k Then
                    If l = k Then
                        dgViewLin.Rows(l).Cells(1).Value = 0
                        dgViewLin.Rows(l).Cells(2).Value = 0

                    ElseIf l > k Then
                        dgViewLin.Rows(l).Cells(1).Value = fdgvAuxLin(l - 1).sintLinIn
                        dgViewLin.Rows(l).Cells(2).Value = fdgvAuxLin(l - 1).sintLinOut

                    End If

                End If
            Next

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Removes the current row's pair by copying every later pair one row up. Column 0 is not
    ''' shifted.
    ''' </summary>
    Private Sub cmdDelLine_Click(sender As Object, e As EventArgs) Handles cmdDelLine.Click
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        Dim dgvAux As DataGridView

        Try
            k = dgViewLin.CurrentCellAddress.Y
            j = dgViewLin.CurrentCellAddress.X

            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAux = New DataGridView
            For l = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(l).sintLinIn = CInt(dgViewLin.Rows(l).Cells(1).Value)
                fdgvAuxLin(l).sintLinOut = CInt(dgViewLin.Rows(l).Cells(2).Value)
            Next


            ' Each row from k on takes the next row's pair from the copy. For example, rows
            ' A,B,C,D,E with k = 1 give C,D,E in rows 1 to 3.
            For l = 0 To dgViewLin.Rows.Count - 1
                If l >= k Then
                    dgViewLin.Rows(l).Cells(1).Value = fdgvAuxLin(l + 1).sintLinIn
                    dgViewLin.Rows(l).Cells(2).Value = fdgvAuxLin(l + 1).sintLinOut
                ElseIf l < k Then
                End If
            Next

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sorts the first N pairs by LININ ascending. It writes them into a fresh DAO table and reads
    ''' them back through ORDER BY; rows past N keep their places.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLININ_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Dim i As Integer
        Dim j As Integer
        Dim auxStr As String
        Dim rsAux As DAO.Recordset
        Dim CurrProp As DAO.Field
        Dim NewTab As DAO.TableDef

        Dim ponto As Integer

        Try
            ponto = 20

            Try
                ' InputBox returns a string that is converted to Integer here. Text such as "abc",
                ' or the empty string from Cancel, throws, and the inner Catch ends the sub. The
                ' box suggests 15.
                ponto = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)

                ' Turns the 1-based count into the last 0-based row: 15 means rows 0 to 14.
                ' Entering 0 gives -1, so no record is added and the grid is left unchanged.
                ponto = ponto - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' Called with the LIN_Temp name before a table of that name is built again, since
            ' DAO's TableDefs.Append fails when the name already exists.
            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            NewTab = New DAO.TableDef
            NewTab.Name = "LIN_Temp"

            CurrProp = New DAO.Field
            CurrProp.Name = "LININ"
            ' dbDouble is an 8-byte field, so fractional grid values keep their precision through
            ' the sort.
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            CurrProp = New DAO.Field
            CurrProp.Name = "LINOUT"
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            gdbTrab.TableDefs.Append(NewTab)


            rsAux = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' A count larger than the grid's row count makes Rows(i) throw, and the outer Catch
            ' reports the failure.
            For i = 0 To ponto
                rsAux.AddNew()

                'Get raw values from RAM and put in records
                rsAux.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                rsAux.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                ' Each AddNew/Update pair commits one record holding the row's input and output.
                rsAux.Update()
            Next
            rsAux.Close()

            ' LINOUT travels with its LININ, so pairs stay together. Rows with equal LININ have no
            ' guaranteed relative order.
            auxStr = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"
            rsAux = gdbTrab.OpenRecordset(auxStr, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Sorted records are written from row 0 downward, one row per record, so only the
            ' first ponto+1 rows change. Each write goes through CellValueChanged.
            If Not rsAux.EOF Then
                j = 0
                While Not rsAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rsAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rsAux.Fields("LINOUT").Value

                    rsAux.MoveNext()
                    j = j + 1
                End While
            End If

            rsAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            ' On the failure path the recordset is closed as well, before the message appears.
            Sub_FechaRecordset(rsAux)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as cmdOrdenarCrescenteLININ_Click, but the pairs end up ordered by LININ from
    ''' highest to lowest.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLININ_Click(sender As Object, e As EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Dim i As Integer
        Dim j As Integer
        Dim auxStr As String
        Dim rsAux As DAO.Recordset
        Dim CurrProp As DAO.Field
        Dim NewTab As DAO.TableDef

        Dim ponto As Integer

        Try
            ponto = 20

            Try
                ponto = InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15)

                ponto = ponto - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            NewTab = New DAO.TableDef
            NewTab.Name = "LIN_Temp"

            CurrProp = New DAO.Field
            CurrProp.Name = "LININ"
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            CurrProp = New DAO.Field
            CurrProp.Name = "LINOUT"
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            gdbTrab.TableDefs.Append(NewTab)


            rsAux = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            For i = 0 To ponto
                rsAux.AddNew()

                'Get raw values from RAM and put in records
                rsAux.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                rsAux.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                rsAux.Update()
            Next
            rsAux.Close()

            ' Example: LININ values 5, 1, 3 come back as 5, 3, 1, each still with its own LINOUT.
            auxStr = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"
            rsAux = gdbTrab.OpenRecordset(auxStr, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsAux.EOF Then
                j = 0
                While Not rsAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rsAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rsAux.Fields("LINOUT").Value

                    rsAux.MoveNext()
                    j = j + 1
                End While
            End If

            rsAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            Sub_FechaRecordset(rsAux)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Same steps as the LININ sorts, but the sort key is the output column, in ascending order.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLINOUT_Click(sender As Object, e As EventArgs) Handles cmdOrdenarCrescenteLINOUT.Click
        Dim i As Integer
        Dim j As Integer
        Dim auxStr As String
        Dim rsAux As DAO.Recordset
        Dim CurrProp As DAO.Field
        Dim NewTab As DAO.TableDef

        Dim ponto As Integer

        Try
            ponto = 20

            Try
                ponto = InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15)

                ponto = ponto - 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            Call ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            NewTab = New DAO.TableDef
            NewTab.Name = "LIN_Temp"

            CurrProp = New DAO.Field
            CurrProp.Name = "LININ"
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            CurrProp = New DAO.Field
            CurrProp.Name = "LINOUT"
            CurrProp.Type = DAO.DataTypeEnum.dbDouble
            CurrProp.Size = 8
            NewTab.Fields.Append(CurrProp)

            gdbTrab.TableDefs.Append(NewTab)

            rsAux = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            For i = 0 To ponto
                rsAux.AddNew()

                'Get raw values from RAM and put in records
                rsAux.Fields("LININ").Value = dgViewLin.Rows(i).Cells(1).Value
                rsAux.Fields("LINOUT").Value = dgViewLin.Rows(i).Cells(2).Value
                rsAux.Update()
            Next
            rsAux.Close()


            ' Each LININ moves with its LINOUT. For example, (0,30),(10,10),(20,20) becomes
            ' (10,10),(20,20),(0,30).
            auxStr = "SELECT * FROM LIN_Temp ORDER BY LINOUT ASC ;"
            rsAux = gdbTrab.OpenRecordset(auxStr, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsAux.EOF Then
                j = 0
                While Not rsAux.EOF
                    dgViewLin.Rows(j).Cells(1).Value = rsAux.Fields("LININ").Value
                    dgViewLin.Rows(j).Cells(2).Value = rsAux.Fields("LINOUT").Value

                    rsAux.MoveNext()
                    j = j + 1
                End While
            End If

            rsAux.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            Sub_FechaRecordset(rsAux)
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

End Class
