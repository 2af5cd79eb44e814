' Rescales the channel 4 and channel 5 numeric fields of frmXM152_Config when the user picks a
' different number of decimal places. Each handler finds the equipment and its sensor type, reads
' the raw IndMax and IndMin limits from Equip_Detail through gdbConst, and divides them by ten to
' the power of the chosen index. It then converts every offset, limit, hysteresis and set-point
' control from the old factor to the new one and clamps the value into the new range. The
' form-level array fintPDecimal records the last index applied per channel in slots 3 and 4; it is
' updated before the database is read. Finally the choice is compared with the stored PD3 or PD4
' entry so that the open file can be marked as changed.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    Structure LinAux
        Dim sintLinIn As Integer
        Dim sintLinOut As Integer
    End Structure

    ''' <summary>
    ''' Runs when the channel 4 decimal-places combo changes and works on slot 3 of every
    ''' per-channel array, so slot 3 stands for channel 4. The new SelectedIndex is both the number
    ''' of decimals and the power of ten that divides the raw database limits.
    ''' </summary>
    Private Sub cmbPontoDecimal_C4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C4.SelectedIndexChanged
        Dim decValor As Decimal = 0
        Dim i As Integer
        Dim sintPontoDecimal As Integer
        Dim sintPontoDecimal_Old As Integer
        Dim sintMaximaInd As Integer
        Dim sintMinimaInd As Decimal
        Dim vintMaxInd As Decimal
        Dim sintTipoSensor As Integer
        Dim rs As DAO.Recordset
        Dim vsngIncremento As Single
        Dim vstrSQL As String = ""
        Dim var As Integer
        Dim vintIdEqui As Integer
        Dim vstrNomeEqui As String
        sintMaximaInd = 0
        sintMinimaInd = 0
        vsngIncremento = 0
        sintPontoDecimal = 0
        sintPontoDecimal_Old = 0
        sintTipoSensor = 0
        vintIdEqui = 0
        vstrNomeEqui = ""

        ' The empty Catch ends the handler silently on any exception, such as a database failure
        ' or the division by a zero var. Any control already changed keeps its new settings.
        Try
            Call Sub_GetIDandNomeEqui(vintIdEqui, vstrNomeEqui)

            ' Combo indexes 9 and 10 map to the TipoSensor values 11 and 15 in Equip_Detail; any
            ' other index is used as the TipoSensor value itself.
            If fcmbTipoSensor(3).SelectedIndex = 9 Then
                sintTipoSensor = 11
            ElseIf fcmbTipoSensor(3).SelectedIndex = 10 Then
                sintTipoSensor = 15
            Else
                sintTipoSensor = fcmbTipoSensor(3).SelectedIndex
            End If
            ' Without this check, re-raising the event with the same index would rescale every
            ' value a second time.
            If fintPDecimal(3) = cmbPontoDecimal_C4.SelectedIndex Then Exit Sub
            ' Holds the factor for the decimal places being left: old index 3 gives 1000. Math.Max
            ' turns a negative stored index, such as -1 from a combo with no selection, into
            ' exponent 0 and factor 1.
            sintPontoDecimal_Old = CInt(10 ^ Math.Max(fintPDecimal(3), 0))
            fintPDecimal(3) = cmbPontoDecimal_C4.SelectedIndex
            vstrSQL = "SELECT * FROM Equip_Detail WHERE Index = " & vintIdEqui & " AND TipoSensor = " & sintTipoSensor & ";"
            rs = gdbConst.OpenRecordset(vstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' When no row matches, both limits stay 0, so every control below gets Maximum and
            ' Minimum of 0 and its value forced to 0. A row with a null IndMax or IndMin ends the
            ' handler before any control is touched.
            If Not rs.EOF Then
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    vintMaxInd = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    sintMinimaInd = rs.Fields("IndMin").Value
                End If
            End If
            rs.Close()

            ' The factor is 10 to the power of the index. For example, IndMax 2000 with index 2
            ' gives a maximum of 20, an increment of 0.01 and 2 decimals. The limits are Decimals,
            ' so 2005 / 100 gives 20.05. Any index outside 0 to 4 leaves var at 0, so the first
            ' division below throws.
            Select Case cmbPontoDecimal_C4.SelectedIndex
                Case 0
                    var = 1
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 0
                Case 1
                    var = 10
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 1
                Case 2
                    var = 100
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 2
                Case 3
                    var = 1000
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 3
                Case 4
                    var = 10000
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 4
            End Select
            ' The value is rescaled from the old decimal places (sintPontoDecimal_Old holds their
            ' factor) to the new before the limits change, because Maximum and Minimum pull a value
            ' outside them in; the result is then set within the new range, e.g. 500 at none
            ' becomes 5.00 at two and 500 again at none.
            decValor = nUpDowOffSet_C4.Value * sintPontoDecimal_Old / var
            nUpDowOffSet_C4.Maximum = vintMaxInd
            nUpDowOffSet_C4.Minimum = sintMinimaInd
            nUpDowOffSet_C4.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowOffSet_C4.Increment = vsngIncremento
            nUpDowOffSet_C4.DecimalPlaces = sintPontoDecimal

            decValor = nUpDowIndMax_C4.Value * sintPontoDecimal_Old / var
            nUpDowIndMax_C4.Maximum = vintMaxInd
            nUpDowIndMax_C4.Minimum = sintMinimaInd
            nUpDowIndMax_C4.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowIndMax_C4.Increment = vsngIncremento
            nUpDowIndMax_C4.DecimalPlaces = sintPontoDecimal

            decValor = nUpDowIndMin_C4.Value * sintPontoDecimal_Old / var
            nUpDowIndMin_C4.Maximum = vintMaxInd
            nUpDowIndMin_C4.Minimum = sintMinimaInd
            nUpDowIndMin_C4.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowIndMin_C4.Increment = vsngIncremento
            nUpDowIndMin_C4.DecimalPlaces = sintPontoDecimal

            ' The loop over i = 1 and 2 handles the two hysteresis and set-point pairs that sit in
            ' column 3 of the control arrays.
            For i = 1 To 2
                decValor = fUpDowHisterese(i, 3).Value * sintPontoDecimal_Old / var
                fUpDowHisterese(i, 3).Maximum = vintMaxInd
                fUpDowHisterese(i, 3).Minimum = sintMinimaInd
                fUpDowHisterese(i, 3).Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
                fUpDowHisterese(i, 3).Increment = vsngIncremento
                fUpDowHisterese(i, 3).DecimalPlaces = sintPontoDecimal

                ' Set points are rescaled the same way.
                decValor = fUpDowSetPoint(i, 3).Value * sintPontoDecimal_Old / var
                fUpDowSetPoint(i, 3).Maximum = vintMaxInd
                fUpDowSetPoint(i, 3).Minimum = sintMinimaInd
                fUpDowSetPoint(i, 3).Increment = vsngIncremento
                fUpDowSetPoint(i, 3).DecimalPlaces = sintPontoDecimal
                ' For set points the value is assigned after Increment and DecimalPlaces rather
                ' than straight after the limits. It is already clamped to the new Maximum and
                ' Minimum, so it stays within range.
                fUpDowSetPoint(i, 3).Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            Next

            ' Channel 4 is stored under mnemonic PD3, one below its channel number, just as its
            ' arrays use slot 3. The table name is built from the equipment name returned by
            ' Sub_GetIDandNomeEqui.
            vstrSQL = "SELECT * FROM [" & vstrNomeEqui & "_Config] WHERE Mnemonico = 'PD3' ;"
            ' The new index is compared with what MDBFunSng_GetValueFromConfig returns for the PD3
            ' row of the equipment's _Config table in Trab.mdb. A difference means the choice no
            ' longer matches the saved configuration.
            If cmbPontoDecimal_C4.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vstrSQL, "Mnemonico") Then
                ' The change indicator on frmMain is raised only when the file status shows a file
                ' opened or saved. Without either flag, a differing index leaves the indicator
                ' untouched.
                If gobjFileStatus.FileOpened = True Or _
               gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the channel 4 handler for channel 5. It uses slot 4 of fcmbTipoSensor, fintPDecimal,
    ''' fUpDowHisterese and fUpDowSetPoint, the _C5 controls and the PD4 configuration row. Any
    ''' change to the scaling steps has to be made in both handlers to keep the channels consistent.
    ''' </summary>
    Private Sub cmbPontoDecimal_C5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C5.SelectedIndexChanged
        Dim decValor As Decimal = 0
        Dim i As Integer
        Dim sintPontoDecimal As Integer
        Dim sintPontoDecimal_Old As Integer
        Dim sintMaximaInd As Integer
        Dim sintMinimaInd As Decimal
        Dim vintMaxInd As Decimal
        Dim sintTipoSensor As Integer
        Dim rs As DAO.Recordset
        Dim vsngIncremento As Single
        Dim vstrSQL As String = ""
        Dim var As Integer
        Dim vintIdEqui As Integer
        Dim vstrNomeEqui As String

        sintMaximaInd = 0
        sintMinimaInd = 0
        vsngIncremento = 0
        sintPontoDecimal = 0
        sintPontoDecimal_Old = 0
        sintTipoSensor = 0
        vintIdEqui = 0
        vstrNomeEqui = ""

        ' As in the channel 4 handler, the empty Catch swallows every exception and leaves the
        ' controls in whatever state they reached.
        Try
            Call Sub_GetIDandNomeEqui(vintIdEqui, vstrNomeEqui)

            If fcmbTipoSensor(4).SelectedIndex = 9 Then
                sintTipoSensor = 11
            ElseIf fcmbTipoSensor(4).SelectedIndex = 10 Then
                sintTipoSensor = 15
            Else
                sintTipoSensor = fcmbTipoSensor(4).SelectedIndex
            End If
            ' Exits early when this index has already been applied, so values are not rescaled
            ' again.
            If fintPDecimal(4) = cmbPontoDecimal_C5.SelectedIndex Then Exit Sub
            ' For example, moving from index 1 to index 3 gives an old factor of 10 here and a var
            ' of 1000 below.
            sintPontoDecimal_Old = CInt(10 ^ Math.Max(fintPDecimal(4), 0))
            fintPDecimal(4) = cmbPontoDecimal_C5.SelectedIndex
            vstrSQL = "SELECT * FROM Equip_Detail WHERE Index = " & vintIdEqui & " AND TipoSensor = " & sintTipoSensor & ";"
            rs = gdbConst.OpenRecordset(vstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' An unmatched equipment and sensor pair leaves both limits at 0, which forces every
            ' _C5 control to 0. A null limit exits with the controls unchanged.
            If Not rs.EOF Then
                If IsDBNull(rs.Fields("IndMax").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    vintMaxInd = rs.Fields("IndMax").Value
                End If

                If IsDBNull(rs.Fields("IndMin").Value) Then
                    rs.Close()
                    Exit Sub
                Else
                    sintMinimaInd = rs.Fields("IndMin").Value
                End If
            End If
            rs.Close()

            ' For example, IndMin -500 and IndMax 1500 with index 1 give limits of -50.0 and 150.0
            ' and an increment of 0.1.
            Select Case cmbPontoDecimal_C5.SelectedIndex
                Case 0
                    var = 1
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 0
                Case 1
                    var = 10
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 1
                Case 2
                    var = 100
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 2
                Case 3
                    var = 1000
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 3
                Case 4
                    var = 10000
                    vintMaxInd = vintMaxInd / var
                    sintMinimaInd = sintMinimaInd / var
                    vsngIncremento = (1 / var)
                    sintPontoDecimal = 4
            End Select
            ' For example, an offset shown as 12.5 at one decimal (old factor 10) becomes 12.5 *
            ' 10 / 1000 = 0.125 at three decimals, and is then clamped. Maximum and Minimum are
            ' set before Value so that the control does not pull the value in against the old
            ' limits.
            decValor = nUpDowOffSet_C5.Value * sintPontoDecimal_Old / var
            nUpDowOffSet_C5.Maximum = vintMaxInd
            nUpDowOffSet_C5.Minimum = sintMinimaInd
            nUpDowOffSet_C5.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowOffSet_C5.Increment = vsngIncremento
            nUpDowOffSet_C5.DecimalPlaces = sintPontoDecimal

            decValor = nUpDowIndMax_C5.Value * sintPontoDecimal_Old / var
            nUpDowIndMax_C5.Maximum = vintMaxInd
            nUpDowIndMax_C5.Minimum = sintMinimaInd
            nUpDowIndMax_C5.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowIndMax_C5.Increment = vsngIncremento
            nUpDowIndMax_C5.DecimalPlaces = sintPontoDecimal

            decValor = nUpDowIndMin_C5.Value * sintPontoDecimal_Old / var
            nUpDowIndMin_C5.Maximum = vintMaxInd
            nUpDowIndMin_C5.Minimum = sintMinimaInd
            nUpDowIndMin_C5.Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            nUpDowIndMin_C5.Increment = vsngIncremento
            nUpDowIndMin_C5.DecimalPlaces = sintPontoDecimal


            ' Column 4 of the control arrays belongs to channel 5; i = 1 and 2 cover its two
            ' hysteresis and set-point pairs.
            For i = 1 To 2
                decValor = fUpDowHisterese(i, 4).Value * sintPontoDecimal_Old / var
                fUpDowHisterese(i, 4).Maximum = vintMaxInd
                fUpDowHisterese(i, 4).Minimum = sintMinimaInd
                fUpDowHisterese(i, 4).Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
                fUpDowHisterese(i, 4).Increment = vsngIncremento
                fUpDowHisterese(i, 4).DecimalPlaces = sintPontoDecimal

                ' As for channel 4, the set points are rescaled the same way.
                decValor = fUpDowSetPoint(i, 4).Value * sintPontoDecimal_Old / var
                fUpDowSetPoint(i, 4).Maximum = vintMaxInd
                fUpDowSetPoint(i, 4).Minimum = sintMinimaInd
                fUpDowSetPoint(i, 4).Increment = vsngIncremento
                fUpDowSetPoint(i, 4).DecimalPlaces = sintPontoDecimal
                fUpDowSetPoint(i, 4).Value = Math.Max(Math.Min(decValor, vintMaxInd), sintMinimaInd)
            Next

            ' Channel 5 is stored under PD4. The rest of the check matches channel 4: the change
            ' indicator is raised only when the index differs and a file is opened or saved.
            vstrSQL = "SELECT * FROM [" & vstrNomeEqui & "_Config] WHERE Mnemonico = 'PD4' ;"
            If cmbPontoDecimal_C5.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", vstrSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened = True Or _
               gobjFileStatus.FileSaved = True Then frmMain.Sub_IndicarMudanca(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is attached to the ValueChanged event of nUDFiltroEntrada_C1.
    ''' Its body is empty, so changing that control runs no code here.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDFiltroEntrada_C1.ValueChanged

    End Sub


End Class
