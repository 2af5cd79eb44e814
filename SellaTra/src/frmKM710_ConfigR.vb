''' <summary>
''' Edits one device's input, output, alarm, digital input, safety value and relay settings, each
''' kept as a number under a mnemonic in the KM710_Config table of Trab.mdb. The constructor fills
''' the choice lists from Constante.mdb before it loads the stored numbers into the controls,
''' because a selection can only be set once its list exists. Saving packs the controls back into
''' the same numbers: negatives are kept as 65536 minus their size, and a 16 flag is added to the
''' alarm code. Changing a decimal-point choice rescales the related limits from a type table. Three
''' buttons append command buffers to the global gAsyncCmmdSend array while online.
''' </summary>
Public Class frmKM710_ConfigR
    ''' <summary>
    ''' Each of these four arrays has two slots, 0 and 1. The constructor fills only slot 1, with
    ''' the alarm 1 controls, and the load and save code reaches those controls through slot 1.
    ''' </summary>
    Dim fcmbCondAlarme(1) As ComboBox 'array wit the combobox names for the alarm condition 1 and 2
    Dim fUpDowHisterese(1) As NumericUpDown 'array wit the names of the histeresis 1 and 2
    Dim fUpDowTEspera(1) As NumericUpDown 'array wit the names of the time waiting 1 and 2
    Dim fUpDowSetPoint(1) As NumericUpDown 'array wit the names of the set point 1 and 2
    Dim foptFuncReleSaidaAlarme As New ArrayList  'used to identify the checkboxes of the rele digital funcion Alarm (AL1 or AL2) and Entrada Digital 
    ''' <summary>
    ''' Holds the decimal-point index last applied to the input limits.
    ''' cmbPontoDecimal_SelectedIndexChanged compares the selection against it and returns at once
    ''' when nothing changed. FunBlnUpdateControlsKM710 also sets it after loading PDCI.
    ''' </summary>
    Dim fintEnPDecimal As Integer = 0
    ''' <summary>
    ''' Holds the output-side decimal-point index last applied.
    ''' cmbOutPontoDecimal_SelectedIndexChanged uses it to skip rescaling when the selection is
    ''' unchanged, and loading PDCO also sets it.
    ''' </summary>
    Dim fintOutPDecimal As Integer = 0

    Private Sub frmKM710_ConfigR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Sets the default frmMain instance as MDI parent and shows it, so this form opens inside it.
    ''' It then builds the lists and loads the stored values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim IndexTestMode As Integer
        InitializeComponent()
        ' Set the parent
        Me.MdiParent = frmMain
        ' Load the parent
        frmMain.Show()
        ' The slot must be set before FunBlnInicializaKM710 runs, because that function clears and
        ' fills fcmbCondAlarme(1) and would otherwise reach an empty slot.
        Me.fcmbCondAlarme(1) = cmbAlarme1
        Me.fUpDowHisterese(1) = nUpDowHisterese1
        Me.fUpDowTEspera(1) = nUpDowTEspera1
        Me.fUpDowSetPoint(1) = nUpDowSetPoint1

        ' Order matters here: the combo lists must exist before FunBlnUpdateControlsKM710 assigns
        ' SelectedIndex. An index past an empty list throws, which ends the update at its catch
        ' with the remaining controls unloaded.
        FunBlnInicializaKM710()
        FunBlnUpdateControlsKM710()
    End Sub
    ''' <summary>
    ''' Only bit 0 of the passed status is used. 1 means manual and enables the manual analog output
    ''' group; 0 means automatic and disables it. Example: 5 And 1 = 1 gives Manual, and 4 And 1 = 0
    ''' gives Automático. It matches the STA handling done while loading.
    ''' </summary>
    Public Sub Sub_AtualizaInfAutoManual(ByVal pintSTA As Integer)
        Dim bytID As Byte
        Dim bytMode As Byte

        bytMode = pintSTA And &H1
        If bytMode = &H1 Then
            Me.lblStatusAutoManual.Text = "Manual"
            Me.gbAjustaSaidaAnalogica.Enabled = True
        ElseIf bytMode = &H0 Then
            Me.lblStatusAutoManual.Text = "Automático"
            Me.gbAjustaSaidaAnalogica.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Opens one OLE DB connection to Constante.mdb and reuses one command for four queries. These
    ''' fill the input type, output type, both decimal-point and the alarm condition combos. Rows
    ''' with a null value are skipped. Any exception is swallowed, leaving the lists not yet reached
    ''' empty. The Finally block disposes the connection and command on every path.
    ''' </summary>
    Private Function FunBlnInicializaKM710() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Dim Connection As OleDb.OleDbConnection = Nothing
        Try
            Dim Reader As OleDb.OleDbDataReader
            Dim cmbRdr As OleDb.OleDbDataReader
            Dim cmbRdr2 As OleDb.OleDbDataReader
            Dim ConnState As ConnectionState
            Dim intId As Integer
            Dim strNomeEqui As String
            Dim arrstrComboItems As Array
            ' The text from GetStrings is appended to "CondAlarme" to pick a column of the CAlarme
            ' table. The alarm condition list therefore follows the language chosen by
            ' gintLanguage.
            Dim strLanguage As String = GetStrings(392 + gintLanguage)
            Dim strCMDText As String = Nothing
            Connection = New OleDb.OleDbConnection
            Cmd = New OleDb.OleDbCommand     'Creates an instance of the access command
            ' The Jet 4.0 provider opens an Access .mdb file from the application database folder.
            ' The connection is opened only if its state is Closed.
            Connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            ConnState = Connection.State
            If Connection.State = ConnectionState.Closed Then Connection.Open()

            'Associates the connection with the command
            Cmd.Connection = Connection
            intId = 0
            strNomeEqui = ""
            Sub_GetIDandNomeEqui(intId, strNomeEqui)
            ' Ordering by Index makes a combo position match the row order. When Index values run
            ' from 0 without gaps, a position equals the row's Index, which the range lookups
            ' query with WHERE Index = SelectedIndex.
            strCMDText = "SELECT * FROM [KM710_TEntrada] ORDER BY Index ASC ;"
            Cmd.CommandText = strCMDText
            cmbRdr = Cmd.ExecuteReader()
            cmbEnTipoSensor.Items.Clear()
            While cmbRdr.Read()
                If Not IsDBNull(cmbRdr("Tipo")) Then
                    cmbEnTipoSensor.Items.Add((cmbRdr("Tipo")))
                End If
            End While
            cmbRdr.Close()

            strCMDText = "SELECT * FROM [KM710_TSaida] ORDER BY Index ASC ;"
            Cmd.CommandText = strCMDText
            cmbRdr = Cmd.ExecuteReader()
            cmbOutTipoSensor.Items.Clear()
            While cmbRdr.Read()
                If Not IsDBNull(cmbRdr("Tipo")) Then
                    cmbOutTipoSensor.Items.Add((cmbRdr("Tipo")))
                End If
            End While
            cmbRdr.Close()

            ' Both decimal-point combos get the same rows in the same order, so a PDCI or PDCO
            ' index means the same format on either side.
            cmbEnPontoDecimal.Items.Clear()
            cmbOutPontoDecimal.Items.Clear()

            strCMDText = "SELECT * FROM Ponto_Decimal ; "
            Cmd.CommandText = strCMDText
            Reader = Cmd.ExecuteReader()
            cmbEnPontoDecimal.Items.Clear()
            While Reader.Read()
                If Not IsDBNull(Reader("Formato")) Then
                    cmbEnPontoDecimal.Items.Add((Reader("Formato")))
                    cmbOutPontoDecimal.Items.Add((Reader("Formato")))
                End If
            End While
            Reader.Close()

            strCMDText = "SELECT * FROM CAlarme ; "
            Cmd.CommandText = strCMDText

            ' The reader is reopened on the same command for each query. Each earlier reader is
            ' closed first, since the connection allows only one open reader at a time.
            Me.fcmbCondAlarme(1).Items.Clear()
            cmbRdr = Cmd.ExecuteReader()
            While cmbRdr.Read()
                If Not IsDBNull(cmbRdr("CondAlarme" & strLanguage)) Then
                    Me.fcmbCondAlarme(1).Items.Add(cmbRdr("CondAlarme" & strLanguage))
                End If
            End While
            cmbRdr.Close()
            ' On success the connection and command are disposed here and again in Finally. The
            ' Nothing checks there only skip objects that were never created.
            Connection.Close()
            Connection.Dispose()
            Cmd.Dispose()
        Catch ex As Exception
        Finally
            If Connection IsNot Nothing Then Connection.Dispose()
            If Cmd IsNot Nothing Then Cmd.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Reads each setting from Trab.mdb with MDBFunSng_GetValueFromConfig and sets the matching
    ''' control. A result of -1 is treated as no stored value and gives a default. The result is
    ''' True unless an exception escapes one of the steps. In that case it is False, and every
    ''' setting after the failing one stays as it was.
    ''' </summary>
    Public Function FunBlnUpdateControlsKM710() As Boolean
        Dim bytId As Byte
        Dim intValor As Integer
        Dim i As Integer
        Dim intDataFromDB As Single
        Dim snglDataFromDB As Single
        Dim strCmd As String = Nothing
        Dim strNomeEqui As String
        Dim strChr As String
        Dim strChannelName As String = Nothing
        Dim intAlarm As Integer
        Dim boolRet As Boolean
        Dim intFirmwareVersion As Integer
        Dim intFirmwareRevision As Integer
        Dim intFirmwareBuild As Integer
        Dim strLanguage As String
        Dim intYear As Integer = 0
        Dim strYear As String = Nothing
        Dim strMonth As String = Nothing
        Dim strDay As String = Nothing
        Dim strHour As String = Nothing
        Dim strMinute As String = Nothing
        Dim strSecond As String = Nothing
        Dim CommandBar As Object
        Dim boolAccessTypeUser As Boolean
        Dim bytAuthorizationLevel As Byte = 0
        Dim strUserName As String = Nothing
        Dim bytAutoDownload As Byte = 0
        Dim boolFileSaved As Boolean = False
        Dim bytDigInputTemp As Byte
        Try
            FunBlnUpdateControlsKM710 = True

            snglDataFromDB = 0
            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'TE0' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' The Single is converted to an index. A value past the end of the list throws to
                ' the outer catch and stops all later loading.
                Me.cmbEnTipoSensor.SelectedIndex = snglDataFromDB
            Else
                Me.cmbEnTipoSensor.SelectedIndex = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'TIS' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                Me.cmbOutTipoSensor.SelectedIndex = snglDataFromDB
            Else
                Me.cmbOutTipoSensor.SelectedIndex = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'OFS' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' Values above 32768 are 16-bit negatives. Example: stored 65516 gives -(65536 -
                ' 65516) = -20. Only the non-negative branch has its own Try that falls back to 0
                ' when the value is outside the control's limits.
                If snglDataFromDB > 32768 Then
                    Me.nUpDowEnOffSet.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowEnOffSet.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowEnOffSet.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowEnOffSet.Value = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'PDCI' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' Setting the index fires cmbPontoDecimal_SelectedIndexChanged before the next
                ' line runs. With a stored 2 and the field still 0, the handler rescales the input
                ' limits using the type loaded from TE0 and sets the field to 2. A stored 0 makes
                ' the handler return at once.
                Me.cmbEnPontoDecimal.SelectedIndex = snglDataFromDB
                fintEnPDecimal = snglDataFromDB
            Else
                Me.cmbEnPontoDecimal.SelectedIndex = 0
                fintEnPDecimal = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'PDCO' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' Likewise fires cmbOutPontoDecimal_SelectedIndexChanged, which compares against
                ' fintOutPDecimal before this line stores it.
                Me.cmbOutPontoDecimal.SelectedIndex = snglDataFromDB
                fintOutPDecimal = snglDataFromDB
            Else
                Me.cmbOutPontoDecimal.SelectedIndex = 0
                fintOutPDecimal = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'IHCI' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowEnIndMax.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowEnIndMax.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowEnIndMax.Value = 0
                    End Try
                End If
            Else
                ' A missing IHCI gives 1000, not 0 as the other limits do. IHCI is read after
                ' PDCI, so the value meets the limits the decimal-point handler has just set.
                Me.nUpDowEnIndMax.Value = 1000
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'IHCO' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowOutIndMax.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowOutIndMax.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowOutIndMax.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowOutIndMax.Value = 0
            End If


            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'ILCI' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowEnIndMin.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowEnIndMin.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowEnIndMin.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowEnIndMin.Value = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'ILCO' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowOutIndMin.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowOutIndMin.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowOutIndMin.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowOutIndMin.Value = 0
            End If

            ' CAS packs two things: the value 16 marks the manual-mode value option, and the low
            ' four bits (And 15) are the alarm condition index. Example: 19 checks the manual
            ' option and selects condition 3, while 5 checks the input option and selects
            ' condition 5.
            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'CAS' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                Dim intFirmwareVersion1 As Integer = 0
                Dim intFirmwareRevision1 As Integer = 0
                Dim intFirmwareBuild1 As Integer = 0
                ' When FunGetFirmwareVersion returns True, the manual option is enabled whichever
                ' way bit 16 is set.
                boolRet = FunGetFirmwareVersion(intFirmwareVersion1, intFirmwareRevision1, intFirmwareBuild1)
                If boolRet = True Then
                    optValorModoManual.Enabled = True
                    If (CLng(snglDataFromDB) And (16)) = 16 Then
                        optValorModoManual.Enabled = True
                        optValorModoManual.Checked = True
                        snglDataFromDB = (CLng(snglDataFromDB) And (15))
                    Else
                        optValorEntrada.Checked = True
                        optValorModoManual.Enabled = True
                    End If
                    Me.fcmbCondAlarme(1).SelectedIndex = CInt(snglDataFromDB)
                Else
                    ' When the version call returns False, the choice falls to the revision number
                    ' it filled in.
                    If intFirmwareRevision1 >= 3 Then 'VErsões iguais ou maiores a 3.0.0 são as versões que permitem usar o valor de modo manual
                        'se o bit 4 for 1 então valor modo manual 
                        'se o bit 4 for 0 então valor entrada analógica
                        If (CLng(snglDataFromDB) And (16)) = 16 Then
                            optValorModoManual.Enabled = True
                            optValorModoManual.Checked = True
                            snglDataFromDB = (CLng(snglDataFromDB) And (15))
                        Else
                            optValorEntrada.Checked = True
                            optValorModoManual.Enabled = True
                        End If
                        Me.fcmbCondAlarme(1).SelectedIndex = CInt(snglDataFromDB)
                    Else 'VERSAO 2.x
                        ' On this path the stored number is used as the index unchanged, and the
                        ' manual-value option is turned off.
                        Me.fcmbCondAlarme(1).SelectedIndex = CInt(snglDataFromDB)
                        optValorEntrada.Checked = True
                        optValorModoManual.Enabled = False
                    End If
                End If
            Else
                Me.fcmbCondAlarme(1).SelectedIndex = 0
                optValorEntrada.Checked = True
            End If

            ' Hysteresis, wait time and set point follow the same sentinel and 16-bit pattern as
            ' the offset. Each falls back to 0.
            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'HIS' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowHisterese1.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowHisterese1.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowHisterese1.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowHisterese1.Value = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'TEA' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowTEspera1.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowTEspera1.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowTEspera1.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowTEspera1.Value = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'SPA' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUpDowSetPoint1.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUpDowSetPoint1.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUpDowSetPoint1.Value = 0
                    End Try
                End If
            Else
                Me.nUpDowSetPoint1.Value = 0
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'CED' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' CED: value 1 selects PNP and value 2 sets inverted logic, so 0 to 3 cover the
                ' four combinations. Other numbers leave the controls as designed. A missing entry
                ' selects NPN without touching the inverted box.
                If snglDataFromDB = 0 Then
                    Me.optDigInNPN.Checked = True
                    Me.chkInvLogicInDig.Checked = False
                ElseIf snglDataFromDB = 1 Then
                    Me.optDigInPNP.Checked = True
                    Me.chkInvLogicInDig.Checked = False
                ElseIf snglDataFromDB = 2 Then
                    Me.optDigInNPN.Checked = True
                    Me.chkInvLogicInDig.Checked = True
                ElseIf snglDataFromDB = 3 Then
                    Me.optDigInPNP.Checked = True
                    Me.chkInvLogicInDig.Checked = True
                End If
            Else
                Me.optDigInNPN.Checked = True
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'CSC' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' There is no -1 test here, so a missing CSC, or any value other than 0 and 1, selects
            ' the combined digital-input-or-out-of-range option.
            If snglDataFromDB = 0 Then
                Me.optVSAssEntDig.Checked = True
            ElseIf snglDataFromDB = 1 Then
                Me.optVSAssValForaFaixa.Checked = True
            Else
                Me.optVSAssEntradaOuValForaFaixa.Checked = True
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'RAP' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' RAP holds the ramp times 100, and 0 means no ramp. Example: stored 250 shows 2.5 in
            ' nUDVSegComRampa.
            If snglDataFromDB <> -1 Then
                If snglDataFromDB = 0 Then
                    Me.optVSegSemRampa.Checked = True
                    Me.nUDVSegComRampa.Enabled = False
                Else
                    Me.optVSegComRampa.Checked = True
                    Me.nUDVSegComRampa.Enabled = True
                    snglDataFromDB = snglDataFromDB / 100
                    Me.nUDVSegComRampa.Value = snglDataFromDB
                End If
            Else
                ' With no stored ramp the with-ramp option is chosen and the control is put at its
                ' own Minimum.
                Me.optVSegComRampa.Checked = True
                Me.nUDVSegComRampa.Enabled = True
                snglDataFromDB = snglDataFromDB / 100
                Me.nUDVSegComRampa.Value = Me.nUDVSegComRampa.Minimum
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'SEG' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                If snglDataFromDB > 32768 Then
                    Me.nUDValorSeg.Value = -1 * (65536 - snglDataFromDB)
                Else
                    Try
                        Me.nUDValorSeg.Value = snglDataFromDB
                    Catch ex As Exception
                        Me.nUDValorSeg.Value = 0
                    End Try
                End If
                ' The background marks whether SEG came from storage: white when loaded, red when
                ' the default 500 was used.
                Me.nUDValorSeg.BackColor = Color.White
            Else
                Me.nUDValorSeg.Value = 500
                Me.nUDValorSeg.BackColor = Color.Red
            End If


            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'FRA' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' All four relay boxes are cleared first, so only the boxes named by the stored code
            ' end up checked. With code 15 or above, or with an unchanged -1, no box is left
            ' checked.
            If snglDataFromDB <> -1 Then
                chkReleSaida_ModManual.Checked = False
                chkReleSaida_ValSeg.Checked = False
                chkReleSaida_VSetPoint.Checked = False
                chkSaidaRele_EntDig.Checked = False


                ' Codes 0 to 3 are single boxes (digital input, safety value, manual mode, set
                ' point). 4 to 9 are the pairs, 10 to 13 the triples, and 14 is all four. Example:
                ' 8 checks the safety value and set point boxes.
                If snglDataFromDB < 15 Then
                    optReleSaidaOU.Checked = True
                    gbReleSaida_FunOU.Enabled = True
                    If snglDataFromDB = 0 Then
                        chkSaidaRele_EntDig.Checked = True
                    ElseIf snglDataFromDB = 1 Then
                        chkReleSaida_ValSeg.Checked = True
                    ElseIf snglDataFromDB = 2 Then
                        chkReleSaida_ModManual.Checked = True
                    ElseIf snglDataFromDB = 3 Then
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 4 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                    ElseIf snglDataFromDB = 5 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf snglDataFromDB = 6 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 7 Then
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf snglDataFromDB = 8 Then
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 9 Then
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 10 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                    ElseIf snglDataFromDB = 11 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 12 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 13 Then
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    ElseIf snglDataFromDB = 14 Then
                        chkSaidaRele_EntDig.Checked = True
                        chkReleSaida_ValSeg.Checked = True
                        chkReleSaida_ModManual.Checked = True
                        chkReleSaida_VSetPoint.Checked = True
                    End If

                ElseIf snglDataFromDB = 15 Then
                    optAssCmdModbus.Checked = True
                    gbReleSaida_FunOU.Enabled = False
                Else
                    optAssSetPointManual.Checked = True
                    gbReleSaida_FunOU.Enabled = False
                End If
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'ENC' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If snglDataFromDB <> -1 Then
                ' The trackbar throws if the stored value is outside its range; that is caught by
                ' the outer catch. The label shows the value followed by " un", as the Scroll
                ' handler does.
                trkSensEncorder.Value = snglDataFromDB
            Else
                trkSensEncorder.Value = 0
            End If
            Me.lblSensEncorder.Text = trkSensEncorder.Value & " un"

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'STA' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' Only bit 0 of STA is used, as in Sub_AtualizaInfAutoManual, but here the auto and
            ' manual option buttons are set as well. A missing STA changes nothing.
            If snglDataFromDB <> -1 Then
                Dim bytMode As Byte

                bytMode = CLng(snglDataFromDB) And &H1
                If bytMode = &H1 Then
                    Me.optManual.Checked = True
                    Me.lblStatusAutoManual.Text = "Manual"
                    gbAjustaSaidaAnalogica.Enabled = True
                ElseIf bytMode = &H0 Then
                    Me.optAuto.Checked = True
                    Me.lblStatusAutoManual.Text = "Automático"
                    gbAjustaSaidaAnalogica.Enabled = False
                End If
            End If
            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'FNA' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' FNA 0 selects the safety value and 1 selects the analog input. Any other value, -1
            ' included, leaves the options unchanged.
            If snglDataFromDB = 0 Then
                Me.optVSeguranca.Checked = True
            ElseIf snglDataFromDB = 1 Then
                Me.optVEntradaAnalogica.Checked = True
            End If

            strCmd = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'VSAR' ;"
            snglDataFromDB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            ' A value outside the control's limits throws to the outer catch. That is the last
            ' step, so nothing else is skipped.
            If snglDataFromDB <> -1 Then
                Me.nUDValorSaidaAnalogica.Value = snglDataFromDB
            Else
                Me.nUDValorSaidaAnalogica.Value = 0
            End If
        Catch ex As Exception
            FunBlnUpdateControlsKM710 = False
        End Try
    End Function

    Private Sub gbAlarme1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The form closes even when the save fails. The save has already shown its own message in that
    ''' case.
    ''' </summary>
    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        Dim boolRet As Boolean
        boolRet = FunBlnSalvarConfigDB_KM710()
        Close()
    End Sub
    ''' <summary>
    ''' Writes every setting back with MDBFunInt_UpdateConfigKM710, using the same encodings the
    ''' load reverses. A result of 0 or less marks failure, but the remaining entries are still
    ''' written. One message is shown at the end and False is returned.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_KM710() As Boolean
        Dim bytID As Byte
        Dim intValor As Integer
        Dim i As Integer
        Dim intDataFromDB As Single
        Dim intDataFromDB2 As Single
        Dim intIntegerFormatEN As Integer 'Forma Decimal Entrada
        Dim intIntegerFormatOUT As Integer 'Forma Decimal Saida
        Dim intIntegerFormatSENS As Integer 'Forma Decimal Sensor Encoder
        Dim strCmd As String
        Dim strNomeEqui As String
        Dim strChr As String
        Dim strChannelName As String
        Dim intAlarm As Integer
        Dim boolRet As Boolean
        Dim intLngValue As Single = 0
        boolRet = True

        ' Combo positions are stored as they are, so they stay valid only while Constante.mdb
        ' keeps its row order.
        intLngValue = Me.cmbEnTipoSensor.SelectedIndex
        If MDBFunInt_UpdateConfigKM710("TE0", intLngValue) <= 0 Then boolRet = False
        intLngValue = Me.cmbOutTipoSensor.SelectedIndex
        If MDBFunInt_UpdateConfigKM710("TIS", intLngValue) <= 0 Then boolRet = False

        ' The input and output decimal counts are kept for rounding the limits below.
        intLngValue = Me.cmbEnPontoDecimal.SelectedIndex
        intIntegerFormatEN = intLngValue
        If MDBFunInt_UpdateConfigKM710("PDCI", intLngValue) <= 0 Then boolRet = False

        intLngValue = Me.cmbOutPontoDecimal.SelectedIndex
        intIntegerFormatOUT = intLngValue
        If MDBFunInt_UpdateConfigKM710("PDCO", intLngValue) <= 0 Then boolRet = False

        ' Each value is rounded to the input's decimal count, and a negative is stored as 65536
        ' minus its size. Example: -20 becomes 65516, which loading turns back into -20.
        intLngValue = Math.Round(Me.nUpDowEnOffSet.Value, intIntegerFormatEN)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("OFS", intLngValue) <= 0 Then boolRet = False
        intLngValue = Math.Round(Me.nUpDowEnIndMax.Value, intIntegerFormatEN)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("IHCI", intLngValue) <= 0 Then boolRet = False
        intLngValue = Math.Round(Me.nUpDowOutIndMax.Value, intIntegerFormatOUT)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("IHCO", intLngValue) <= 0 Then boolRet = False

        intLngValue = Math.Round(Me.nUpDowEnIndMin.Value, intIntegerFormatEN)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("ILCI", intLngValue) <= 0 Then boolRet = False
        intLngValue = Math.Round(Me.nUpDowOutIndMin.Value, intIntegerFormatOUT)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("ILCO", intLngValue) <= 0 Then boolRet = False

        ' The 16 flag is added on top of the condition index when the manual-value option is
        ' checked. Example: index 3 gives 3 Or 16 = 19, which loading splits back into the option
        ' and index 3.
        intLngValue = Me.fcmbCondAlarme(1).SelectedIndex
        If optValorModoManual.Checked = True Then
            intLngValue = CLng(intLngValue) Or CLng(16)
        End If
        If MDBFunInt_UpdateConfigKM710("CAS", intLngValue) <= 0 Then boolRet = False

        ' Hysteresis and set point keep the one decimal their controls show, whatever the input's
        ' decimal count, as the download sends them times 10.
        intLngValue = Math.Round(Me.fUpDowHisterese(1).Value, Me.fUpDowHisterese(1).DecimalPlaces)
        If intLngValue < 0 Then intLngValue = 65536 - intLngValue * -1
        If MDBFunInt_UpdateConfigKM710("HIS", intLngValue) <= 0 Then boolRet = False

        ' The wait time is written without rounding or negative encoding.
        intLngValue = (Me.fUpDowTEspera(1).Value)
        If MDBFunInt_UpdateConfigKM710("TEA", intLngValue) <= 0 Then boolRet = False

        intLngValue = Math.Round(Me.fUpDowSetPoint(1).Value, Me.fUpDowSetPoint(1).DecimalPlaces)
        ' For a negative set point the encoding uses the unrounded control value, not the rounded
        ' one from the line above.
        If Me.fUpDowSetPoint(1).Value < 0 Then intLngValue = 65536 - (Me.fUpDowSetPoint(1).Value * -1)
        If MDBFunInt_UpdateConfigKM710("SPA", intLngValue) <= 0 Then boolRet = False

        ' Builds the same 0 to 3 code the load decodes: PNP adds 1 and inverted logic adds 2.
        If optDigInNPN.Checked = True And chkInvLogicInDig.Checked = False Then
            intLngValue = 0
        ElseIf optDigInPNP.Checked = True And chkInvLogicInDig.Checked = False Then
            intLngValue = 1
        ElseIf optDigInNPN.Checked = True And chkInvLogicInDig.Checked = True Then
            intLngValue = 2
        ElseIf (optDigInPNP.Checked = True And chkInvLogicInDig.Checked = True) Then
            intLngValue = 3
        End If
        If MDBFunInt_UpdateConfigKM710("CED", intLngValue) <= 0 Then boolRet = False

        If optVSAssEntDig.Checked = True Then
            intLngValue = 0
        ElseIf optVSAssValForaFaixa.Checked = True Then
            intLngValue = 1
        ElseIf optVSAssEntradaOuValForaFaixa.Checked = True Then
            intLngValue = 2
        End If
        If MDBFunInt_UpdateConfigKM710("CSC", intLngValue) <= 0 Then boolRet = False

        ' Example: a ramp of 2.5 is written as 250, and no ramp is written as 0.
        If optVSegSemRampa.Checked = True Then
            intLngValue = 0
        Else
            intLngValue = (Me.nUDVSegComRampa.Value) * 100
        End If
        If MDBFunInt_UpdateConfigKM710("RAP", intLngValue) <= 0 Then boolRet = False

        ' A negative safety value is stored as 65536 minus its size, matching the 32768 test on
        ' load.
        If (Me.nUDValorSeg.Value) < 0 Then
            intLngValue = (65536 - (Me.nUDValorSeg.Value * -1))
        Else
            intLngValue = (Me.nUDValorSeg.Value)
        End If
        If MDBFunInt_UpdateConfigKM710("SEG", intLngValue) <= 0 Then boolRet = False

        ' Codes 15 and 16 are written only when every box is clear. The option handlers clear the
        ' boxes for this reason.
        ' The stored relay code is kept when none of the tests below sets a new one.
        intLngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'FRA' ;", "Mnemonico")
        If chkSaidaRele_EntDig.Checked = False And chkReleSaida_ValSeg.Checked = False And chkReleSaida_ModManual.Checked = False And chkReleSaida_VSetPoint.Checked = False Then
            If optAssCmdModbus.Checked = True Then
                intLngValue = 15
            ElseIf optAssSetPointManual.Checked = True Then
                intLngValue = 16
            End If
        End If
        ' The tests run in code order and each match overwrites the last, so the widest matching
        ' combination wins. Example: with the digital input, manual and set point boxes checked,
        ' the value passes through 0, 2, 3, 5, 6 and 9 and ends at 12. Loading 12 checks those
        ' same three boxes.
        If optReleSaidaOU.Checked = True Then
            If chkSaidaRele_EntDig.Checked = True Then
                intLngValue = 0
            End If
            If chkReleSaida_ValSeg.Checked = True Then
                intLngValue = 1
            End If
            If chkReleSaida_ModManual.Checked = True Then
                intLngValue = 2
            End If
            If chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 3
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ValSeg.Checked = True Then
                intLngValue = 4
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ModManual.Checked = True Then
                intLngValue = 5
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 6
            End If
            If chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True Then
                intLngValue = 7
            End If
            If chkReleSaida_ValSeg.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 8
            End If
            If chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 9
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True Then
                intLngValue = 10
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ValSeg.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 11
            End If
            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 12
            End If
            If chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 13
            End If

            If chkSaidaRele_EntDig.Checked = True And chkReleSaida_ValSeg.Checked = True And chkReleSaida_ModManual.Checked = True And chkReleSaida_VSetPoint.Checked = True Then
                intLngValue = 14
            End If
        End If


        If MDBFunInt_UpdateConfigKM710("FRA", intLngValue) <= 0 Then boolRet = False

        intLngValue = trkSensEncorder.Value
        If MDBFunInt_UpdateConfigKM710("ENC", intLngValue) <= 0 Then boolRet = False

        ' AMR gets 2 for automatic and 1 for manual, the same numbers cmdSendCmdAutoManual sends.
        ' Loading reads the mode from bit 0 of STA, not from this entry.
        If optAuto.Checked = True Then
            intLngValue = &H2
        ElseIf optManual.Checked = True Then
            intLngValue = &H1
        End If
        If MDBFunInt_UpdateConfigKM710("AMR", intLngValue) <= 0 Then boolRet = False

        ' FNA uses the same 0 and 1 meanings the load decodes.
        If optVSeguranca.Checked = True Then
            intLngValue = 0
        ElseIf optVEntradaAnalogica.Checked = True Then
            intLngValue = 1
        End If
        If MDBFunInt_UpdateConfigKM710("FNA", intLngValue) <= 0 Then boolRet = False

        ' A single message covers any number of failed writes.
        If boolRet = False Then
            MsgBox("Não foi possível atualizar a configuração!", MsgBoxStyle.Critical)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The ramp time can be edited only while the with-ramp option is selected. This matches the
    ''' Enabled state that loading sets.
    ''' </summary>
    Private Sub optVSegSemRampa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optVSegSemRampa.CheckedChanged
        If Me.optVSegSemRampa.Checked = True Then
            Me.nUDVSegComRampa.Enabled = False
        Else
            Me.nUDVSegComRampa.Enabled = True
        End If
    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnTipoSensor.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Replacing the typed character with a null character keeps keys from entering text.
    ''' </summary>
    Private Sub cmdSair_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdSair.KeyPress
        e.KeyChar = Chr(0)
    End Sub
    ''' <summary>
    ''' The decimal-point combo can only change through list selection, so the rescaling handler
    ''' sees only real list entries.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEnPontoDecimal.KeyPress
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Reads the KM710_TEntrada row at the input type's position. The decimal-point choice sets
    ''' fixed limits of ±30000 divided by 10 per decimal place, and the row's VMax and VMin are
    ''' scaled into them. A null IndMax or IndMin ends the method quietly. A missing row shows the
    ''' message from GetStrings(224 + gintLanguage).
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax_KM710_EN()
        Dim Reader As DAO.Recordset
        Dim strChar As String
        Dim intQuerry As Integer
        Dim intHwID As Integer = 0
        Dim strPortType As String = ""
        Dim intMVeiculo As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim strNomeEqui As String = ""
        Dim strCmdText As String = ""

        Sub_GetIDandNomeEqui(intHwID, strNomeEqui)
        intQuerry = Me.cmbEnTipoSensor.SelectedIndex
        strCmdText = "SELECT * FROM [KM710_TEntrada] WHERE Index = " & intQuerry & ";"
        Reader = gdbConst.OpenRecordset(strCmdText, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Reader.EOF = False Then
            If Not IsDBNull(Reader.Fields("IndMax").Value) Then
                i = Reader.Fields("IndMax").Value
            Else
                Reader.Close()
                Exit Sub
            End If
            If Not IsDBNull(Reader.Fields("IndMin").Value) Then
                k = Reader.Fields("IndMin").Value
            Else
                Reader.Close()
                Exit Sub
            End If

            Dim intMaxFormatado As Integer = 0
            Dim intDecimalPointFormatado As Integer = 0
            intMaxFormatado = 0
            intDecimalPointFormatado = 0

            ' Each decimal place divides both the limits and the stored values by 10. Example:
            ' index 2 gives limits of ±300, a divisor of 100 and 2 decimal places.
            Select Case (Me.cmbEnPontoDecimal.SelectedIndex)
                Case 0
                    nUpDowEnIndMax.Maximum = 30000
                    nUpDowEnIndMax.Minimum = -30000
                    nUpDowEnIndMin.Maximum = 30000
                    nUpDowEnIndMin.Minimum = -30000
                    intMaxFormatado = 0
                    intDecimalPointFormatado = 1
                Case 1
                    nUpDowEnIndMax.Maximum = 3000
                    nUpDowEnIndMax.Minimum = -3000
                    nUpDowEnIndMin.Maximum = 3000
                    nUpDowEnIndMin.Minimum = -3000
                    intMaxFormatado = 1
                    intDecimalPointFormatado = 10
                Case 2
                    nUpDowEnIndMax.Maximum = 300
                    nUpDowEnIndMax.Minimum = -300
                    nUpDowEnIndMin.Maximum = 300
                    nUpDowEnIndMin.Minimum = -300
                    intMaxFormatado = 2
                    intDecimalPointFormatado = 100
                Case 3
                    nUpDowEnIndMax.Maximum = 30
                    nUpDowEnIndMax.Minimum = -30
                    nUpDowEnIndMin.Maximum = 30
                    nUpDowEnIndMin.Minimum = -30
                    intMaxFormatado = 3
                    intDecimalPointFormatado = 1000
                ' An index outside 0 to 3 leaves the limits and decimal places as they were and
                ' divides by 1.
                Case Else
                    intDecimalPointFormatado = 1
            End Select

            Dim fValorMax As Single = 0
            If Not IsDBNull(Reader.Fields("VMax").Value) Then
                ' Only the upper bound is checked for the maximum. Example: VMax 40000 with index
                ' 0 is cut to 30000, while VMax 5000 with index 1 shows 500.
                fValorMax = Reader.Fields("VMax").Value / intDecimalPointFormatado
                If fValorMax > nUpDowEnIndMax.Maximum Then
                    Me.nUpDowEnIndMax.Value = Me.nUpDowEnIndMax.Maximum
                Else
                    Me.nUpDowEnIndMax.Value = fValorMax
                End If
            End If
            Me.nUpDowEnIndMax.DecimalPlaces = intMaxFormatado


            ' For the minimum only the lower bound is checked. A value past the other edge would
            ' throw when assigned.
            If Not IsDBNull(Reader.Fields("VMin").Value) Then
                fValorMax = Reader.Fields("VMin").Value / intDecimalPointFormatado
                If fValorMax < nUpDowEnIndMin.Minimum Then
                    Me.nUpDowEnIndMin.Value = Me.nUpDowEnIndMin.Minimum
                Else
                    Me.nUpDowEnIndMin.Value = fValorMax
                End If
            End If
            Me.nUpDowEnIndMin.DecimalPlaces = intMaxFormatado
            ' The row whose Index is 5 locks both limit controls. Every other row unlocks them.
            If Reader.Fields("Index").Value = 5 Then
                nUpDowEnIndMin.Enabled = False
                nUpDowEnIndMax.Enabled = False
            Else
                nUpDowEnIndMin.Enabled = True
                nUpDowEnIndMax.Enabled = True
            End If
        Else 'no data available from the Db then show errormessage
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        Reader.Close()
    End Sub

    ''' <summary>
    ''' Rescales the offset and the input limits when the input decimal-point choice changes. IndMax
    ''' and IndMin come from the KM710_TEntrada row of the selected input type. Each value is
    ''' divided by 10 per decimal place, and the increment and decimal places follow. If that row is
    ''' missing, the raw zeros are used. If IndMax or IndMin is null, the method returns without
    ''' rescaling.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEnPontoDecimal.SelectedIndexChanged
        Dim Reader As DAO.Recordset
        Dim intQuerry As Integer
        Dim intHwID As Integer = 0
        Dim strPortType As String = ""
        Dim intMVeiculo As Integer = 0
        Dim i As Integer = 0
        Dim strCMDText As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim fNewFormat As Single = 0
        Dim intDecimalPoint As Integer = 0
        Dim intNewFormat As Integer = 0
        Dim intHwID2 As Integer = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intHwID2, strNomeEqui)
        ' The field is updated before the lookup, so a later return on a null column still counts
        ' this selection as applied.
        If (fintEnPDecimal = Me.cmbEnPontoDecimal.SelectedIndex) Then Exit Sub
        fintEnPDecimal = Me.cmbEnPontoDecimal.SelectedIndex
        intQuerry = Me.cmbEnTipoSensor.SelectedIndex
        strCMDText = "SELECT * FROM [KM710_TEntrada] WHERE Index = " & intQuerry & ";"
        Reader = gdbConst.OpenRecordset(strCMDText, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Reader.EOF = False Then
            If Not IsDBNull(Reader.Fields("IndMax").Value) Then
                intIndMax = Reader.Fields("IndMax").Value
            Else
                Reader.Close()
                Exit Sub
            End If
            If Not IsDBNull(Reader.Fields("IndMin").Value) Then
                intIndMin = Reader.Fields("IndMin").Value
            Else
                Reader.Close()
                Exit Sub
            End If
        End If
        Reader.Close()

        ' Integer = Integer / Integer rounds the quotient with banker's rounding. Example: IndMax
        ' 1000 with index 1 gives 100 and an increment of 0.1, and 1005 / 10 = 100.5 also gives
        ' 100. An index outside 0 to 3 keeps the unscaled limits with an increment of 0.
        Select Case (Me.cmbEnPontoDecimal.SelectedIndex)

            Case 0
                intDecimalPoint = 1
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 0
            Case 1
                intDecimalPoint = 10
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 1
            Case 2
                intDecimalPoint = 100
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 2
            Case 3
                intDecimalPoint = 1000
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 3
        End Select
        ' An offset outside the new range is set to 0 before the limits change. During loading
        ' this runs after OFS has been read, so an out-of-range stored offset ends as 0.
        If (Me.nUpDowEnOffSet.Value > (intIndMax) Or Me.nUpDowEnOffSet.Value < (intIndMin)) Then
            Me.nUpDowEnOffSet.Value = 0
        End If
        Me.nUpDowEnOffSet.Maximum = (intIndMax)
        Me.nUpDowEnOffSet.Minimum = (intIndMin)
        Me.nUpDowEnOffSet.Increment = fNewFormat
        Me.nUpDowEnOffSet.DecimalPlaces = (intNewFormat)

        ' An out-of-range maximum is moved to the new upper limit before Maximum and Minimum are
        ' replaced.
        If (Me.nUpDowEnIndMax.Value) > (intIndMax) Or (Me.nUpDowEnIndMax.Value) < (intIndMin) Then
            Me.nUpDowEnIndMax.Value = (intIndMax)
        End If
        Me.nUpDowEnIndMax.Maximum = (intIndMax)
        Me.nUpDowEnIndMax.Minimum = (intIndMin)
        Me.nUpDowEnIndMax.Increment = fNewFormat
        Me.nUpDowEnIndMax.DecimalPlaces = (intNewFormat)

        ' An out-of-range minimum is also moved to the new upper limit, not the lower one.
        If (Me.nUpDowEnIndMin.Value > (intIndMax) Or (Me.nUpDowEnIndMin.Value) < (intIndMin)) Then
            Me.nUpDowEnIndMin.Value = (intIndMax)
        End If
        Me.nUpDowEnIndMin.Maximum = (intIndMax)
        Me.nUpDowEnIndMin.Minimum = (intIndMin)
        Me.nUpDowEnIndMin.Increment = fNewFormat
        Me.nUpDowEnIndMin.DecimalPlaces = (intNewFormat)

        ' Flags the main form as changed only when a file is open or has been saved.
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = Chr(0)
    End Sub


    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Keeps the label in the same "value un" form that loading writes.
    ''' </summary>
    Private Sub trkSensEncorder_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkSensEncorder.Scroll
        Dim i As Integer
        Me.lblSensEncorder.Text = trkSensEncorder.Value & " un"
    End Sub

    ''' <summary>
    ''' When online, appends one command to gAsyncCmmdSend that writes the auto or manual mode to
    ''' the device register named AMR. The value is 1 for manual and 2 for automatic. Nothing is
    ''' added while offline.
    ''' </summary>
    Private Sub cmdSendCmdAutoManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdAutoManual.Click
        Dim intValor, i As Integer
        Dim bytMaxIndex As Long = 0

        ' This is a bitwise And of two integers. The block runs when the result is nonzero, that
        ' is when the status shares a set bit with gcstOnlineState.
        If gintOnLineStatus And gcstOnlineState Then
            Dim intHwId, intAddr As Integer 'intHwId: Device (Hardware ID)
            Dim strLogin, strPasswd As String
            Dim strNomeEqui, strStrFunct As String
            Dim intModelType As Integer
            Dim strChr As String
            ' UBound + 1 and ReDim Preserve add one slot at the end and keep every earlier entry.
            ' The new slot's index is held in bytMaxIndex.
            bytMaxIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytMaxIndex)
            Dim intKM710TCtrlVSDOffset As Short = MDBFunInt_GetOffsetKM710("AMR")
            Dim intSendValue2 As Short = 0
            If Me.optManual.Checked = True Then
                intSendValue2 = 1
            Else
                intSendValue2 = 2
            End If
            With gAsyncCmmdSend(bytMaxIndex)
                ' Six characters: device id, a function byte, then the offset and the value, each
                ' as high byte then low byte. Example: offset 300 gives Chr(1) & Chr(44), since
                ' 300 \ 256 = 1 and 300 Mod 256 = 44. Manual mode adds Chr(0) & Chr(1).
                .Buffer = Chr(gbytID) & Chr(&H6) & Chr(intKM710TCtrlVSDOffset \ &H100) & Chr(intKM710TCtrlVSDOffset Mod &H100) & Chr(intSendValue2 \ &H100) & Chr(intSendValue2 Mod &H100)
            End With
            ' The timeout and command index are set on the slot after the buffer. The command
            ' index tells the entry apart from the other command types in the array.
            gAsyncCmmdSend(bytMaxIndex).TimeOut = 1000
            gAsyncCmmdSend(bytMaxIndex).CommandIndex = gcstAsyncOLSendCmdAutoManualKM710
        End If

    End Sub
    ''' <summary>
    ''' The output counterpart of cmbPontoDecimal_SelectedIndexChanged, with the same scaling and
    ''' clamping. It rescales only the output limits and leaves the offset alone. The limits come
    ''' from the KM710_TEntrada row at the output type's position.
    ''' </summary>
    Private Sub cmbOutPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutPontoDecimal.SelectedIndexChanged
        Dim Reader As DAO.Recordset
        Dim intQuerry As Integer
        Dim intHwID As Integer = 0
        Dim strPortType As String = ""
        Dim intMVeiculo As Integer = 0
        Dim i As Integer = 0
        Dim strCMDText As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim fNewFormat As Single = 0
        Dim intDecimalPoint As Integer = 0
        Dim intNewFormat As Integer = 0
        Dim intHwID2 As Integer = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intHwID2, strNomeEqui)
        ' As on the input side, the field is set before the lookup, so identical repeated
        ' selections do nothing.
        If (fintOutPDecimal = Me.cmbOutPontoDecimal.SelectedIndex) Then Exit Sub
        fintOutPDecimal = Me.cmbOutPontoDecimal.SelectedIndex


        intQuerry = Me.cmbOutTipoSensor.SelectedIndex
        strCMDText = "SELECT * FROM [KM710_TEntrada] WHERE Index = " & intQuerry & ";"
        Reader = gdbConst.OpenRecordset(strCMDText, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Reader.EOF = False Then
            If Not IsDBNull(Reader.Fields("IndMax").Value) Then
                intIndMax = Reader.Fields("IndMax").Value
            Else
                Reader.Close()
                Exit Sub
            End If
            If Not IsDBNull(Reader.Fields("IndMin").Value) Then
                intIndMin = Reader.Fields("IndMin").Value
            Else
                Reader.Close()
                Exit Sub
            End If
        End If
        Reader.Close()

        Select Case (Me.cmbOutPontoDecimal.SelectedIndex)

            Case 0
                intDecimalPoint = 1
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 0
            Case 1
                intDecimalPoint = 10
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 1
            Case 2
                intDecimalPoint = 100
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 2
            Case 3
                intDecimalPoint = 1000
                intIndMax = intIndMax / intDecimalPoint
                intIndMin = intIndMin / intDecimalPoint
                fNewFormat = (1 / intDecimalPoint)
                intNewFormat = 3
        End Select
        If (Me.nUpDowOutIndMax.Value > (intIndMax) Or Me.nUpDowOutIndMax.Value < (intIndMin)) Then
            Me.nUpDowOutIndMax.Value = (intIndMax)
        End If
        Me.nUpDowOutIndMax.Maximum = (intIndMax)
        Me.nUpDowOutIndMax.Minimum = (intIndMin)
        Me.nUpDowOutIndMax.Increment = fNewFormat
        Me.nUpDowOutIndMax.DecimalPlaces = (intNewFormat)

        ' An out-of-range output minimum is moved to the new upper limit, as on the input side.
        If (Me.nUpDowOutIndMin.Value > (intIndMax) Or (Me.nUpDowOutIndMin.Value) < (intIndMin)) Then
            Me.nUpDowOutIndMin.Value = (intIndMax)
        End If
        Me.nUpDowOutIndMin.Maximum = (intIndMax)
        Me.nUpDowOutIndMin.Minimum = (intIndMin)
        Me.nUpDowOutIndMin.Increment = fNewFormat
        Me.nUpDowOutIndMin.DecimalPlaces = (intNewFormat)

        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub
    Private Sub frmKM710_ConfigR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
    End Sub

    Private Sub optSaidaRele_1ou2ou4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmKM710_ConfigR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated

    End Sub

    ''' <summary>
    ''' Every validation of the form writes all settings again. A failure shows the error message
    ''' each time.
    ''' </summary>
    Private Sub frmKM710_ConfigR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        FunBlnSalvarConfigDB_KM710()
    End Sub
    Private Sub cmbOutTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutTipoSensor.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' The output counterpart of Sub_HabilitaIndMinEIndMax_KM710_EN. It uses the output decimal
    ''' point and output limit controls, with the same ±30000 / 10^n limits, VMax and VMin scaling,
    ''' and Index 5 lock.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax_KM710_OUT()
        Dim Reader As DAO.Recordset
        Dim strChar As String
        Dim intQuerry As Integer
        Dim intHwID As Integer = 0
        Dim strPortType As String = ""
        Dim intMVeiculo As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim strNomeEqui As String = ""
        Dim strCmdText As String = ""

        Sub_GetIDandNomeEqui(intHwID, strNomeEqui)
        intQuerry = Me.cmbOutTipoSensor.SelectedIndex
        ' The query reads KM710_TEntrada at the output type's position, as
        ' cmbOutPontoDecimal_SelectedIndexChanged does.
        strCmdText = "SELECT * FROM [KM710_TEntrada] WHERE Index = " & intQuerry & ";"
        Reader = gdbConst.OpenRecordset(strCmdText, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Reader.EOF = False Then
            If Not IsDBNull(Reader.Fields("IndMax").Value) Then
                i = Reader.Fields("IndMax").Value
            Else
                Reader.Close()
                Exit Sub
            End If
            If Not IsDBNull(Reader.Fields("IndMin").Value) Then
                k = Reader.Fields("IndMin").Value
            Else
                Reader.Close()
                Exit Sub
            End If

            Dim intMaxFormatado As Integer = 0
            Dim intDecimalPointFormatado As Integer = 0
            intMaxFormatado = 0
            intDecimalPointFormatado = 0

            Select Case (Me.cmbOutPontoDecimal.SelectedIndex)
                Case 0
                    nUpDowOutIndMax.Maximum = 30000
                    nUpDowOutIndMax.Minimum = -30000
                    nUpDowOutIndMin.Maximum = 30000
                    nUpDowOutIndMin.Minimum = -30000
                    intMaxFormatado = 0
                    intDecimalPointFormatado = 1
                Case 1
                    nUpDowOutIndMax.Maximum = 3000
                    nUpDowOutIndMax.Minimum = -3000
                    nUpDowOutIndMin.Maximum = 3000
                    nUpDowOutIndMin.Minimum = -3000
                    intMaxFormatado = 1
                    intDecimalPointFormatado = 10
                Case 2
                    nUpDowOutIndMax.Maximum = 300
                    nUpDowOutIndMax.Minimum = -300
                    nUpDowOutIndMin.Maximum = 300
                    nUpDowOutIndMin.Minimum = -300
                    intMaxFormatado = 2
                    intDecimalPointFormatado = 100
                Case 3
                    nUpDowOutIndMax.Maximum = 30
                    nUpDowOutIndMax.Minimum = -30
                    nUpDowOutIndMin.Maximum = 30
                    nUpDowOutIndMin.Minimum = -30
                    intMaxFormatado = 3
                    intDecimalPointFormatado = 1000
                Case Else
                    intDecimalPointFormatado = 1
            End Select

            Dim fValorMax As Single = 0
            If Not IsDBNull(Reader.Fields("VMax").Value) Then
                fValorMax = Reader.Fields("VMax").Value / intDecimalPointFormatado
                If fValorMax > nUpDowOutIndMax.Maximum Then
                    Me.nUpDowOutIndMax.Value = Me.nUpDowOutIndMax.Maximum
                Else
                    Me.nUpDowOutIndMax.Value = fValorMax
                End If
            End If
            Me.nUpDowOutIndMax.DecimalPlaces = intMaxFormatado


            If Not IsDBNull(Reader.Fields("VMin").Value) Then
                fValorMax = Reader.Fields("VMin").Value / intDecimalPointFormatado
                If fValorMax < nUpDowOutIndMin.Minimum Then
                    Me.nUpDowOutIndMin.Value = Me.nUpDowOutIndMin.Minimum
                Else
                    Me.nUpDowOutIndMin.Value = fValorMax
                End If
            End If
            Me.nUpDowOutIndMin.DecimalPlaces = intMaxFormatado
            If Reader.Fields("Index").Value = 5 Then
                nUpDowOutIndMin.Enabled = False
                nUpDowOutIndMax.Enabled = False
            Else
                nUpDowOutIndMin.Enabled = True
                nUpDowOutIndMax.Enabled = True
            End If

        Else 'no data available from the Db then show errormessage
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        Reader.Close()
    End Sub
    ''' <summary>
    ''' When online, appends a command that writes the manual analog output value to the device
    ''' register named VSAR. It uses the same six-character layout as the auto/manual command.
    ''' </summary>
    Private Sub cmdEnviarVSaiAna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarVSaiAna.Click
        Dim bytMaxIndex As Long = 0
        If gintOnLineStatus And gcstOnlineState Then
            Dim intHwId, intAddr As Integer 'intHwId: Device (Hardware ID)
            Dim strLogin, strPasswd As String
            Dim strNomeEqui, strStrFunct As String
            Dim intModelType As Integer
            Dim strChr As String
            bytMaxIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytMaxIndex)
            Dim intKM710TCtrlVSDOffset As Short = MDBFunInt_GetOffsetKM710("VSAR")
            Dim intSendValue2 As Short = 0
            ' The decimal control value is converted to a Short with rounding. Example: 750 is
            ' sent as Chr(2) & Chr(238), since 750 \ 256 = 2 and 750 Mod 256 = 238.
            intSendValue2 = nUDValorSaidaAnalogica.Value
            With gAsyncCmmdSend(bytMaxIndex)
                .Buffer = Chr(gbytID) & Chr(&H6) & Chr(intKM710TCtrlVSDOffset \ &H100) & Chr(intKM710TCtrlVSDOffset Mod &H100) & Chr(intSendValue2 \ &H100) & Chr(intSendValue2 Mod &H100)
            End With
            gAsyncCmmdSend(bytMaxIndex).TimeOut = 1000
            gAsyncCmmdSend(bytMaxIndex).CommandIndex = gcstAsyncOLSendCmdValorSaidaAna
        End If
    End Sub

    ''' <summary>
    ''' When online, appends a fixed six-character request with its own command index. Unlike the
    ''' other two buttons, it needs no register offset lookup.
    ''' </summary>
    Private Sub cmdAtualizaConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAtualizaConfig.Click
        Dim bytMaxIndex As Long = 0
        Dim strCmd As String = ""
        If gintOnLineStatus And gcstOnlineState Then
            Dim intHwId, intAddr As Integer 'intHwId: Device (Hardware ID)
            Dim strLogin, strPasswd As String
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intHwId, strNomeEqui)

            bytMaxIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytMaxIndex)
            strCmd = Chr(gbytID) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(bytMaxIndex).Buffer = strCmd
            gAsyncCmmdSend(bytMaxIndex).TimeOut = 1000
            gAsyncCmmdSend(bytMaxIndex).CommandIndex = gcstAsyncOLSendUploadKM710
        End If
    End Sub


    Private Sub optSaidaRele_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Selecting the combined option only re-enables the box group. The boxes keep whatever state
    ''' they had.
    ''' </summary>
    Private Sub optReleSaidaOU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReleSaidaOU.CheckedChanged
        If optReleSaidaOU.Checked = True Then
            Me.gbReleSaida_FunOU.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing the boxes here matches the cleared boxes that loading code 15 leaves. That lets the
    ''' save write code 15 and not a combination code.
    ''' </summary>
    Private Sub optAssCmdModbus_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssCmdModbus.CheckedChanged
        If optAssCmdModbus.Checked Then
            Me.gbReleSaida_FunOU.Enabled = False
            Me.chkSaidaRele_EntDig.Checked = False
            Me.chkReleSaida_ValSeg.Checked = False
            Me.chkReleSaida_ModManual.Checked = False
            Me.chkReleSaida_VSetPoint.Checked = False
        End If
    End Sub


    Private Sub nUpDowEnOffSet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowEnOffSet.ValueChanged

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAssociacao.Click

    End Sub


    ''' <summary>
    ''' Clears the boxes for the same reason as the Modbus option, so the save can write code 16 for
    ''' the manual set point.
    ''' </summary>
    Private Sub optAssSetPointManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssSetPointManual.CheckedChanged
        If optAssSetPointManual.Checked Then
            Me.gbReleSaida_FunOU.Enabled = False
            Me.chkSaidaRele_EntDig.Checked = False
            Me.chkReleSaida_ValSeg.Checked = False
            Me.chkReleSaida_ModManual.Checked = False
            Me.chkReleSaida_VSetPoint.Checked = False
        End If
    End Sub
End Class
