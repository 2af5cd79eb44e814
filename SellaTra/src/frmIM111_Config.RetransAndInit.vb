' Builds the IM111 configuration form, fills its selection lists from the Trab.mdb and
' Constante.mdb Access databases, and moves the analog retransmission settings between the form
' and the equipment's "_Config" table. The constructor first maps the alarm and numeric controls
' into arrays, then calls Sub_InicializaIM111 to fill the lists, then calls
' FunBlnUpdateControlsIM111. FunblnSaveDBCtrlRetrans and SubUpdateCtrlRetrans are inverse halves
' of the same scheme. Both encode the range and reference combo pair as one code from 0 to 3, and
' store signed values as 16-bit two's complement. They depend on the item order that
' Sub_InicializaIM111 gives cmbTRFaixa and cmbTRReferencia.
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_DataBase

Partial Public Class frmIM111_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indexed by alarm number: slots 1 and 2 are filled in the constructor and slot 0 stays
    ''' Nothing, so loops over these arrays must start at 1.
    ''' </summary>
    Friend fcmbCondAlarme(2) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(2) As System.Windows.Forms.NumericUpDown
    Private fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1
    Private sObjBussinesIM111 As New cls_Business_IM111
    Private fblnCameFromAjustaMaxMinLin As Boolean = False
    Private fdgvAuxLin(20) As LinAux

    Private Sub frmIM111_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain. The control arrays are filled
    ''' before Sub_InicializaIM111 runs, because that routine fills fcmbCondAlarme(1) and (2) by
    ''' index.
    ''' </summary>
    Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        Call frmMain.Show()

        'Parte altamente adaptável entre equipamentos
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        ' The setpoint, hysteresis and wait-time arrays follow the same 1-based layout as
        ' fcmbCondAlarme.
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowA1TEspera1
        fUpDowTEspera(2) = nUpDowA2TEspera1
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        'Parte altamente adaptável entre equipamentos
        Call Sub_InicializaIM111()
        ' Runs after the lists are filled, so any selection it makes has items to choose from.
        Call FunBlnUpdateControlsIM111()
        'End of parte altamente adaptável entre equipamentos 

    End Sub

    ''' <summary>
    ''' Writes the six retransmission settings to the configuration table through
    ''' MDBFunInt_UpdateConfigIM111 and returns False if any write returns zero or less or if an
    ''' exception is raised. A failed write does not stop the later writes, and nothing already
    ''' written is undone.
    ''' </summary>
    Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim bytIndex As Byte = 0
        Dim blnFuncOk As Boolean
        Dim bytData As Single = 0
        Dim blnIsDataToSend As Boolean = False


        FunblnSaveDBCtrlRetrans = True

        Try
            ' The two combo indices become one code, range index * 2 + reference index. For
            ' example, range 1 with reference 0 gives 2. If either combo has no selection, no
            ' branch matches and the code stays 0.
            If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
                bytData = 0
            ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
                bytData = 1
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
                bytData = 2
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
                bytData = 3
            End If

            If MDBFunInt_UpdateConfigIM111("RTTYP", bytData) <= 0 Then
                blnIsDataToSend = True
            End If


            ' Rounds to pintPDecimal fractional digits. Math.Round throws for a negative digit
            ' count, and the Catch below then turns that into a False result.
            bytData = Math.Round(nUpDwnLHigh.Value, pintPDecimal)
            If bytData < 0 Then
                ' Stores a negative value as its 16-bit two's complement: -5 becomes 65536 - 5 =
                ' 65531. SubUpdateCtrlRetrans reverses this when it reads bit 15. The same
                ' conversion is repeated for RTMIN, BURVAL, OUTZRADJ and OUTSPADJ.
                bytData = 65536 - (bytData * -1)
            End If

            If MDBFunInt_UpdateConfigIM111("RTMAX", bytData) <= 0 Then
                blnIsDataToSend = True
            End If

            bytData = Math.Round(nUpDwnLLow.Value, pintPDecimal)
            If bytData < 0 Then
                bytData = 65536 - (bytData * -1)
            End If

            If MDBFunInt_UpdateConfigIM111("RTMIN", bytData) <= 0 Then
                blnIsDataToSend = True
            End If

            bytData = Math.Round(nUpDwnVSeg.Value, pintPDecimal)
            If bytData < 0 Then
                bytData = 65536 - (bytData * -1)
            End If

            If MDBFunInt_UpdateConfigIM111("BURVAL", bytData) <= 0 Then
                blnIsDataToSend = True
            End If

            bytData = Math.Round(nUpDwnZero.Value, pintPDecimal)
            If bytData < 0 Then
                bytData = 65536 - (bytData * -1)
            End If

            If MDBFunInt_UpdateConfigIM111("OUTZRADJ", bytData) <= 0 Then
                blnIsDataToSend = True
            End If

            bytData = Math.Round(nUpDwnSpan.Value, pintPDecimal)

            If bytData < 0 Then
                bytData = 65536 - (bytData * -1)
            End If

            If MDBFunInt_UpdateConfigIM111("OUTSPADJ", bytData) <= 0 Then
                blnIsDataToSend = True
            End If
            ' The failure flag is checked only after all six writes have been tried.
            If blnIsDataToSend = True Then
                FunblnSaveDBCtrlRetrans = False
                Exit Function
            End If


        Catch ex As Exception
            ' Any exception during encoding or writing is reported only through the False result.
            FunblnSaveDBCtrlRetrans = False
        End Try

    End Function

    ''' <summary>
    ''' Loads the six retransmission settings from the equipment's "_Config" table in Trab.mdb,
    ''' matching each row by its Mnemonico column, and reverses the encoding used by
    ''' FunblnSaveDBCtrlRetrans. There is no Try block here. A stored value outside a
    ''' NumericUpDown's Minimum/Maximum makes the Value setter throw ArgumentOutOfRangeException to
    ''' the caller.
    ''' </summary>
    Sub SubUpdateCtrlRetrans()

        Dim bytIndex As Byte = 0
        Dim blnFuncOk As Boolean
        Dim bytData As Single = 0
        Dim sintLim As Int32 = 0
        Dim eqId As Integer = 0
        Dim szDBNomeEQipId As String = ""
        Dim strCommand As String
        Dim szDBNomeEQipParam As String = ""


        ' Supplies the equipment name that prefixes the "_Config" table name in each query below.
        Call Sub_GetIDandNomeEqui(eqId, szDBNomeEQipId)

        'Show controls data from Database (by eqID).   
        nUpDwnLHigh.Enabled = True
        ' Re-enables the high and low limits that Sub_InicializaIM111 disables.
        nUpDwnLLow.Enabled = True


        strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'RTTYP' ;"
        bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
        ' A result of -1 leaves the controls as they are, so a missing row keeps the previous
        ' selection. A code outside 0 to 3 also changes nothing.
        If bytData <> -1 Then
            If bytData = 0 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 0
            ElseIf bytData = 1 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 1
            ElseIf bytData = 2 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 0
            ElseIf bytData = 3 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 1
            End If
        End If

        sintLim = 0
        strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'RTMAX' ;"
        bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
        If bytData <> -1 Then
            ' The clamp feeds only the bit-15 sign test. The conversion below still uses the
            ' unclamped value.
            If bytData > 65535 Then
                sintLim = 65535
            Else
                sintLim = bytData
            End If
            ' Bit 15 set means the stored word is negative: 65531 gives -(65536 - 65531) = -5. A
            ' value of 32767 or below is shown as it is.
            If (sintLim And 32768) = 32768 Then
                nUpDwnLHigh.Value = -1 * (65536 - bytData)
            Else
                nUpDwnLHigh.Value = bytData
            End If
        End If

        ' RTMIN, BURVAL, OUTZRADJ and OUTSPADJ below repeat the RTMAX decoding, each into its own
        ' control.
        sintLim = 0
        With nUpDwnLLow
            strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'RTMIN' ;"
            bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If bytData <> -1 Then
                If bytData > 65535 Then
                    sintLim = 65535
                Else
                    sintLim = bytData
                End If
                If (sintLim And 32768) = 32768 Then
                    .Value = -1 * (65536 - bytData)
                Else
                    .Value = bytData
                End If
            End If
        End With

        sintLim = 0
        With nUpDwnVSeg
            strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'BURVAL' ;"
            bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If bytData <> -1 Then
                If bytData > 65535 Then
                    sintLim = 65535
                Else
                    sintLim = bytData
                End If
                If (sintLim And 32768) = 32768 Then
                    .Value = -1 * (65536 - bytData)
                Else
                    .Value = bytData
                End If
            End If
        End With

        sintLim = 0
        With nUpDwnZero
            strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'OUTZRADJ' ;"
            bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If bytData <> -1 Then
                If bytData > 65535 Then
                    sintLim = 65535
                Else
                    sintLim = bytData
                End If
                If (sintLim And 32768) = 32768 Then
                    .Value = -1 * (65536 - bytData)
                Else
                    .Value = bytData
                End If
            End If
        End With

        sintLim = 0
        With nUpDwnSpan
            strCommand = "SELECT * FROM " & "[" & szDBNomeEQipId & "_Config" & "]" & " WHERE Mnemonico = 'OUTSPADJ' ;"
            bytData = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCommand, "Mnemonico")
            If bytData <> -1 Then
                If bytData > 65535 Then
                    sintLim = 65535
                Else
                    sintLim = bytData
                End If
                If (sintLim And 32768) = 32768 Then
                    .Value = -1 * (65536 - bytData)
                Else
                    .Value = bytData
                End If
            End If
        End With


    End Sub
    '=============================================================================================
    'Routine:
    'Description:   atualiza os valores do comboBox do equipamento selecionado
    '---------------------------------------------------------------------------------------------
    'Params In:
    '---------------------------------------------------------------------------------------------
    'Params Out:
    '=============================================================================================

    Sub Sub_InicializaIM111()
        ' Reads the current equipment from Trab.mdb, then fills the sensor, decimal-point,
        ' alarm-condition, burn-out and retransmission lists from Constante.mdb. Any exception is
        ' swallowed and ends the setup at that point, leaving later lists unfilled. The Finally
        ' block closes the readers and disposes the command and connection either way.
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim state As ConnectionState
        Dim rs As OleDb.OleDbDataReader = Nothing
        Dim rs1 As OleDb.OleDbDataReader
        Dim rs2 As OleDb.OleDbDataReader = Nothing
        Dim rs3 As OleDb.OleDbDataReader = Nothing
        Dim eqId As Integer
        Dim szDBNomeEQipParam As String
        Dim szDBNomeEQipId As String
        Dim szDBNomeEQipModBus As String
        Dim strMensagem As String
        Dim strCurLinIso1 As String
        Dim strComand As String
        Dim Major As Integer
        Dim Minor As Integer
        Dim Revision As Integer


        Try

            ' The language-dependent text fetched here is used as the suffix of the
            ' alarm-condition column name, so each language reads its own column.
            strMensagem = Mod_General.GetStrings(392 + Mod_General.gintLanguage)
            strComand = Nothing

            cn = New OleDb.OleDbConnection
            cmd = New OleDb.OleDbCommand

            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & Mod_General.gstrAppPathDB & "Trab.mdb"
            state = cn.State
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            cmd.Connection = cn

            eqId = 0
            szDBNomeEQipParam = ""
            ' The id fetched here is replaced by EqId from the Equipamento row read below, which
            ' is what the sensor query uses.
            Call Mod_Comm.Sub_GetIDandNomeEqui(eqId, szDBNomeEQipParam)

            strComand = "SELECT * FROM Equipamento ; "
            cmd.CommandText = strComand
            rs = cmd.ExecuteReader
            ' Only the first Equipamento row is read. An empty table makes the item reads throw,
            ' which ends the setup through the Catch.
            rs.Read()
            eqId = rs.Item("EqId")
            szDBNomeEQipId = rs.Item("Nome")
            ' Builds the global equipment label as the name, "/V", and the version rounded to an
            ' integer by CInt.
            Mod_General.gstrEquip = rs.Item("Nome") & "/V" & CInt(rs.Item("Versao"))
            rs.Close()
            cn.Close()


            ' The same connection object is closed and repointed at Constante.mdb, so every later
            ' query reads constants rather than working data.
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & Mod_General.gstrAppPathDB & "Constante.mdb"
            state = cn.State
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            cmd.Connection = cn


            '--------------------------------------------
            ' CAlarme
            '--------------------------------------------

            szDBNomeEQipModBus = ""
            szDBNomeEQipModBus = szDBNomeEQipId & "_Modbus"
            ' The equipment's Modbus table is copied from the constants database into the working
            ' database only when monitoring is unchecked and the online status is 0.
            If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
                Call Mod_DataBase.ModSub_CopiaTabela(szDBNomeEQipModBus, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", szDBNomeEQipModBus)
            End If


            '-------------------------------------------
            'cmbTipoSensor
            '-------------------------------------------
            strCurLinIso1 = ""
            cmbTipoSensor.Items.Clear()
            ' Lists only the sensors whose Index matches this equipment, sorted by TipoSensor, and
            ' skips null names.
            strComand = "SELECT * FROM [" & "Equip_Detail" & "]" & " WHERE Index = " & eqId & " ORDER BY TipoSensor ASC "
            cmd.CommandText = strComand
            rs3 = cmd.ExecuteReader
            While rs3.Read()
                If Not IsDBNull(rs3.Item("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(rs3.Item("NomeSensor"))
                End If
            End While
            rs3.Close()

            '-------------------------------------------
            'cmbPontoDecimal
            '-------------------------------------------
            cmbPontoDecimal.Items.Clear()
            strComand = "SELECT * FROM Ponto_Decimal ; "
            cmd.CommandText = strComand
            rs2 = cmd.ExecuteReader
            While rs2.Read()
                If Not IsDBNull(rs2.Item("Formato")) Then
                    cmbPontoDecimal.Items.Add(rs2.Item("Formato"))
                End If
            End While
            rs2.Close()

            ' Both alarm combos receive the same list in INDEX order, so a position means the same
            ' condition in either combo.
            strComand = "SELECT * FROM IM111_CAlarme ORDER BY [INDEX] ASC ; "
            cmd.CommandText = strComand
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()
            rs = cmd.ExecuteReader
            While rs.Read()
                If Not IsDBNull(rs.Item("CondAlarme" & strMensagem)) Then
                    fcmbCondAlarme(1).Items.Add(rs.Item("CondAlarme" & strMensagem))
                    fcmbCondAlarme(2).Items.Add(rs.Item("CondAlarme" & strMensagem))
                End If
            End While

            ' Bitwise And of the status and the online-state constant: any nonzero result counts
            ' as online.
            If gintOnLineStatus And gcstOnlineState Then
                'Tem que utilizar para pegar a versão se não está enviando na porta errada
                Major = 0
                Minor = 0
                Revision = 0
                Call FunGetFirmwareVersion(Major, Minor, Revision)
                'Somente a partir de 1.2.26
                If Not (Major > 1 Or Major = 1 And Minor > 2 Or Major = 1 And Minor = 2 And Revision >= 26) Then
                    ' Items are removed from the highest index down so earlier removals do not
                    ' shift the later targets. A list with fewer than ten items makes RemoveAt
                    ' throw into the Catch.
                    Me.fcmbCondAlarme(1).Items.RemoveAt(9)
                    Me.fcmbCondAlarme(1).Items.RemoveAt(8)
                    Me.fcmbCondAlarme(1).Items.RemoveAt(7)
                    Me.fcmbCondAlarme(2).Items.RemoveAt(9)
                    Me.fcmbCondAlarme(2).Items.RemoveAt(8)
                    Me.fcmbCondAlarme(2).Items.RemoveAt(7)
                    Me.configRele1.CheckState = CheckState.Unchecked
                    Me.configRele2.CheckState = CheckState.Unchecked
                    Me.gbConfigRele1.Visible = False
                    Me.gbConfigRele2.Visible = False
                    ' Firmware older than 1.2.25 also loses items 4 to 6, which leaves only items
                    ' 0 to 3 in each combo.
                    If Not (Major > 1 Or Major = 1 And Minor > 2 Or Major = 1 And Minor = 2 And Revision >= 25) Then
                        Me.fcmbCondAlarme(1).Items.RemoveAt(6)
                        Me.fcmbCondAlarme(1).Items.RemoveAt(5)
                        Me.fcmbCondAlarme(1).Items.RemoveAt(4)
                        Me.fcmbCondAlarme(2).Items.RemoveAt(6)
                        Me.fcmbCondAlarme(2).Items.RemoveAt(5)
                        Me.fcmbCondAlarme(2).Items.RemoveAt(4)
                    End If
                End If
            End If
            rs.Close()

            '-------------------------------------------
            'cmbTipoBurnOut
            '-------------------------------------------
            cmbTipoBurnOut.Items.Add("Off")
            cmbTipoBurnOut.Items.Add("Low")
            cmbTipoBurnOut.Items.Add("High")
            cmbTipoBurnOut.Items.Add("Low e High")


            '-------------------------------------------
            'cmbTRFaixa
            '-------------------------------------------
            cmbTRFaixa.Items.Clear()
            ' Item order is part of the stored code: index 0 and 1 here are the range indices used
            ' by the save and load routines.
            cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa.Items.Add("4-20 mA/2-10 V")

            '-------------------------------------------
            'cmbTRReferencia
            '-------------------------------------------
            cmbTRReferencia.Items.Clear()
            cmbTRReferencia.Items.Add(Mod_General.GetStrings(18 + Mod_General.gintLanguage))
            cmbTRReferencia.Items.Add(Mod_General.GetStrings(19 + Mod_General.gintLanguage))

            ' These stay disabled until SubUpdateCtrlRetrans re-enables them.
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False

            cn.Close()

            cn.Dispose()
            cmd.Dispose()

        Catch ex As Exception


        Finally
            ' Runs on success and failure alike. Closing a closed reader and disposing a disposed
            ' connection or command are harmless, so the repeats after the Try body do no damage.
            If rs IsNot Nothing Then rs.Close()
            If rs2 IsNot Nothing Then rs2.Close()
            If rs3 IsNot Nothing Then rs3.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        ' Updates the main window's menu and toolbar after the Try block, so it runs even when the
        ' database setup failed.
        Call My.Forms.frmMain.sub_AjustaMenuToolBar(My.Forms.frmMain.mnuConfiguracao, Nothing, False, True, My.Forms.frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call My.Forms.frmMain.sub_AjustaMenuToolBar(My.Forms.frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub


End Class
