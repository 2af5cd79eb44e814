' Loads the I210 configuration form's option lists from the Access databases and moves the
' retransmission settings between the form's controls and the equipment's configuration table. The
' constructor first maps designer controls into per-alarm arrays. Sub_InicializaI210 then fills
' the combo boxes, trimming the alarm conditions by firmware version, before
' FunBlnUpdateControlsI210 is called. FunblnSaveDBCtrlRetrans and SubUpdateCtrlRetrans mirror each
' other: one packs the two range combos into one code and stores the numeric fields as 16-bit
' two's-complement values, and the other reads them back by mnemonic and undoes both encodings.
' The stored range code indexes into the item order set during initialization.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Convert

Imports System.Data.OleDb


Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed 1 and 2 for the two alarms; element 0 stays Nothing in all four arrays.
    ''' </summary>
    Friend fcmbCondAlarme(2) As ComboBox
    Dim fUpDowHisterese(2) As NumericUpDown
    Dim fUpDowTEspera(2) As NumericUpDown
    Dim fUpDowSetPoint(2) As NumericUpDown

    Dim fintCanal As Integer = 1
    Dim fintPDecimal As Integer = -1

    Private sObjBussinesI210 As New cls_Business_I210

    Dim fblnCameFromAjustaMaxMinLin As Boolean = False

    ''' <summary>
    ''' Upper bound 20, so 21 slots, 0 to 20.
    ''' </summary>
    Dim fdgvAuxLin(20) As LinAux

    Private Sub frmI210_Config_Load(sender As Object, e As EventArgs)

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()

        ' These assignments must come before Sub_InicializaI210, which uses fcmbCondAlarme(1) and
        ' (2). If they were still Nothing, the first access would throw, its Catch would swallow
        ' the error, and every list after the sensor and decimal combos would stay empty.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2

        fUpDowTEspera(1) = nUpDowA1TEspera1
        fUpDowTEspera(2) = nUpDowA2TEspera1

        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2


        Call Sub_InicializaI210()

        Call FunBlnUpdateControlsI210()


    End Sub

    ''' <summary>
    ''' Writes the retransmission settings one mnemonic per value through
    ''' MDBFunInt_UpdateConfigI210. Returns False if any write reports zero or less, or if an
    ''' exception occurs. A failed write does not stop the later ones, so a False result can leave
    ''' some values saved and others not.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim lblnReturn As Boolean = True
        Dim lsngValueToSet As Single = 0
        Dim lblnHasError As Boolean = False

        Try

            ' RTTYP packs both combos as the Faixa index times 2 plus the Referencia index: 4-20
            ' mA with the second reference gives 1*2+1 = 3. If either combo has no selection (-1),
            ' no branch matches and the initial 0 is stored.
            If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
                lsngValueToSet = 0
            ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
                lsngValueToSet = 1
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
                lsngValueToSet = 2
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
                lsngValueToSet = 3
            End If

            If MDBFunInt_UpdateConfigI210("RTTYP", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            ' Negatives become their 16-bit two's-complement form: -5 gives 65536 - 5 = 65531.
            ' Rounding keeps the fraction rather than scaling it, so 12.34 with one decimal is
            ' stored as 12.3. Math.Round throws for a pintPDecimal below 0 or above 28, which the
            ' Catch turns into False with the earlier writes already stored.
            lsngValueToSet = Math.Round(nUpDwnLHigh.Value, pintPDecimal)
            If lsngValueToSet < 0 Then
                lsngValueToSet = 65536 - (lsngValueToSet * -1)
            End If
            If MDBFunInt_UpdateConfigI210("RTMAX", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            ' Same rounding and two's-complement mapping as RTMAX, here and for the three values
            ' below.
            lsngValueToSet = Math.Round(nUpDwnLLow.Value, pintPDecimal)
            If lsngValueToSet < 0 Then
                lsngValueToSet = 65536 - (lsngValueToSet * -1)
            End If
            If MDBFunInt_UpdateConfigI210("RTMIN", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            lsngValueToSet = Math.Round(Me.nUpDwnVSeg.Value, pintPDecimal)
            If lsngValueToSet < 0 Then
                lsngValueToSet = 65536 - (lsngValueToSet * -1)
            End If
            If MDBFunInt_UpdateConfigI210("BURVAL", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            lsngValueToSet = Math.Round(Me.nUpDwnZero.Value, pintPDecimal)
            If lsngValueToSet < 0 Then
                lsngValueToSet = 65536 - (lsngValueToSet * -1)
            End If
            If MDBFunInt_UpdateConfigI210("OUTZRADJ", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            lsngValueToSet = Math.Round(Me.nUpDwnSpan.Value, pintPDecimal)
            If lsngValueToSet < 0 Then
                lsngValueToSet = 65536 - (lsngValueToSet * -1)
            End If
            If MDBFunInt_UpdateConfigI210("OUTSPADJ", lsngValueToSet) <= 0 Then
                lblnHasError = True
            End If

            ' GoTo leaves the Try with lblnReturn already False; the label only assigns the
            ' result.
            If lblnHasError Then
                lblnReturn = False
                GoTo ErrorHandler
            End If

        Catch ex As Exception
            lblnReturn = False
        End Try

ErrorHandler:
        FunblnSaveDBCtrlRetrans = lblnReturn
    End Function

    ''' <summary>
    ''' Reads each retransmission mnemonic from the equipment's _Config table in Trab.mdb and sets
    ''' the matching control, skipping any value returned as -1, which the code treats as absent.
    ''' Because the save side stores -1 as 65535, a saved -1 never collides with that marker. There
    ''' is no Try here, so a value outside a NumericUpDown's Minimum and Maximum raises
    ''' ArgumentOutOfRangeException to the caller.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()

        Dim lintIDEquip As Integer = 0
        Dim lintMaxtmp As Integer
        Dim lintMintmp As Integer
        Dim lintZeroCalibtmp As Integer
        Dim lintSpanCalibtmp As Integer
        Dim lintVSegtmp As Integer

        Dim lstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)

        ' Sub_InicializaI210 disables these two; loading the values turns them back on.
        nUpDwnLHigh.Enabled = True
        nUpDwnLLow.Enabled = True

        Dim strsql As String
        Dim lfltTempValue As Single

        ' The table name is the equipment name from Sub_GetIDandNomeEqui with _Config appended, in
        ' brackets.
        strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If lfltTempValue <> -1 Then
            ' Inverse of the RTTYP packing in FunblnSaveDBCtrlRetrans; a code other than 0 to 3
            ' leaves both combos as they were.
            If lfltTempValue = 0 Then
                Me.cmbTRFaixa.SelectedIndex = 0
                Me.cmbTRReferencia.SelectedIndex = 0
            ElseIf lfltTempValue = 1 Then
                Me.cmbTRFaixa.SelectedIndex = 0
                Me.cmbTRReferencia.SelectedIndex = 1
            ElseIf lfltTempValue = 2 Then
                Me.cmbTRFaixa.SelectedIndex = 1
                Me.cmbTRReferencia.SelectedIndex = 0
            ElseIf lfltTempValue = 3 Then
                Me.cmbTRFaixa.SelectedIndex = 1
                Me.cmbTRReferencia.SelectedIndex = 1
            End If
        End If

        lintMaxtmp = 0
        strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'RTMAX' ;"
        lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If lfltTempValue <> -1 Then

            ' The clamp only feeds the bit test; the value shown is computed from the unclamped
            ' lfltTempValue. Bit 15 set means a stored negative: 65531 gives -(65536 - 65531) =
            ' -5, while 32767 has the bit clear and is shown as 32767.
            If lfltTempValue > 65535 Then
                lintMaxtmp = 65535
            Else
                lintMaxtmp = CInt(lfltTempValue)
            End If

            If lintMaxtmp And &H8000 Then
                Me.nUpDwnLHigh.Value = CDec((-1) * (65536 - lfltTempValue))
            Else
                Me.nUpDwnLHigh.Value = CDec(lfltTempValue)
            End If
        End If

        lintMintmp = 0
        ' Same decoding as RTMAX, repeated for RTMIN, BURVAL, OUTZRADJ and OUTSPADJ; each With
        ' block sets the control named on its With line.
        With nUpDwnLLow

            strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'RTMIN' ;"
            lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If lfltTempValue <> -1 Then

                If lfltTempValue > 65535 Then
                    lintMintmp = 65535
                Else
                    lintMintmp = CInt(lfltTempValue)
                End If

                If lintMintmp And &H8000 Then
                    .Value = CDec((-1) * (65536 - lfltTempValue))
                Else
                    .Value = CDec(lfltTempValue)
                End If
            End If
        End With

        lintVSegtmp = 0
        With nUpDwnVSeg

            strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'BURVAL' ;"
            lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If lfltTempValue <> -1 Then

                If lfltTempValue > 65535 Then
                    lintVSegtmp = 65535
                Else
                    lintVSegtmp = CInt(lfltTempValue)
                End If

                If lintVSegtmp And &H8000 Then
                    .Value = CDec((-1) * (65536 - lfltTempValue))
                Else
                    .Value = CDec(lfltTempValue)
                End If
            End If
        End With

        lintZeroCalibtmp = 0
        With nUpDwnZero

            strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'OUTZRADJ' ;"
            lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If lfltTempValue <> -1 Then

                If lfltTempValue > 65535 Then
                    lintZeroCalibtmp = 65535
                Else
                    lintZeroCalibtmp = CInt(lfltTempValue)
                End If

                If lintZeroCalibtmp And &H8000 Then
                    .Value = CDec((-1) * (65536 - lfltTempValue))
                Else
                    .Value = CDec(lfltTempValue)
                End If
            End If
        End With

        lintSpanCalibtmp = 0
        With nUpDwnSpan

            strsql = "SELECT * FROM [" & lstrNomeEquip & "_Config] WHERE Mnemonico = 'OUTSPADJ' ;"
            lfltTempValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If lfltTempValue <> -1 Then

                If lfltTempValue > 65535 Then
                    lintSpanCalibtmp = 65535
                Else
                    lintSpanCalibtmp = CInt(lfltTempValue)
                End If

                If lintSpanCalibtmp And &H8000 Then
                    .Value = CDec((-1) * (65536 - lfltTempValue))
                Else
                    .Value = CDec(lfltTempValue)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the form's lists from Trab.mdb and then Constante.mdb, reusing one connection object
    ''' that is closed and reopened with a new connection string. The empty Catch swallows any
    ''' exception, so a failure leaves every list after that point unfilled, while the menu
    ''' adjustments after the Try still run.
    ''' </summary>
    Public Sub Sub_InicializaI210()
        Dim lobjDataReader_Nome As OleDbDataReader
        Dim lobjDataReader_Detail As OleDbDataReader
        Dim lobjDataReader_CAlarme As OleDbDataReader = Nothing
        Dim lobjDataReader_PontoDecimal As OleDbDataReader

        Dim lintStatus As ConnectionState
        Dim lintIDEquip As Integer
        Dim lstrNome As String
        Dim lstrNomeEquipDetail As String
        Dim lstrCommand As String
        Dim lstrTabela_Modbus As String
        Dim lstrTextToAdd As String
        Dim strTmp As String
        Dim intVerMajor As Integer
        Dim intVerMinor As Integer
        Dim intVerBuild As Integer
        Dim oMyCn As OleDbConnection = New OleDbConnection
        Dim objMyCmd As OleDbCommand = New OleDbCommand

        Try

            ' This language-dependent suffix picks which CondAlarme column supplies the alarm
            ' texts below.
            lstrTextToAdd = GetStrings(392 + gintLanguage)

            lstrCommand = Nothing

            oMyCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            lintStatus = oMyCn.State
            If oMyCn.State = ConnectionState.Closed Then
                oMyCn.Open()
            End If
            objMyCmd.Connection = oMyCn

            lintIDEquip = 0
            lstrNome = ""
            ' The id and name from this call are replaced by the first Equipamento row. Only that
            ' row is read, and an empty table makes Item throw into the Catch.
            Call Sub_GetIDandNomeEqui(lintIDEquip, lstrNome)
            lstrCommand = "SELECT * FROM Equipamento ; "
            objMyCmd.CommandText = lstrCommand
            lobjDataReader_Nome = objMyCmd.ExecuteReader
            lobjDataReader_Nome.Read()

            lintIDEquip = lobjDataReader_Nome.Item("EqId")
            lstrNomeEquipDetail = lobjDataReader_Nome.Item("Nome")
            ' The global gstrEquip becomes the name, then /V, then the version converted to an
            ' integer by CInt.
            gstrEquip = lobjDataReader_Nome.Item("Nome") & "/V" & CInt(lobjDataReader_Nome.Item("Versao"))
            lobjDataReader_Nome.Close()
            oMyCn.Close()


            oMyCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            lintStatus = oMyCn.State
            If oMyCn.State = ConnectionState.Closed Then
                oMyCn.Open()
            End If
            objMyCmd.Connection = oMyCn

            lstrTabela_Modbus = ""
            lstrTabela_Modbus = lstrNomeEquipDetail & "_Modbus"

            ' The Modbus table is copied from the constant database into Trab.mdb only when
            ' monitoring is unchecked and gintOnLineStatus is 0.
            If Not frmMain._tbToolBar_Monitoracao.Checked Then
                If gintOnLineStatus = 0 Then
                    Call ModSub_CopiaTabela(lstrTabela_Modbus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", lstrTabela_Modbus)
                End If
            End If

            strTmp = ""

            cmbTipoSensor.Items.Clear()
            ' Sensor names for this equipment id, ordered by TipoSensor. Null names are skipped,
            ' so combo positions count only the non-null rows.
            lstrCommand = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(lintIDEquip) & " ORDER BY TipoSensor ASC "
            objMyCmd.CommandText = lstrCommand
            lobjDataReader_Detail = objMyCmd.ExecuteReader
            Do While lobjDataReader_Detail.Read()
                If Not IsDBNull(lobjDataReader_Detail.Item("NomeSensor")) Then
                    Me.cmbTipoSensor.Items.Add(lobjDataReader_Detail.Item("NomeSensor"))
                End If
            Loop
            lobjDataReader_Detail.Close()

            cmbPontoDecimal.Items.Clear()
            lstrCommand = "SELECT * FROM Ponto_Decimal_I ; "
            objMyCmd.CommandText = lstrCommand
            lobjDataReader_PontoDecimal = objMyCmd.ExecuteReader
            Do While lobjDataReader_PontoDecimal.Read()
                If Not IsDBNull(lobjDataReader_PontoDecimal.Item("Formato")) Then
                    cmbPontoDecimal.Items.Add(lobjDataReader_PontoDecimal.Item("Formato"))
                End If
            Loop
            lobjDataReader_PontoDecimal.Close()

            lstrCommand = "SELECT * FROM I210_CAlarme ORDER BY [INDEX] ASC ; "
            objMyCmd.CommandText = lstrCommand
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()
            lobjDataReader_CAlarme = objMyCmd.ExecuteReader
            ' Both alarm combos get identical lists in INDEX order, so an item position means the
            ' same condition on either alarm.
            Do While lobjDataReader_CAlarme.Read()
                If Not IsDBNull(lobjDataReader_CAlarme.Item("CondAlarme" & lstrTextToAdd)) Then
                    fcmbCondAlarme(1).Items.Add(lobjDataReader_CAlarme.Item("CondAlarme" & lstrTextToAdd))
                    fcmbCondAlarme(2).Items.Add(lobjDataReader_CAlarme.Item("CondAlarme" & lstrTextToAdd))
                End If
            Loop

            ' Bitwise And: the block runs when gintOnLineStatus shares any set bit with
            ' gcstOnlineState.
            If gintOnLineStatus And gcstOnlineState Then
                intVerMajor = 0
                intVerMinor = 0
                intVerBuild = 0
                Call FunGetFirmwareVersion(intVerMajor, intVerMinor, intVerBuild)
                ' True for firmware below 1.1.3. Worked cases: 1.1.2 drops positions 7 to 9 only
                ' and keeps 0 to 6; 1.0.9 also drops 4 to 6, leaving 0 to 3.
                If Not (intVerMajor > 1 Or (intVerMajor = 1 And intVerMinor > 1) Or (intVerMajor = 1 And intVerMinor = 1 And intVerBuild >= 3)) Then
                    ' Items are removed from the highest index down so each removal leaves the
                    ' lower positions unchanged. Firmware older than 1.1.3 loses entries 7 to 9
                    ' and needs at least ten entries; fewer raises an exception, and the outer
                    ' Catch then skips everything after it, including the range combos.
                    Call fcmbCondAlarme(1).Items.RemoveAt(9)
                    Call fcmbCondAlarme(1).Items.RemoveAt(8)
                    Call fcmbCondAlarme(1).Items.RemoveAt(7)
                    Call fcmbCondAlarme(2).Items.RemoveAt(9)
                    Call fcmbCondAlarme(2).Items.RemoveAt(8)
                    Call fcmbCondAlarme(2).Items.RemoveAt(7)

                    ' For these older versions, the relay configuration is unchecked and its group
                    ' boxes are hidden.
                    Me.configRele1.CheckState = CheckState.Unchecked
                    Me.configRele2.CheckState = CheckState.Unchecked

                    Me.gbConfigRele1.Visible = False
                    Me.gbConfigRele2.Visible = False

                    ' True below 1.1.2. Since the first removal needed at least ten items, at
                    ' least seven remain, so positions 4 to 6 exist.
                    If Not (intVerMajor > 1 Or (intVerMajor = 1 And intVerMinor > 1) Or (intVerMajor = 1 And intVerMinor = 1 And intVerBuild >= 2)) Then
                        Call fcmbCondAlarme(1).Items.RemoveAt(6)
                        Call fcmbCondAlarme(1).Items.RemoveAt(5)
                        Call fcmbCondAlarme(1).Items.RemoveAt(4)
                        Call fcmbCondAlarme(2).Items.RemoveAt(6)
                        Call fcmbCondAlarme(2).Items.RemoveAt(5)
                        Call fcmbCondAlarme(2).Items.RemoveAt(4)
                    End If

                End If
            End If

            ' The reader stays open until the trimming is done. If an exception occurs before this
            ' line, it is closed in the Finally block.
            lobjDataReader_CAlarme.Close()

            ' Unlike the other combos, this one is not cleared first, so each call appends the
            ' four entries again.
            cmbTipoBurnOut.Items.Add("Off")
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")

            ' This position order is what RTTYP codes index: 0 is 0-20 mA/0-10 V and 1 is 4-20
            ' mA/2-10 V.
            Me.cmbTRFaixa.Items.Clear()
            Me.cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            Me.cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

            Me.cmbTRReferencia.Items.Clear()
            Me.cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))
            Me.cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))

            ' These stay disabled until SubUpdateCtrlRetrans loads values and enables them.
            Me.nUpDwnLHigh.Enabled = False
            Me.nUpDwnLLow.Enabled = False

            'Limpar o Resto
            oMyCn.Close()
            oMyCn.Dispose()
            objMyCmd.Dispose()

        Catch ex As Exception

        Finally
            ' Runs on success and failure. It closes the alarm reader if it was opened, then
            ' closes and disposes the connection and command again; OleDbConnection.Close on an
            ' already closed connection does nothing.
            If lobjDataReader_CAlarme IsNot Nothing Then
                lobjDataReader_CAlarme.Close()
            End If
            oMyCn.Close()
            oMyCn.Dispose()
            objMyCmd.Dispose()
        End Try

        ' Runs after the Try, whether or not initialization succeeded.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)


    End Sub
End Class
