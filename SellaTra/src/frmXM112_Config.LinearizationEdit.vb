' Edits a linearization table shown in the dgViewLin grid, along with a few related range controls
' and combos on the same form. Column 0 of the grid names each point, and columns 1 and 2 hold its
' input and output values. Cell edits are checked and rounded in CellValueChanged, and the move,
' insert, delete and sort buttons all write back through the grid cells, so each of their writes
' passes through that same check. The move, insert and delete handlers first copy columns 1 and 2
' of every row into the shared fdgvAuxLin array and then rebuild the grid from that copy, while
' the sorts send the points through a temporary LIN_Temp table in gdbTrab. The RTTYP2 combos
' compare the user's choice with the value stored in the Trab.mdb config table and flag a change
' on frmMain.
Option Strict Off
Option Explicit On
Partial Public Class frmXM112_Config

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks an edit in column 2 or later against a range for that row, taken from its columns 3
    ''' (minimum) and 4 (maximum). A non-numeric entry is reset to 0 and reselected. An out-of-range
    ''' entry is reset to 0, with its message shown only while fblnCameFromAjustaMaxMinLin is False.
    ''' A valid entry is rounded. Example: with range 0..100 and two decimals, 12.347 becomes 12.35
    ''' and 150 becomes 0.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If e.RowIndex > -1 And e.ColumnIndex > 1 Then
            Dim sngMin, sngMax, sngVal As Single
            Dim intDecimal As Integer

            dgViewLin.Refresh()
            ' The combo's SelectedIndex doubles as the decimal count, so index 2 rounds to two
            ' places.
            intDecimal = cmbPontoDecimal.SelectedIndex

            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", vbCritical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            Else
                sngVal = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                sngMin = CSng(dgViewLin.Rows(e.RowIndex).Cells(3).Value)
                sngMax = CSng(dgViewLin.Rows(e.RowIndex).Cells(4).Value)

                ' Or does not short-circuit here, so both bounds are tested, and a value equal to
                ' either bound is kept.
                If sngVal > sngMax Or sngVal < sngMin Then
                    If fblnCameFromAjustaMaxMinLin = False Then
                        MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical)
                    End If
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngVal, intDecimal)
                End If
            End If
        End If

    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    Private Sub nUDEntradaFreq_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDEntradaFreqMax.ValueChanged

    End Sub
    ''' <summary>
    ''' Lets through only backspace (code 8), the culture's decimal separator and the digits 0 to 9.
    ''' Any other key is replaced by ChrW(0) and a beep sounds. Example: "5" (code 53) passes, while
    ''' "-" (code 45) is blanked.
    ''' </summary>
    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim varCurDecSep As Short
        Dim varKeyPress As Short

        ' Asc reads only the first character of the separator string, so a "," separator is
        ' compared as code 44.
        varCurDecSep = CShort(Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator))
        varKeyPress = CShort(Asc(e.KeyChar))

        If varKeyPress <> 8 And varKeyPress <> varCurDecSep Then
            ' Codes 48 to 57 are the ASCII digits "0" to "9", so the test rejects anything outside
            ' that band.
            If Not (varKeyPress > 47 And varKeyPress < 58) Then
                e.KeyChar = ChrW(0)
                Beep()
            End If
        End If

    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Uses the same key filter as txtTotSP_Al1_KeyPress, with the same codes allowed.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim varCurDecSep As Short
        Dim varKeyPress As Short

        varCurDecSep = CShort(Asc(My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator))
        varKeyPress = CShort(Asc(e.KeyChar))

        If varKeyPress <> 8 And varKeyPress <> varCurDecSep Then
            If Not (varKeyPress > 47 And varKeyPress < 58) Then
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

    ''' <summary>
    ''' This handler checks every column after 0, with the same ±30000 limit on both branches.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Dim sngMin, sngMax, sngVal As Single
            Dim intDecimal As Integer

            dgViewLin.Refresh()
            intDecimal = cmbPontoDecimal.SelectedIndex

            ' Resetting the cell to 0 raises this event again; 0 lies inside ±30000, so the second
            ' pass only rounds it and stops.
            If Not IsNumeric(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", vbCritical)
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            Else
                sngVal = CSng(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                sngMin = 0.0!
                sngMax = 0.0!
                If e.ColumnIndex = 1 Then
                    sngMin = -30000
                    sngMax = 30000
                Else
                    sngMin = -30000
                    sngMax = 30000
                End If

                ' Example: 30000 is accepted and rounded, while 30000.5 or -30001 shows the
                ' message and is set back to 0.
                If sngVal > sngMax Or sngVal < sngMin Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", vbCritical)
                    dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Else
                    ' Rounds to cmbPontoDecimal.SelectedIndex decimals, which must not be -1.
                    ' Mono raises CellValueChanged for an equal value too; only a change is written, as .NET raises it.
                    If Not Object.Equals(dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Math.Round(sngVal, intDecimal)) Then dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Math.Round(sngVal, intDecimal)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the limit controls in step with the reference combo and flags an unsaved change when
    ''' the range/reference pair chosen for RTTYP2 differs from the stored one.
    ''' </summary>
    Private Sub cmbTRFaixa2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTRFaixa2.SelectedIndexChanged
        Dim TR_Faixa As Integer
        Dim TR_Referencia As Integer
        Dim TR_Saved As Integer
        Dim intCodEquip As Integer
        Dim strNomeEqui As String
        Dim strTemp As String

        TR_Faixa = 0
        TR_Referencia = 0

        intCodEquip = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intCodEquip, strNomeEqui)
        ' Every "]" is removed from strNomeEqui so the name cannot close the bracketed identifier
        ' early; the query reads the RTTYP2 row of the table named <name>_Config.
        strTemp = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        ' The stored value is converted with CInt and later decoded into a range index and a
        ' reference index.
        TR_Saved = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strTemp, "Mnemonico"))

        cmbTRReferencia2.Enabled = True

        ' Reference index 1 is the only choice that enables the high and low limit controls; any
        ' other index disables both.
        If cmbTRReferencia2.SelectedIndex = 1 Then
            nUpDwnLHigh2.Enabled = True
            nUpDwnLLow2.Enabled = True
        Else
            nUpDwnLHigh2.Enabled = False
            nUpDwnLLow2.Enabled = False
        End If

        ' The comparison runs only while this combo has focus, so a change made while it lacks
        ' focus marks nothing.
        If cmbTRFaixa2.Focused = True Then
            ' Decodes the stored value: 0 gives range 0 and reference 0, 1 gives 0 and 1, 2 gives
            ' 1 and 0, and 3 gives 1 and 1. Any other value leaves both at 0.
            If TR_Saved = 0 Then
                TR_Faixa = 0
                TR_Referencia = 0
            ElseIf TR_Saved = 1 Then
                TR_Faixa = 0
                TR_Referencia = 1
            ElseIf TR_Saved = 2 Then
                TR_Faixa = 1
                TR_Referencia = 0
            ElseIf TR_Saved = 3 Then
                TR_Faixa = 1
                TR_Referencia = 1
            End If

            ' A difference in either index counts as a change, but frmMain is told only when a
            ' file is open or has been saved.
            If cmbTRFaixa2.SelectedIndex <> TR_Faixa Or cmbTRReferencia2.SelectedIndex <> TR_Referencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same enabling and saved-value comparison as cmbTRFaixa2_SelectedIndexChanged, but
    ''' gated on this combo's focus. Here the limit controls are enabled or disabled before the
    ''' database read.
    ''' </summary>
    Private Sub cmbTRReferencia2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTRReferencia2.SelectedIndexChanged
        If cmbTRReferencia2.SelectedIndex = 1 Then
            nUpDwnLHigh2.Enabled = True
            nUpDwnLLow2.Enabled = True
        Else
            nUpDwnLHigh2.Enabled = False
            nUpDwnLLow2.Enabled = False
        End If

        Dim TR_Faixa As Integer
        Dim TR_Referencia As Integer
        Dim TR_Saved As Integer
        Dim intCodEquip As Integer
        Dim strNomeEqui As String
        Dim strTemp As String

        TR_Faixa = 0
        TR_Referencia = 0

        intCodEquip = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intCodEquip, strNomeEqui)
        strTemp = "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
        TR_Saved = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strTemp, "Mnemonico"))

        ' Example: stored value 2 decodes to range 1 and reference 0, so picking reference 1 with
        ' range 1 flags a change.
        If cmbTRReferencia2.Focused = True Then
            If TR_Saved = 0 Then
                TR_Faixa = 0
                TR_Referencia = 0
            ElseIf TR_Saved = 1 Then
                TR_Faixa = 0
                TR_Referencia = 1
            ElseIf TR_Saved = 2 Then
                TR_Faixa = 1
                TR_Referencia = 0
            ElseIf TR_Saved = 3 Then
                TR_Faixa = 1
                TR_Referencia = 1
            End If

            If cmbTRFaixa2.SelectedIndex <> TR_Faixa Or cmbTRReferencia2.SelectedIndex <> TR_Referencia Then
                If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects a high limit outside ±30000, shows a message and sets the value back to 0.
    ''' </summary>
    Private Sub nUpDwnLHigh2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnLHigh2.ValueChanged
        Dim sngVal As Single

        sngVal = CSng(nUpDwnLHigh2.Value)

        If Not sngVal <= 30000 Or Not sngVal >= -30000 Then
            ' The message index is offset by gintLanguage, so the same message is fetched in the
            ' current language.
            MsgBox(GetStrings(225 + gintLanguage), vbInformation)
            ' Setting Value raises ValueChanged again, but 0 passes the check, so the reset does
            ' not loop.
            nUpDwnLHigh2.Value = 0.0
        End If

    End Sub

    ''' <summary>
    ''' Rejects a low limit outside ±30000 and restores it from nUpDowIndMin rather than from 0.
    ''' </summary>
    Private Sub nUpDwnLLow2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnLLow2.ValueChanged
        Dim sngVal As Single

        sngVal = CSng(nUpDwnLLow2.Value)

        ' When sensor type index 8 is selected, the control's Minimum is lowered to -200 before
        ' the range test.
        If cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow2.Minimum = -200
        End If

        If Not sngVal <= 30000 Or Not sngVal >= -30000 Then
            MsgBox(GetStrings(226 + gintLanguage), vbInformation)
            nUpDwnLLow2.Value = nUpDowIndMin.Value
        End If
    End Sub

    Private Sub nUpDwnVSeg1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUpDwnVSeg1Low.ValueChanged

    End Sub

    ''' <summary>
    ''' Swaps the current row's input and output values with the row above and moves the current
    ''' cell up with them. Row 0 or no current cell (-1) changes nothing in the grid.
    ''' </summary>
    Private Sub cmdXS_MoveUPLine_Click(sender As System.Object, e As System.EventArgs) Handles cmd_MoveUPLine.Click
        Try
            Dim dgvAuxline As DataGridView
            Dim intCol As Integer
            Dim intLin As Integer
            Dim i As Integer

            ' CurrentCellAddress gives (-1, -1) when there is no current cell, which is what the
            ' -1 test below catches.
            intLin = dgViewLin.CurrentCellAddress.Y
            intCol = dgViewLin.CurrentCellAddress.X

            'add *
            dgViewLin.Rows(intLin).Selected = True
            'end add

            If intLin <> 0 And intLin <> -1 Then

                Application.UseWaitCursor = True

                dgvAuxline = New DataGridView

                ' Every row is copied first because the swap overwrites row intLin-1 before that
                ' row's old values are written into row intLin.
                For i = 0 To dgViewLin.Rows.Count - 1
                    ' CSng keeps the decimals of each point, so 12.5 stays 12.5 when rows
                    ' move.
                    fdgvAuxLin(i).sintLinIn = CSng(dgViewLin.Rows(i).Cells(1).Value)
                    fdgvAuxLin(i).sintLinOut = CSng(dgViewLin.Rows(i).Cells(2).Value)
                Next

                ' Example: with the current row 5, row 4 takes row 5's old pair and row 5 takes
                ' row 4's. Each write is checked again by CellValueChanged.
                dgViewLin.Rows(intLin - 1).Cells(1).Value = fdgvAuxLin(intLin).sintLinIn
                dgViewLin.Rows(intLin - 1).Cells(2).Value = fdgvAuxLin(intLin).sintLinOut
                dgViewLin.Rows(intLin).Cells(1).Value = fdgvAuxLin(intLin - 1).sintLinIn
                dgViewLin.Rows(intLin).Cells(2).Value = fdgvAuxLin(intLin - 1).sintLinOut

                ' Moving the current cell to row intLin-1, column 0 keeps the moved point current,
                ' so repeated clicks keep moving it up.
                dgViewLin.CurrentCell = dgViewLin.Rows(intLin - 1).Cells(0)

                'add *
                dgViewLin.Rows(intLin - 1).Selected = True
                'end add

                Application.UseWaitCursor = False
            End If
        Catch ex As Exception
            ' The wait cursor is cleared on failure too, so an error does not leave it showing.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the current row's values with the row below. Row 19 is treated as the last row and is
    ''' not moved, matching a 20-point table.
    ''' </summary>
    Private Sub cmdXS_MoveDownLine_Click(sender As System.Object, e As System.EventArgs) Handles cmd_MoveDownLine.Click
        Try
            Dim dgvAuxline As DataGridView
            Dim intCol As Integer
            Dim intLin As Integer
            Dim i As Integer

            intLin = dgViewLin.CurrentCellAddress.Y
            intCol = dgViewLin.CurrentCellAddress.X

            'add *
            dgViewLin.Rows(intLin).Selected = True
            'end add

            If intLin <> 19 And intLin <> -1 Then

                Application.UseWaitCursor = True

                dgvAuxline = New DataGridView

                For i = 0 To dgViewLin.Rows.Count - 1
                    fdgvAuxLin(i).sintLinIn = CSng(dgViewLin.Rows(i).Cells(1).Value)
                    fdgvAuxLin(i).sintLinOut = CSng(dgViewLin.Rows(i).Cells(2).Value)
                Next

                ' Example: with the current row 7, row 8 takes row 7's old pair and row 7 takes
                ' row 8's, then the current cell moves to row 8.
                dgViewLin.Rows(intLin + 1).Cells(1).Value = fdgvAuxLin(intLin).sintLinIn
                dgViewLin.Rows(intLin + 1).Cells(2).Value = fdgvAuxLin(intLin).sintLinOut
                dgViewLin.Rows(intLin).Cells(1).Value = fdgvAuxLin(intLin + 1).sintLinIn
                dgViewLin.Rows(intLin).Cells(2).Value = fdgvAuxLin(intLin + 1).sintLinOut

                dgViewLin.CurrentCell = dgViewLin.Rows(intLin + 1).Cells(0)
                'add *
                dgViewLin.Rows(intLin + 1).Selected = True
                'end add

                Application.UseWaitCursor = False
            End If
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a zeroed point at the current row by shifting that row and every later row down by
    ''' one. The last row's old values are dropped, as the confirmation warns.
    ''' </summary>
    Private Sub cmdAddLineDownXS_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddLineDown.Click
        Try
            Dim dgvAuxline As DataGridView
            Dim intCol As Integer
            Dim intLin As Integer
            Dim i As Integer
            Dim j As Integer

            intLin = dgViewLin.CurrentCellAddress.Y
            intCol = dgViewLin.CurrentCellAddress.X

            ' Answering No leaves the grid untouched and exits before the wait cursor is set.
            If MsgBox("Os valores de linearização serão deslocados para baixo. Portanto, o último ponto será perdido. Você deseja continuar?", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAuxline = New DataGridView

            ' The snapshot is needed because the downward shift writes row j from old row j-1,
            ' which has already been overwritten by then.
            For i = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = CSng(dgViewLin.Rows(i).Cells(1).Value)
                fdgvAuxLin(i).sintLinOut = CSng(dgViewLin.Rows(i).Cells(2).Value)
            Next

            ' Example: with 20 rows and current row 3, rows 0 to 2 stay, row 3 becomes 0/0, row 4
            ' gets old row 3, and so on to row 19, which gets old row 18.
            For j = 0 To dgViewLin.Rows.Count - 1
                If Not j < intLin Then
                    If j = intLin Then
                        dgViewLin.Rows(j).Cells(1).Value = 0
                        dgViewLin.Rows(j).Cells(2).Value = 0
                    ElseIf j > intLin Then
                        dgViewLin.Rows(j).Cells(1).Value = fdgvAuxLin(j - 1).sintLinIn
                        dgViewLin.Rows(j).Cells(2).Value = fdgvAuxLin(j - 1).sintLinOut
                    End If
                End If
            Next

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current point by pulling every later row up by one from the snapshot. Rows
    ''' before the current one are not touched.
    ''' </summary>
    Private Sub cmdDelLineXS_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelLine.Click
        Try
            Dim dgvAuxline As DataGridView
            Dim intCol As Integer
            Dim intLin As Integer
            Dim i As Integer
            Dim j As Integer
            intLin = dgViewLin.CurrentCellAddress.Y
            intCol = dgViewLin.CurrentCellAddress.X

            If MsgBox("Os valores desta linha serão apagados, deseja continuar?", vbQuestion + vbYesNo) = vbNo Then
                Exit Sub
            End If

            Application.UseWaitCursor = True

            dgvAuxline = New DataGridView

            For i = 0 To dgViewLin.Rows.Count - 1
                fdgvAuxLin(i).sintLinIn = CSng(dgViewLin.Rows(i).Cells(1).Value)
                fdgvAuxLin(i).sintLinOut = CSng(dgViewLin.Rows(i).Cells(2).Value)
            Next

            ' Example: with current row 3, row 3 takes old row 4, row 4 takes old row 5, and so on
            ' to the end of the grid.
            For j = 0 To dgViewLin.Rows.Count - 1
                If Not j < intLin Then

                    dgViewLin.Rows(j).Cells(1).Value = fdgvAuxLin(j + 1).sintLinIn
                    dgViewLin.Rows(j).Cells(2).Value = fdgvAuxLin(j + 1).sintLinOut

                ElseIf j < intLin Then
                    'Nadinha...
                End If
            Next

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts points 1 to N by input value, ascending, carrying each output with its input, and
    ''' leaves the rows after N unchanged.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLIN_XS_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarCrescenteLININ.Click
        Try
            Dim intI As Integer
            Dim varAux As Integer
            Dim rst As DAO.Recordset
            Dim SqlStr As String
            Dim tdf1 As DAO.TableDef
            Dim Fd1 As DAO.Field

            varAux = 20
            Try 'só para qualquer erro de parâmetro mal passado.
                ' The user enters a 1-based point number (default 15), which is turned into the
                ' last row index. Cancel returns an empty string, and CInt of that or of any
                ' non-number fails, so the message shows and nothing changes.
                varAux = CInt(InputBox("Favor informar o ponto final para ordenação dos valores.", "Ordenação de valores", 15))
                varAux -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            ' Any earlier LIN_Temp is dropped so the fresh table definition below can be appended
            ' under the same name.
            Mod_DataBase.ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Add table LIN_Temp.
            tdf1 = New DAO.TableDef
            tdf1.Name = "LIN_Temp"

            ' Add LININ field and append to the fields collection of the TableDef (tdf1).
            Fd1 = New DAO.Field
            Fd1.Name = "LININ"
            ' dbSingle with size 4 is DAO's Single, so the decimal places in the grid survive the sort.
            Fd1.Type = DAO.DataTypeEnum.dbSingle
            Fd1.Size = 4
            tdf1.Fields.Append(Fd1)

            ' Add LINOUT field and append to the fields collection of the TableDef (tdf1).
            Fd1 = New DAO.Field
            Fd1.Name = "LINOUT"
            Fd1.Type = DAO.DataTypeEnum.dbSingle
            Fd1.Size = 4
            tdf1.Fields.Append(Fd1)

            ' Append the new TableDef to the TableDefs collection of the Database.
            gdbTrab.TableDefs.Append(tdf1)

            ' The recordset is closed in Finally, so the table is not left open if a row read
            ' fails partway.
            rst = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            Try
                ' Copies rows 0 to varAux; example: entering 5 copies rows 0 to 4.
                For intI = 0 To varAux
                    rst.AddNew()
                    rst.Fields("LININ").Value = dgViewLin.Rows(intI).Cells(1).Value
                    rst.Fields("LINOUT").Value = dgViewLin.Rows(intI).Cells(2).Value
                    rst.Update()
                Next
            Finally
                rst.Close()
            End Try

            ' Letting the database order the records keeps each LININ/LINOUT pair together as one
            ' record.
            SqlStr = "SELECT * FROM LIN_Temp ORDER BY LININ ASC ;"

            rst = gdbTrab.OpenRecordset(SqlStr, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Writes the sorted pairs back from row 0 on. Example: inputs 50, 10, 30 with N=3
            ' become 10, 30, 50, each with its own output. Every write goes through
            ' CellValueChanged.
            If Not rst.EOF Then
                intI = 0
                Do Until rst.EOF
                    dgViewLin.Rows(intI).Cells(1).Value = rst.Fields("LININ").Value
                    dgViewLin.Rows(intI).Cells(2).Value = rst.Fields("LINOUT").Value

                    rst.MoveNext()

                    intI += 1
                Loop
            End If

            rst.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the ascending sort, but reads the temporary table back in descending order of
    ''' LININ.
    ''' </summary>
    Private Sub cmdOrdenarDecrescenteLIN_XS_Click(sender As System.Object, e As System.EventArgs) Handles cmdOrdenarDecrescenteLININ.Click
        Try
            Dim intI As Integer
            Dim varAux As Integer
            Dim rst As DAO.Recordset
            Dim SqlStr As String
            Dim tdf1 As DAO.TableDef
            Dim Fd1 As DAO.Field

            varAux = 20
            Try 'só para qualquer erro de parâmetro mal passado.
                varAux = CInt(InputBox("Favor informar o ponto final para ordenação decrescente dos valores.", "Ordenação de valores", 15))
                varAux -= 1
            Catch ex As Exception
                MsgBox("Valor não válido! Não é possível executar a operação.", vbCritical)
                Exit Sub
            End Try

            Application.UseWaitCursor = True

            Mod_DataBase.ModSub_DeletaTabela(gdbTrab, "LIN_Temp")

            ' Add table LIN_Temp.
            tdf1 = New DAO.TableDef
            tdf1.Name = "LIN_Temp"

            ' Add LININ field and append to the fields collection of the TableDef (tdf1).
            Fd1 = New DAO.Field
            Fd1.Name = "LININ"
            Fd1.Type = DAO.DataTypeEnum.dbSingle
            Fd1.Size = 4
            tdf1.Fields.Append(Fd1)

            ' Add LINOUT field and append to the fields collection of the TableDef (tdf1).
            Fd1 = New DAO.Field
            Fd1.Name = "LINOUT"
            Fd1.Type = DAO.DataTypeEnum.dbSingle
            Fd1.Size = 4
            tdf1.Fields.Append(Fd1)

            ' Append the new TableDef to the TableDefs collection of the Database.
            gdbTrab.TableDefs.Append(tdf1)

            rst = gdbTrab.OpenRecordset("LIN_Temp", DAO.RecordsetTypeEnum.dbOpenDynaset)

            Try
                For intI = 0 To varAux
                    rst.AddNew()
                    rst.Fields("LININ").Value = dgViewLin.Rows(intI).Cells(1).Value
                    rst.Fields("LINOUT").Value = dgViewLin.Rows(intI).Cells(2).Value
                    rst.Update()
                Next
            Finally
                rst.Close()
            End Try

            ' Example: inputs 10, 50, 30 with N=3 come back as 50, 30, 10, each still paired with
            ' its own output.
            SqlStr = "SELECT * FROM LIN_Temp ORDER BY LININ DESC ;"

            rst = gdbTrab.OpenRecordset(SqlStr, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rst.EOF Then
                intI = 0
                Do Until rst.EOF
                    dgViewLin.Rows(intI).Cells(1).Value = rst.Fields("LININ").Value
                    dgViewLin.Rows(intI).Cells(2).Value = rst.Fields("LINOUT").Value

                    rst.MoveNext()

                    intI += 1
                Loop
            End If

            rst.Close()
            Application.UseWaitCursor = False

        Catch ex As Exception
            ' On any failure the wait cursor is cleared and a generic message is shown, leaving
            ' the grid as far as the loop had written it.
            Application.UseWaitCursor = False
            MsgBox("Não foi possível concluir a operação.", vbExclamation)
        End Try
    End Sub


End Class
