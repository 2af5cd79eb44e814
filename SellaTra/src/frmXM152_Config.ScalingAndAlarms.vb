' Rescales a channel's limit, offset, hysteresis and set-point spin boxes when its decimal-place
' choice changes, and reads and writes the alarm settings kept in the equipment's _Config table.
' Each of the three decimal-place handlers records the new choice in fintPDecimal and fetches the
' raw IndMax and IndMin from Equip_Detail in gdbConst for the current equipment index and sensor
' type. It then scales those limits and every control value from the old number of places to the
' new one, and compares the choice with the stored PD0, PD1 or PD2 entry in Trab.mdb. Edits to the
' output grid turn each row into one bit of the MA11 and MA22 masks, which are read, changed and
' written back on every cell change. Both paths call frmMain.Sub_IndicarMudanca only when
' gobjFileStatus shows that the file was opened or saved. With Option Compare Text, string
' comparisons here ignore letter case, including the StrComp calls against the alarm labels.
Option Compare Text

Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------
    '------------------------------------------------------------------------

    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C1.SelectedIndexChanged
        ' Factor of 10 raised to the old number of decimal places; it brings each control value
        ' back to raw units before the value is divided by the new factor.
        Dim vintGrauengeAnt As Integer = 1
        Dim decValor As Decimal = 0
        Dim i As Integer = 0
        ' Declared Decimal so the scaled limits keep their fractional part after the division.
        Dim vintIndMax As Decimal
        Dim vintIndMin As Decimal
        ' Divisor for the new number of decimal places, filled in by the Select Case below.
        Dim vSngGrauenge As Integer = 0
        ' Step for the spin boxes, equal to 1 divided by the divisor, so two places give a step of
        ' 0.01.
        Dim vintIncrement As Single = 0
        Dim vintDecimalPlaces As Integer = 0
        Dim vTipoSensor As Integer = 0
        Dim vindex As Integer = 0

        Dim rst As DAO.Recordset
        Dim strSQL, strnomeequi As String
        strSQL = ""
        strnomeequi = ""
        vintIndMax = 0
        vintIndMin = 0
        vSngGrauenge = 0
        Try
            ' The equipment index chooses the Equip_Detail row, and the equipment name builds the
            ' _Config table name that is queried at the end.
            Call Mod_Comm.Sub_GetIDandNomeEqui(vindex, strnomeequi)       'Get ID e nome equi

            ' Combo positions 9 and 10 stand for sensor type codes 11 and 15 in Equip_Detail;
            ' every other position is used as the code itself, so position 4 queries TipoSensor 4.
            If fcmbTipoSensor(0).SelectedIndex = 9 Then
                vTipoSensor = 11
            ElseIf fcmbTipoSensor(0).SelectedIndex = 10 Then
                vTipoSensor = 15
            Else
                vTipoSensor = fcmbTipoSensor(0).SelectedIndex
            End If

            ' Selecting the same number of decimal places again exits here, so the values are not
            ' rescaled a second time. The new index is recorded before the database lookup, so an
            ' early exit below still leaves it recorded (without rescaling any control).
            If fintPDecimal(0) = cmbPontoDecimal_C1.SelectedIndex Then Exit Sub
            ' A negative stored index counts as zero places, which gives a factor of 1; a stored 2
            ' gives 10 ^ 2 = 100, and CInt turns the Double result of ^ into an Integer.
            vintGrauengeAnt = CInt(10 ^ Math.Max(fintPDecimal(0), 0))
            fintPDecimal(0) = cmbPontoDecimal_C1.SelectedIndex


            'Nome da tabela destino
            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & vindex & " AND TipoSensor = " & vTipoSensor & ";"

            ' The sensor's limits come from the gdbConst database, not from the working Trab.mdb
            ' file; when no row matches, EOF is true, both limits stay 0 and every control below
            ' is clamped to the range 0 to 0.
            rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rst.EOF = False Then 'se a tabela não estiver vazia
                ' A null in either limit field closes the recordset and leaves every control
                ' unchanged.
                If IsDBNull(rst.Fields("IndMax").Value) Then
                    rst.Close()
                    Exit Sub
                Else
                    ' CInt rounds the stored limit to a whole number before the division below
                    ' scales it.
                    vintIndMax = CInt(rst.Fields("IndMax").Value)
                    If IsDBNull(rst.Fields("IndMin").Value) Then
                        rst.Close()
                        Exit Sub
                    Else
                        vintIndMin = CInt(rst.Fields("IndMin").Value)
                    End If
                End If
            End If
            ' Reached both for an empty result and for a row holding both limits, so the recordset
            ' is closed once on each path.
            rst.Close()

            ' Each Case divides the raw limits by 10 to the power of the decimal places and stores
            ' them back in Decimal variables, so the fraction is kept. For example, IndMax 100
            ' with three places gives 0.1. An index outside 0 to 4
            ' leaves the divisor at 0, and the first division below throws into the empty Catch.
            Select Case cmbPontoDecimal_C1.SelectedIndex
                Case 0
                    vSngGrauenge = 1
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 0
                Case 1
                    vSngGrauenge = 10
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 1
                Case 2
                    vSngGrauenge = 100
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    ' Integer 1 divided by the Integer divisor with / gives a Double, which is
                    ' stored as Single; this case yields a step of 0.01 and two decimal places.
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 2
                Case 3
                    vSngGrauenge = 1000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 3
                Case 4
                    vSngGrauenge = 10000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 4
            End Select

            ' Each value is rescaled from the old decimal places to the new before the limits are
            ' set, because NumericUpDown pulls a value outside a new limit in to it: 500 at none
            ' becomes 5.00 at two and 500 again at none. A result outside the new range is set to
            ' the nearer limit.
            decValor = nUpDowOffSet_C1.Value * vintGrauengeAnt / vSngGrauenge
            ' Maximum is set before Minimum. Even when the new range lies wholly below the old
            ' one, the pair ends correct: the control drops Minimum down to a Maximum below it,
            ' and the next line then sets the real Minimum.
            nUpDowOffSet_C1.Maximum = vintIndMax
            nUpDowOffSet_C1.Minimum = vintIndMin
            ' The value is clamped by hand as well as by the control; decValor 250 with limits 0
            ' to 100 becomes 100, and -5 becomes 0.
            nUpDowOffSet_C1.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowOffSet_C1.Increment = vintIncrement
            ' DecimalPlaces only changes how the value is shown; the stored Decimal already
            ' carries the scaled fraction.
            nUpDowOffSet_C1.DecimalPlaces = vintDecimalPlaces

            ' The IndMax and IndMin spin boxes take the same sensor limits as their own bounds, so
            ' neither can be set outside the range read from Equip_Detail.
            decValor = nUpDowIndMax_C1.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMax_C1.Maximum = vintIndMax
            nUpDowIndMax_C1.Minimum = vintIndMin
            nUpDowIndMax_C1.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMax_C1.Increment = vintIncrement
            nUpDowIndMax_C1.DecimalPlaces = vintDecimalPlaces

            decValor = nUpDowIndMin_C1.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMin_C1.Maximum = vintIndMax
            nUpDowIndMin_C1.Minimum = vintIndMin
            nUpDowIndMin_C1.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMin_C1.Increment = vintIncrement
            nUpDowIndMin_C1.DecimalPlaces = vintDecimalPlaces

            'SEPARAR SPxA1,SPxA2
            For i = 1 To 2
                ' Index i picks alarm 1 or alarm 2, and the second index 0 picks this channel in
                ' the shared fUpDowHisterese and fUpDowSetPoint arrays; the hysteresis is bounded
                ' by the same sensor limits as the set point.
                decValor = fUpDowHisterese(i, 0).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowHisterese(i, 0).Maximum = vintIndMax
                fUpDowHisterese(i, 0).Minimum = vintIndMin
                fUpDowHisterese(i, 0).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
                fUpDowHisterese(i, 0).Increment = vintIncrement
                fUpDowHisterese(i, 0).DecimalPlaces = vintDecimalPlaces

                ' Set points are rescaled the same way.
                decValor = fUpDowSetPoint(i, 0).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowSetPoint(i, 0).Maximum = vintIndMax
                fUpDowSetPoint(i, 0).Minimum = vintIndMin
                fUpDowSetPoint(i, 0).Increment = vintIncrement
                fUpDowSetPoint(i, 0).DecimalPlaces = vintDecimalPlaces
                ' Here Value is assigned after Increment and DecimalPlaces, while the hysteresis
                ' sets it before them; the result is the same because the clamped Decimal does not
                ' depend on the display settings.
                fUpDowSetPoint(i, 0).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)

            Next

            ' Reads the PD0 entry stored for this equipment in Trab.mdb; the brackets let a table
            ' name with spaces or symbols still form valid SQL.
            strSQL = "SELECT * FROM [" & strnomeequi & "_Config] WHERE Mnemonico = 'PD0' ;"
            ' The change marker is raised only when the new choice differs from the stored one.
            ' Choosing the stored value again does not clear a marker already raised, since only
            ' True is passed.
            If cmbPontoDecimal_C1.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then 'Garante que só registra modificação se tiver feito Load ou salvamento.
                    Call frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1_C1.KeyPress
        ' Assigning an empty string to the Char gives the null character, so every typed key is
        ' discarded and the alarm type can be changed only by picking from the list.
        e.KeyChar = String.Empty
    End Sub


    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1_C1.SelectedIndexChanged


    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2_C1.KeyPress
        ' Same key block as for the first alarm combo: typing is discarded and only list selection
        ' changes the value.
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2_C1.SelectedIndexChanged

    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)


    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer = 0     'inicializa i
        Dim j As Integer = 0    'índices para o loop
        Dim vIntTU As Integer = 0
        Dim vIntTR As Integer
        Dim strSQL, vStrNomeEquip As String
        vStrNomeEquip = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(vIntTU, vStrNomeEquip)       'Get ID e nome equi

        strSQL = "SELECT * FROM [" & vStrNomeEquip & "_Config] WHERE Mnemonico = 'RTTYP' ;"

        vIntTR = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")


    End Sub
    '---------------------------------------------------------------------------------

    Private Sub dgTot_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub frmXM152_Config_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    Private Sub nUpDowIndMin_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin_C1.ValueChanged

    End Sub

    Private Sub nUpDowIndMax_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax_C1.ValueChanged

    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtTotSP_Al1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The separator comes from the UI culture's currency format, so in a culture that uses a
        ' comma the period key is rejected.
        Dim currencyDecimalSeparator As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        ' Asc takes the code of the separator's first character, which is all that a single
        ' KeyPress can match.
        Dim ascDecSeparator As Int16 = Asc(currencyDecimalSeparator)
        Dim keyPressed As Int16 = Asc(e.KeyChar)

        'Verify if the entered value is an "0-9",the DecimalSeparator or the BackSpace key
        If Not (keyPressed = 8) And Not (keyPressed = ascDecSeparator) Then
            ' Codes 48 to 57 are the characters 0 to 9; any other key is replaced with the null
            ' character, which the TextBox ignores, and a beep sounds.
            If Not (keyPressed > 47 And keyPressed < 58) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtTotSP_Al2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim currencyDecimalSeparator As String = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        ' Same filter as for the alarm 1 set-point box: digits, backspace and the UI culture's
        ' currency decimal separator.
        Dim ascDecSeparator As Int16 = Asc(currencyDecimalSeparator)
        Dim keyPressed As Int16 = Asc(e.KeyChar)

        'Verify if the entered value is an "0-9",the DecimalSeparator or the BackSpace key
        If Not (keyPressed = 8) And Not (keyPressed = ascDecSeparator) Then
            If Not (keyPressed > 47 And keyPressed < 58) Then
                e.KeyChar = Chr(0)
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

    Private Sub dgViewLin_CellContentClick_2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub tabXM152_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabXM152.SelectedIndexChanged
        ' Every tab change writes the form's configuration through FunBlnSalvarConfigDB_XM152; its
        ' Boolean result is not checked here.
        Call FunBlnSalvarConfigDB_XM152()
    End Sub

    ''' <summary>
    ''' Writes both alarm types to the _Config row whose IndexCanal equals pintIndex, through the
    ''' gdbTrab connection; when no row matches, nothing is written.
    ''' </summary>
    Public Function FunBlnSaveOnlyAlarmsDB(ByVal pintIndex As Short, ByVal pintTipoAlarme1 As Short, ByVal pintTipoAlarme2 As Short) As Boolean
        Dim i As Integer = 0
        Dim rst As DAO.Recordset
        Dim strSQL, strnomeequi As String
        strnomeequi = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(i, strnomeequi)       'Get ID e nome equi

        strSQL = "SELECT * FROM " & strnomeequi & "_Config WHERE IndexCanal = " & pintIndex & " ;"

        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rst.EOF = False Then 'se a tabela não estiver vazia
            ' Edit followed by Update is the DAO sequence for changing the current row in place;
            ' only the first matching row is touched, and the recordset is closed on both paths.
            rst.Edit()
            rst.Fields("Alarme_1").Value = pintTipoAlarme1
            rst.Fields("Alarme_2").Value = pintTipoAlarme2
            rst.Update(1)
        End If
        rst.Close()
    End Function

    Private Sub dgViewSaida_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellContentClick
    End Sub

    ''' <summary>
    ''' Reads Alarme_1 and Alarme_2 of the _Config row for channel pintIndex into the ByRef
    ''' arguments. A missing row or a null field leaves the caller's value untouched, so callers
    ''' should preset defaults.
    ''' </summary>
    Public Function FunBlnGetOnlyAlarmsDB(ByVal pintIndex As Short, ByRef pintTipoAlarme1 As Short, ByRef pintTipoAlarme2 As Short) As Boolean
        Dim i As Integer = 0
        Dim rst As DAO.Recordset
        Dim strSQL, strnomeequi As String
        strnomeequi = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(i, strnomeequi)       'Get ID e nome equi

        strSQL = "SELECT * FROM " & strnomeequi & "_Config WHERE IndexCanal = " & pintIndex & " ;"

        rst = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rst.EOF = False Then 'se a tabela não estiver vazia

            ' The field value is converted implicitly to Short when it is assigned.
            If IsDBNull(rst.Fields("Alarme_1").Value) = False Then pintTipoAlarme1 = rst.Fields("Alarme_1").Value
            If IsDBNull(rst.Fields("Alarme_2").Value) = False Then pintTipoAlarme2 = rst.Fields("Alarme_2").Value
        End If
        rst.Close()
    End Function

    ''' <summary>
    ''' Gets the Alarm 1 and Alarm 2 values from Trab.mdb database (equipment _Config table) and put on pintMA11 and pintMA22
    ''' </summary>
    ''' <param name="pintMA11">MA11</param>
    ''' <param name="pintMA22">MA22</param>
    ''' <returns>True if operations ok. False otherwise</returns>
    Public Function FunIntGetValueAlarmFromDB(ByRef pintMA11 As Integer, ByRef pintMA22 As Integer) As Boolean
        Dim vindex As Integer = 0
        Dim strnomeequi As String = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(vindex, strnomeequi)

        Dim status As String = ""

        Dim vEnd, vInic As Integer
        status = ""

        vInic = 0
        vEnd = 0
        Dim strMneumonic, sstrSQL As String
        strMneumonic = ""
        sstrSQL = ""

        Try

            Dim strSQL As String
            strSQL = ""
            strSQL = "SELECT * FROM [" & strnomeequi & "_Config] WHERE Mnemonico = 'MA11' ;"
            ' MA11 and MA22 are single _Config entries, read by file path through Trab.mdb; the
            ' output grid handler treats each one as a bit mask with one bit per grid row.
            pintMA11 = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            strSQL = "SELECT * FROM [" & strnomeequi & "_Config] WHERE Mnemonico = 'MA22' ;"
            pintMA22 = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' True only when both reads finish. If the second read throws, pintMA11 already holds
            ' its new value while pintMA22 keeps the caller's value.
            FunIntGetValueAlarmFromDB = True

        Catch ex As Exception
            FunIntGetValueAlarmFromDB = False
        End Try
    End Function

    Private Sub dgViewSaida_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellEndEdit

    End Sub

    Private Sub dgViewSaida_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewSaida.CellValueChanged

        Dim vReturn As Boolean = False
        Dim vMA11 As Integer = 0
        Dim vMA22 As Integer = 0

        ' Skipped until the grid has been created, so changes made before it exists, such as
        ' during form setup, do not write to the database.
        If dgViewSaida.Created Then


            If dgViewSaida.Rows.Count > 0 Then
                ' The current masks are read first so that only the edited row's bit changes; if
                ' the read fails before assigning them, both start at 0.
                vReturn = FunIntGetValueAlarmFromDB(vMA11, vMA22)

                'modificar bit 1
                Dim strAlarme1 As String = dgViewSaida.Rows(e.RowIndex).Cells(1).Value
                Dim Alarme_old As Integer = 0
                ' GetStrings(90 + gintLanguage) is compared as the alarm 1 label for the selected
                ' language. A match sets bit e.RowIndex and any other text clears it, so a row's
                ' position is its bit position and reordering rows would move alarms to other
                ' bits.
                If StrComp(strAlarme1, GetStrings(90 + Mod_General.gintLanguage)) = 0 Then
                    Alarme_old = SetBit(vMA11, e.RowIndex) 'Set (1) Bit High
                Else
                    Alarme_old = ClearBit(vMA11, e.RowIndex) 'Clear (0) Bit Low
                End If

                'inserir mudança no registro
                If vMA11 <> Alarme_old Then 'Garante que só registra modificação se tiver feito Load ou salvamento.
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If


                'modificar bit 2
                Dim strAlarme2 As String = dgViewSaida.Rows(e.RowIndex).Cells(2).Value
                Dim Alarme_old2 As Integer = 0
                ' The alarm 2 label sits at 91 + gintLanguage and is checked against column 2 in
                ' the same way, driving the same bit of MA22.
                If StrComp(strAlarme2, GetStrings(91 + Mod_General.gintLanguage)) = 0 Then
                    Alarme_old2 = SetBit(vMA22, e.RowIndex) 'Set (1) Bit High
                Else
                    Alarme_old2 = ClearBit(vMA22, e.RowIndex) 'Clear (0) Bit Low
                End If

                'inserir mudança no registro
                If vMA22 <> Alarme_old2 Then 'Garante que só registra modificação se tiver feito Load ou salvamento.
                    If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                        Call frmMain.Sub_IndicarMudanca(True)
                    End If
                End If

                ' Both masks are written back on every cell change, whether or not their bit
                ' changed.
                If MDBFunInt_UpdateConfigXM152("MA11", Alarme_old) <= 0 Then
                    'erro
                End If

                If MDBFunInt_UpdateConfigXM152("MA22", Alarme_old2) <= 0 Then
                    'erro
                End If

            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim aaa As Integer
        Dim byt As Integer = 4
        aaa = SetBit(byt, 10)
        aaa = aaa
    End Sub

    Private Sub dgViewSaida_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.LostFocus

    End Sub

    ''' <summary>
    ''' Same rescaling as the first channel's handler, using fcmbTipoSensor(1), fintPDecimal(1), the
    ''' _C2 spin boxes, column 1 of the alarm arrays and the PD1 entry.
    ''' </summary>
    Private Sub cmbPontoDecimal_C2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C2.SelectedIndexChanged
        Dim vintGrauengeAnt As Integer = 1
        Dim decValor As Decimal = 0
        Dim i As Integer = 0
        Dim vintIndMax As Decimal
        Dim vintIndMin As Decimal
        Dim vSngGrauenge As Integer = 0
        Dim vintIncrement As Single = 0
        Dim vintDecimalPlaces As Integer = 0
        Dim vTipoSensor As Integer = 0
        Dim vindex As Integer = 0

        Dim rst As DAO.Recordset
        Dim strSQL, strnomeequi As String
        strSQL = ""
        strnomeequi = ""
        vintIndMax = 0
        vintIndMin = 0
        vSngGrauenge = 0
        Try
            Call Mod_Comm.Sub_GetIDandNomeEqui(vindex, strnomeequi)       'Get ID e nome equi

            If fcmbTipoSensor(1).SelectedIndex = 9 Then
                vTipoSensor = 11
            ElseIf fcmbTipoSensor(1).SelectedIndex = 10 Then
                vTipoSensor = 15
            Else
                vTipoSensor = fcmbTipoSensor(1).SelectedIndex
            End If

            ' Re-selecting the same places exits without rescaling; otherwise the old factor is
            ' taken first, because fintPDecimal(1) is overwritten on the next line.
            If fintPDecimal(1) = cmbPontoDecimal_C2.SelectedIndex Then Exit Sub
            vintGrauengeAnt = CInt(10 ^ Math.Max(fintPDecimal(1), 0))
            fintPDecimal(1) = cmbPontoDecimal_C2.SelectedIndex


            'Nome da tabela destino
            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & vindex & " AND TipoSensor = " & vTipoSensor & ";"

            ' When no Equip_Detail row matches, both limits stay 0 and every channel 2 control is
            ' clamped to 0.
            rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rst.EOF = False Then 'se a tabela não estiver vazia
                If IsDBNull(rst.Fields("IndMax").Value) Then
                    rst.Close()
                    Exit Sub
                Else
                    vintIndMax = CInt(rst.Fields("IndMax").Value)
                    If IsDBNull(rst.Fields("IndMin").Value) Then
                        rst.Close()
                        Exit Sub
                    Else
                        vintIndMin = CInt(rst.Fields("IndMin").Value)
                    End If
                End If
            End If
            rst.Close()

            ' Divisor and step for the new places as for channel 1; index 3 gives a divisor of
            ' 1000, a step of 0.001 and three places.
            Select Case cmbPontoDecimal_C2.SelectedIndex
                Case 0
                    vSngGrauenge = 1
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 0
                Case 1
                    vSngGrauenge = 10
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 1
                Case 2
                    vSngGrauenge = 100
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 2
                Case 3
                    vSngGrauenge = 1000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 3
                Case 4
                    vSngGrauenge = 10000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 4
            End Select

            ' The value is multiplied by the old factor and divided by the new one; 12.5 shown
            ' with one place becomes 12.5 × 10 / 10000 = 0.0125 with four places, and is then
            ' clamped to the new limits.
            decValor = nUpDowOffSet_C2.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowOffSet_C2.Maximum = vintIndMax
            nUpDowOffSet_C2.Minimum = vintIndMin
            nUpDowOffSet_C2.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowOffSet_C2.Increment = vintIncrement
            nUpDowOffSet_C2.DecimalPlaces = vintDecimalPlaces

            decValor = nUpDowIndMax_C2.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMax_C2.Maximum = vintIndMax
            nUpDowIndMax_C2.Minimum = vintIndMin
            nUpDowIndMax_C2.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMax_C2.Increment = vintIncrement
            nUpDowIndMax_C2.DecimalPlaces = vintDecimalPlaces

            decValor = nUpDowIndMin_C2.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMin_C2.Maximum = vintIndMax
            nUpDowIndMin_C2.Minimum = vintIndMin
            nUpDowIndMin_C2.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMin_C2.Increment = vintIncrement
            nUpDowIndMin_C2.DecimalPlaces = vintDecimalPlaces

            'SEPARAR SPxA1,SPxA2
            For i = 1 To 2
                ' The second index 1 selects this channel's hysteresis and set point for alarms 1
                ' and 2.
                decValor = fUpDowHisterese(i, 1).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowHisterese(i, 1).Maximum = vintIndMax
                fUpDowHisterese(i, 1).Minimum = vintIndMin
                fUpDowHisterese(i, 1).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
                fUpDowHisterese(i, 1).Increment = vintIncrement
                fUpDowHisterese(i, 1).DecimalPlaces = vintDecimalPlaces

                decValor = fUpDowSetPoint(i, 1).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowSetPoint(i, 1).Maximum = vintIndMax
                fUpDowSetPoint(i, 1).Minimum = vintIndMin
                fUpDowSetPoint(i, 1).Increment = vintIncrement
                fUpDowSetPoint(i, 1).DecimalPlaces = vintDecimalPlaces
                fUpDowSetPoint(i, 1).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)

            Next

            ' Compared with this channel's stored PD1; only a difference, on a file that was
            ' opened or saved, marks the change.
            strSQL = "SELECT * FROM [" & strnomeequi & "_Config] WHERE Mnemonico = 'PD1' ;"
            If cmbPontoDecimal_C2.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then 'Garante que só registra modificação se tiver feito Load ou salvamento.
                    Call frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rescaling again for the third channel, using fcmbTipoSensor(2), fintPDecimal(2), the
    ''' _C3 spin boxes, column 2 of the alarm arrays and the PD2 entry.
    ''' </summary>
    Private Sub cmbPontoDecimal_C3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal_C3.SelectedIndexChanged
        Dim vintGrauengeAnt As Integer = 1
        Dim decValor As Decimal = 0
        Dim i As Integer = 0
        Dim vintIndMax As Decimal
        Dim vintIndMin As Decimal
        Dim vSngGrauenge As Integer = 0
        Dim vintIncrement As Single = 0
        Dim vintDecimalPlaces As Integer = 0
        Dim vTipoSensor As Integer = 0
        Dim vindex As Integer = 0

        Dim rst As DAO.Recordset
        Dim strSQL, strnomeequi As String
        strSQL = ""
        strnomeequi = ""
        vintIndMax = 0
        vintIndMin = 0
        vSngGrauenge = 0
        Try
            Call Mod_Comm.Sub_GetIDandNomeEqui(vindex, strnomeequi)       'Get ID e nome equi

            If fcmbTipoSensor(2).SelectedIndex = 9 Then
                vTipoSensor = 11
            ElseIf fcmbTipoSensor(2).SelectedIndex = 10 Then
                vTipoSensor = 15
            Else
                vTipoSensor = fcmbTipoSensor(2).SelectedIndex
            End If

            ' The old factor must be computed here, before fintPDecimal(2) is replaced by the new
            ' index.
            If fintPDecimal(2) = cmbPontoDecimal_C3.SelectedIndex Then Exit Sub
            vintGrauengeAnt = CInt(10 ^ Math.Max(fintPDecimal(2), 0))
            fintPDecimal(2) = cmbPontoDecimal_C3.SelectedIndex


            'Nome da tabela destino
            strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & vindex & " AND TipoSensor = " & vTipoSensor & ";"

            ' The limits come from gdbConst, matched by equipment index and sensor type code; a
            ' null limit leaves every _C3 control as it was.
            rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rst.EOF = False Then 'se a tabela não estiver vazia
                If IsDBNull(rst.Fields("IndMax").Value) Then
                    rst.Close()
                    Exit Sub
                Else
                    vintIndMax = CInt(rst.Fields("IndMax").Value)
                    If IsDBNull(rst.Fields("IndMin").Value) Then
                        rst.Close()
                        Exit Sub
                    Else
                        vintIndMin = CInt(rst.Fields("IndMin").Value)
                    End If
                End If
            End If
            rst.Close()

            Select Case cmbPontoDecimal_C3.SelectedIndex
                Case 0
                    vSngGrauenge = 1
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 0
                Case 1
                    vSngGrauenge = 10
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 1
                Case 2
                    vSngGrauenge = 100
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 2
                Case 3
                    vSngGrauenge = 1000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 3
                Case 4
                    vSngGrauenge = 10000
                    vintIndMax = vintIndMax / vSngGrauenge
                    vintIndMin = vintIndMin / vSngGrauenge
                    vintIncrement = 1 / vSngGrauenge
                    vintDecimalPlaces = 4
            End Select

            ' Going from two places to none turns 3.45 into 3.45 × 100 / 1 = 345, which is then
            ' clamped to the unscaled limits.
            decValor = nUpDowOffSet_C3.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowOffSet_C3.Maximum = vintIndMax
            nUpDowOffSet_C3.Minimum = vintIndMin
            nUpDowOffSet_C3.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowOffSet_C3.Increment = vintIncrement
            nUpDowOffSet_C3.DecimalPlaces = vintDecimalPlaces

            decValor = nUpDowIndMax_C3.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMax_C3.Maximum = vintIndMax
            nUpDowIndMax_C3.Minimum = vintIndMin
            nUpDowIndMax_C3.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMax_C3.Increment = vintIncrement
            nUpDowIndMax_C3.DecimalPlaces = vintDecimalPlaces

            decValor = nUpDowIndMin_C3.Value * vintGrauengeAnt / vSngGrauenge
            nUpDowIndMin_C3.Maximum = vintIndMax
            nUpDowIndMin_C3.Minimum = vintIndMin
            nUpDowIndMin_C3.Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
            nUpDowIndMin_C3.Increment = vintIncrement
            nUpDowIndMin_C3.DecimalPlaces = vintDecimalPlaces

            'SEPARAR SPxA1,SPxA2
            For i = 1 To 2
                ' The second index 2 selects the third channel's hysteresis and set-point boxes.
                decValor = fUpDowHisterese(i, 2).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowHisterese(i, 2).Maximum = vintIndMax
                fUpDowHisterese(i, 2).Minimum = vintIndMin
                fUpDowHisterese(i, 2).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)
                fUpDowHisterese(i, 2).Increment = vintIncrement
                fUpDowHisterese(i, 2).DecimalPlaces = vintDecimalPlaces

                decValor = fUpDowSetPoint(i, 2).Value * vintGrauengeAnt / vSngGrauenge
                fUpDowSetPoint(i, 2).Maximum = vintIndMax
                fUpDowSetPoint(i, 2).Minimum = vintIndMin
                fUpDowSetPoint(i, 2).Increment = vintIncrement
                fUpDowSetPoint(i, 2).DecimalPlaces = vintDecimalPlaces
                fUpDowSetPoint(i, 2).Value = Math.Max(Math.Min(decValor, vintIndMax), vintIndMin)

            Next

            ' Only a choice that differs from the stored PD2, on a file that was opened or saved,
            ' marks the form as changed.
            strSQL = "SELECT * FROM [" & strnomeequi & "_Config] WHERE Mnemonico = 'PD2' ;"
            If cmbPontoDecimal_C3.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then 'Garante que só registra modificação se tiver feito Load ou salvamento.
                    Call frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
