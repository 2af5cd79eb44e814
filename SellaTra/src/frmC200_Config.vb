' Windows form that edits one equipment's configuration values, which are numeric rows keyed by
' mnemonic in the "<equipment name>_Config" table of Trab.mdb, with list contents and per-sensor
' limits read from Constante.mdb. The constructor fills the lists through Sub_InicializaC200 and
' then copies stored values into the controls through FunBlnUpdateControlsC200. Closing the form
' writes every control back through FunBlnSalvarConfigDB_C200, which calls
' FunblnSaveDBCtrlRetrans. Negative numbers travel as 65536 plus the value, alarm settings are
' packed bit fields, and a five-character display text is packed two characters per word. Change
' handlers keep NumericUpDown limits and decimal places in step with the sensor type and
' decimal-point choice, and flag the open document as changed through frmMain. Loading, rounding
' and the decimal-point handler share fintPDecimal, and the handler reads it as the previous
' selection.
Option Strict Off
Option Explicit On
Imports DAO

Imports System.Math
Imports System.Data
Imports System.Data.OleDb

Public Class frmC200_Config

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The alarm control arrays declared here are indexed by alarm number. The constructor fills
    ''' slots 1 and 2 and leaves slot 0 as Nothing, so loops over them run 1 To 2 and treat both
    ''' alarms alike.
    ''' </summary>
    Private fcmbCondAlarme(2) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(2) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Passed to sObjBussinesC200.GetIndMax and GetIndMin when a sensor row has no stored limit.
    ''' This form only reads it.
    ''' </summary>
    Public fintCanal As Integer = 1 ' Canal Ativo no Combo

    'variavel para armazenar as casas decimais de exibicao
    Private fintPDecimal As Integer = -1
    ''' <summary>
    ''' Business object that supplies the saved sensor type, which
    ''' cmbTipoSensor_SelectedIndexChanged compares against, and the fallback indicator limits used
    ''' by Sub_HabilitaIndMinEIndMax.
    ''' </summary>
    Private sObjBussinesC200 As New cls_Business_C200

    Dim fblnCameFromAjustaMaxMinLin As Boolean = False

    Private Sub frmC200_Config_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The order of steps matters. The alarm arrays must be filled before Sub_InicializaC200 clears
    ''' and fills the alarm combos through them. The combos must hold items before
    ''' FunBlnUpdateControlsC200 sets SelectedIndex. Otherwise the index setters throw, and that
    ''' method only reports False.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'mandatorio
        InitializeComponent()

        'REQ 356 - Set o Mdi Parent e deixar apenas 1 Configuraçao por vez
        Me.MdiParent = frmMain
        ' Makes the default frmMain instance the MDI parent and shows it, so this configuration
        ' form opens inside the main window.
        frmMain.Show()

        'populando array
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        'populando combo
        '-------
        Sub_InicializaC200()
        '-------

        'Atualizando Controles
        FunBlnUpdateControlsC200()


    End Sub

    ''' <summary>
    ''' Writes the three retransmission mnemonics TR01, RM01 and RL01, rounding the limits to
    ''' pintPDecimal places. It returns False when any write reports a count of zero or less, or
    ''' when anything throws, for example Math.Round with a negative pintPDecimal.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        FunblnSaveDBCtrlRetrans = True

        'BANCO DE DADOS
        Dim sng As Single = 0
        Dim blnErroNoRegisto As Boolean = False

        ' TR01 combines the two combos as range index times 2 plus reference index for the first
        ' two ranges, so range 1 with reference 1 gives 3. The third range item gives 4 whatever
        ' the reference is. Any other combination, such as no selection, leaves 0.
        Try
            '--------
            ' Mudar o tipo de Retransmissao PV
            '--------
            'REQ 473
            If cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 0 Then
                sng = 0
            ElseIf cmbTRFaixa.SelectedIndex = 0 And cmbTRReferencia.SelectedIndex = 1 Then
                sng = 1
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 0 Then
                sng = 2
            ElseIf cmbTRFaixa.SelectedIndex = 1 And cmbTRReferencia.SelectedIndex = 1 Then
                sng = 3
            ElseIf cmbTRFaixa.SelectedIndex = 2 Then
                sng = 4
            End If

            If MDBFunInt_UpdateConfigC200("TR01", sng) <= 0 Then
                blnErroNoRegisto = True
            End If


            '--------
            ' Mudar o Byte Menos Significativo do High
            '--------
            'REQ 473
            sng = System.Convert.ToSingle(Math.Round(nUpDwnLHigh.Value, pintPDecimal))
            ' Negative limits are stored as 65536 plus the value, so -5 becomes 65531.
            ' SubUpdateCtrlRetrans turns that back into -5 by testing bit 15.
            If sng < 0 Then
                sng = 65536 - (sng * -1)
            End If
            ' A return value of zero or less from MDBFunInt_UpdateConfigC200 is taken as a failed
            ' write. The remaining writes still run.
            If MDBFunInt_UpdateConfigC200("RM01", sng) <= 0 Then
                blnErroNoRegisto = True
            End If

            '--------
            ' Mudar o Byte Menos Significativo do Low
            '--------
            'REQ 473
            sng = System.Convert.ToSingle(Math.Round(nUpDwnLLow.Value, pintPDecimal))
            If sng < 0 Then
                sng = 65536 - (sng * -1)
            End If
            If MDBFunInt_UpdateConfigC200("RL01", sng) <= 0 Then
                blnErroNoRegisto = True
            End If

            ' All three writes are attempted before failure is reported, so one bad mnemonic does
            ' not keep the others from being saved.
            If blnErroNoRegisto Then
                FunblnSaveDBCtrlRetrans = False
                Exit Function
            End If


        Catch ex As Exception
            FunblnSaveDBCtrlRetrans = False
        End Try

    End Function


    ''' <summary>
    ''' Reads TR01, RM01 and RL01 from the equipment's config table and shows them in the
    ''' retransmission combos and limit boxes. It is the reverse of FunblnSaveDBCtrlRetrans.
    ''' MDBFunSng_GetValueFromConfig returning -1 is treated as no value, and the controls then keep
    ''' what they had.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim Index, H, L As Integer
        Dim sng As Single
        Dim sStr, sNomeEq As String

        Index = 0
        sNomeEq = ""
        Sub_GetIDandNomeEqui(Index, sNomeEq)

        ' Both limit boxes start enabled. Only TR01 = 4 disables them here, together with the
        ' reference combo. Codes 0 to 3 set the combos but leave the boxes enabled.
        nUpDwnLHigh.Enabled = True
        nUpDwnLLow.Enabled = True

        '--------
        ' Update Os Indices da Retransmissao PV
        '--------
        sStr = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TR01' ;"
        ' The Index output of Sub_GetIDandNomeEqui is not used here. Only the equipment name
        ' selects the table.
        sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sStr, "Mnemonico")
        If sng <> -1 Then
            'REQ 473
            If sng = 0 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sng = 1 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 1
            ElseIf sng = 2 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 0
            ElseIf sng = 3 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 1
            ElseIf sng = 4 Then
                cmbTRFaixa.SelectedIndex = 2
                cmbTRReferencia.SelectedIndex = 0
                cmbTRReferencia.Enabled = False
                nUpDwnLHigh.Enabled = False
                nUpDwnLLow.Enabled = False
            End If

        End If


        H = 0
        sStr = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'RM01' ;"
        sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sStr, "Mnemonico")
        If sng <> -1 Then
            ' H is clamped to 65535 only for the bit-15 test. The value shown is computed from sng
            ' itself.
            If sng > 65535 Then
                H = 65535
            Else
                H = CInt(sng)
            End If

            ' With bit 15 set, the stored number is read as negative. For example, 65531 gives
            ' -(65536 - 65531) = -5, while 100 is shown as 100. Fractional values such as 65523.5
            ' come back as -12.5.
            If (H And &H8000) = &H8000 Then
                'REQ 473
                nUpDwnLHigh.Value = -1 * (65536 - sng)
            Else
                nUpDwnLHigh.Value = sng
            End If
        End If

        L = 0
        sStr = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'RL01' ;"
        sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sStr, "Mnemonico")
        If sng <> -1 Then
            If sng > 65535 Then
                L = 65535
            Else
                L = CInt(sng)
            End If
            ' Same decoding as the high limit. A decoded value outside the box's Minimum or
            ' Maximum makes the Value setter throw, and this method does not catch it.
            If (L And &H8000) = &H8000 Then
                'REQ 473 - sujeito a valores cortados
                nUpDwnLLow.Value = -1 * (65536 - sng)
            Else
                nUpDwnLLow.Value = sng
            End If
        End If

    End Sub

    '
    Public Sub Sub_InicializaC200()
        ' Fills the lists the other methods index into. The method reads the first Equipamento row
        ' of Trab.mdb, then reads sensor names, decimal formats and alarm conditions from
        ' Constante.mdb. It adds the fixed retransmission items. Finally, it refreshes the alarm
        ' output grid and the main menu state.
        Dim objConnection As OleDbConnection
        Dim objCommand As OleDbCommand
        Dim objReader, objReader2, objReader3, objReader4 As OleDbDataReader
        Dim eConnState As ConnectionState
        Dim lngNumParam As Integer
        Dim strCurrQuery, sNomeEq, sNomeTb, sLin, sLingua As String

        Try

            ' The language offset picks a string that is appended to "CondAlarme" below, choosing
            ' the alarm condition column for the current language.
            sLingua = GetStrings(392 + gintLanguage)

            strCurrQuery = vbNullString
            objConnection = New OleDbConnection()
            objCommand = New OleDbCommand()

            '-----------------Conn banco
            objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                            gstrAppPathDB & "Trab.mdb"

            eConnState = objConnection.State

            If objConnection.State = ConnectionState.Closed Then 'o banco está fechado ?
                objConnection.Open() ' abre
            End If

            objCommand.Connection = objConnection

            '--------------Pega dado equipamento

            lngNumParam = 0
            sNomeEq = ""
            sNomeTb = ""


            ' The identifier and name returned here are overwritten by the Equipamento query that
            ' follows.
            Sub_GetIDandNomeEqui(lngNumParam, sNomeEq)

            'primeira query
            strCurrQuery = "SELECT * FROM Equipamento ; "

            'Define query
            objCommand.CommandText = strCurrQuery
            objReader = objCommand.ExecuteReader()
            ' Only the first Equipamento row is used. With no rows, reading the fields throws and
            ' the Catch shows the error message.
            objReader.Read()

            lngNumParam = CInt(objReader("EqId"))
            sNomeEq = CStr(objReader("Nome"))
            ' gstrEquip becomes the name, "/V", and the version as an integer. For example,
            ' version 3 gives "<Nome>/V3".
            gstrEquip = objReader("Nome") & "/V" & CInt(objReader("Versao"))

            objReader.Close()
            'Fecha banco
            objConnection.Close()
            '--------------------------------------------------------------'

            '-----------------inicCombo
            'Conn banco

            objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                            gstrAppPathDB & "Constante.mdb"
            eConnState = objConnection.State
            If objConnection.State = ConnectionState.Closed Then 'o banco está fechado ?
                objConnection.Open() ' abre
            End If

            objCommand.Connection = objConnection

            sNomeTb = ""
            sNomeTb = sNomeEq & "_Modbus"


            'REQ 394
            If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
                ' Only when the monitoring toolbar button is unchecked and gintOnLineStatus is 0,
                ' the "<Nome>_Modbus" table name is passed with both databases to
                ' ModSub_CopiaTabela.
                ModSub_CopiaTabela(sNomeTb, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", sNomeTb)
            End If
            'fim REQ 394

            '---------------------------------------------------
            sNomeTb = ""
            ' Other methods use the sensor list position as the TipoSensor value in Equip_Detail
            ' queries and in TS01. Position n matches type n only while the rows sort as 0, 1, 2
            ' and so on with no null names skipped.
            cmbTipoSensor.Items.Clear()

            'primeira query
            strCurrQuery = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(lngNumParam) & _
                              " ORDER BY TipoSensor ASC "

            'Define query
            objCommand.CommandText = strCurrQuery
            objReader3 = objCommand.ExecuteReader()
            Do While (objReader3.Read)
                If Not IsDBNull(objReader3("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(objReader3("NomeSensor"))
                End If
            Loop
            objReader3.Close()
            '---------------------------------------------------

            '---------------------------------------------------
            cmbPontoDecimal.Items.Clear()

            'primeira query
            strCurrQuery = "SELECT * FROM Ponto_Decimal ; "

            'Define query
            objCommand.CommandText = strCurrQuery
            ' List positions of the decimal formats are used elsewhere as the number of decimal
            ' places, 0 to 3, and are stored as PD01.
            objReader4 = objCommand.ExecuteReader()
            Do While objReader4.Read()
                If Not IsDBNull(objReader4("Formato")) Then
                    cmbPontoDecimal.Items.Add(objReader4("Formato"))
                End If
            Loop
            objReader4.Close()
            '--------------------------------------------------

            'primeira query
            strCurrQuery = "SELECT * FROM C200_CAlarme ; "

            'Define query
            objCommand.CommandText = strCurrQuery
            ' Both alarm combos get the same items in the same order, so a list index is the
            ' condition code packed into C101 for either alarm.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            objReader = objCommand.ExecuteReader()
            Do While objReader.Read()
                If Not IsDBNull(objReader("CondAlarme" & sLingua)) Then
                    fcmbCondAlarme(1).Items.Add(objReader("CondAlarme" & sLingua))
                    fcmbCondAlarme(2).Items.Add(objReader("CondAlarme" & sLingua))
                End If
            Loop
            objReader.Close()


            '--------------------------------------------------

            cmbTRFaixa.Items.Clear()
            ' The third range item ("Desabilitado") is the one that maps to TR01 = 4 and disables
            ' the reference combo and the limit boxes.
            cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa.Items.Add("4-20 mA/2-10 V")
            cmbTRFaixa.Items.Add("Desabilitado")

            cmbTRReferencia.Items.Clear()
            cmbTRReferencia.Items.Add(GetStrings(18 + gintLanguage))  'TextC200_17.txt
            cmbTRReferencia.Items.Add(GetStrings(19 + gintLanguage))  'TextC200_18.txt

            ' The limit boxes stay disabled until SubUpdateCtrlRetrans or the reference combo
            ' enables them.
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False


            objConnection.Close()
            objConnection.Dispose()
            objCommand.Dispose()

        Catch ex As Exception
            ' On failure the connection and command are disposed here. The grid refresh and menu
            ' update below still run, as the existing comment says.
            If Not objConnection Is Nothing Then objConnection.Dispose()
            If Not objCommand Is Nothing Then objCommand.Dispose()
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        End Try


        ' This runs even when the block above failed, because its catch only reports the error.
        Sub_AtualizaGridAlarmeC200()


        ' Passes the configuration menu item and toolbar button, then the alarm monitoring menu
        ' item, to frmMain.sub_AjustaMenuToolBar with fixed flag arguments.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

    '
    Public Sub Sub_AtualizaGridAlarmeC200()

        ' Reads MA11 and adds one row to dgViewSaida. The row holds a label, alarm 1's output text
        ' and alarm 2's output text. FunBlnSalvarConfigDB_C200 later maps these texts back to MA11
        ' codes.
        Dim objConnection As OleDbConnection
        Dim objCommand As OleDbCommand
        Dim objReader As OleDbDataReader
        Dim lngNumParam, lngX As Integer
        Dim eConnState As ConnectionState
        Dim arrRowColaborador(2) As String
        Dim bytBytes As Byte
        Dim lngAlarm As Integer
        Dim sAlarm1, sAlarm2, sNameAlarm As String
        Dim sNomeEq, strCurrQuery As String

        sNameAlarm = ""
        lngNumParam = 0
        lngAlarm = 0
        sAlarm1 = ""
        sAlarm2 = ""
        bytBytes = 0

        lngAlarm = 16

        ' Any error from here on, including no MA11 row (Read returns False and the field access
        ' fails), jumps to L0. L0 shows a generic message.
        On Error GoTo L0
        objConnection = New OleDbConnection()
        objCommand = New OleDbCommand()
        'Conn banco

        objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                        gstrAppPathDB & "Trab.mdb"

        eConnState = objConnection.State
        If objConnection.State = ConnectionState.Closed Then 'o banco está fechado ?
            objConnection.Open() ' abre
        End If

        objCommand.Connection = objConnection

        '--------------Pega dado equipamento


        lngNumParam = 0
        sNomeEq = ""

        Sub_GetIDandNomeEqui(lngNumParam, sNomeEq)
        'primeira query
        'mudanca REQ200

        strCurrQuery = "SELECT * FROM " & sNomeEq & "_Config WHERE Mnemonico =  'MA11' ;"


        'Define query
        objCommand.CommandText = strCurrQuery
        objReader = objCommand.ExecuteReader()
        ' Only the first row matching MA11 is read.
        objReader.Read()

        ' A null Valor shows the first output text for both alarms, the same as code 0.
        If Not IsDBNull(objReader("Valor")) Then
            ' Bits 0–1 hold alarm 1 and bits 2–3 hold alarm 2. For example, 9 gives 9 And 3 = 1
            ' and (9 And 12) / 4 = 2. A field value of 3 matches no Case and leaves an empty text.
            ' A Valor above 255 makes CByte fail and jumps to L0.
            bytBytes = CByte(objReader("Valor"))
            'Alarm 1

            Select Case bytBytes And &H3
                Case 0
                    sAlarm1 = GetStrings(89 + gintLanguage)   'TextC200_88.txt
                Case 1
                    sAlarm1 = GetStrings(90 + gintLanguage)   'TextC200_89.txt
                Case 2
                    sAlarm1 = GetStrings(91 + gintLanguage)   'TextC200_90.txt
            End Select
            'Alarm 2
            Select Case ((bytBytes And &HC) / 4)
                Case 0
                    sAlarm2 = GetStrings(89 + gintLanguage)   'TextC200_88.txt
                Case 1
                    sAlarm2 = GetStrings(90 + gintLanguage)   'TextC200_89.txt
                Case 2
                    sAlarm2 = GetStrings(91 + gintLanguage)   'TextC200_90.txt
            End Select
        Else
            sAlarm1 = GetStrings(89 + gintLanguage)   'TextC200_88.txt
            sAlarm2 = GetStrings(89 + gintLanguage)   'TextC200_88.txt
        End If


        ' The row label is a localized string followed by the Index output of Sub_GetIDandNomeEqui
        ' plus one.
        lngNumParam = lngNumParam + 1

        sNameAlarm = GetStrings(92 + gintLanguage) & CStr(lngNumParam)   'TextC200_91.txt


        arrRowColaborador(0) = sNameAlarm
        arrRowColaborador(1) = sAlarm1
        arrRowColaborador(2) = sAlarm2


        ' Rows are appended and never cleared here, so each call adds another row to the grid.
        Me.dgViewSaida.Rows.Add(arrRowColaborador)

        'Fecha banco
        objReader.Close()
        objConnection.Close()
        objConnection.Dispose()
        objCommand.Dispose()

        ' Only the label column is locked. The two output cells stay editable, and the save method
        ' reads their text.
        Me.dgViewSaida.Columns(0).ReadOnly = True



        Exit Sub


L0:
        'Standard Windows Error Handler...
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)

        ' eConnState was captured from a new, closed connection, so the handler closes the
        ' connection it may have opened.
        If eConnState = ConnectionState.Closed Then
            objConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Calls Sub_GetIDandNomeEqui and discards the identifier and name it returns. No control is
    ''' changed.
    ''' </summary>
    Public Sub Sub_UPDTotControlsC200()
        Dim Index As Integer
        Dim sNomeEq As String

        Index = 0
        sNomeEq = ""
        Sub_GetIDandNomeEqui(Index, sNomeEq)

    End Sub

    ''' <summary>
    ''' Copies each stored mnemonic from the equipment's config table into its control. Up to the
    ''' S201 setpoint, a missing value (-1) or an out-of-range value sets a default and makes the
    ''' result False, but loading continues. From S201 on, a missing value throws to the outer
    ''' Catch, which returns False and leaves the later controls untouched.
    ''' </summary>
    Public Function FunBlnUpdateControlsC200() As Boolean
        FunBlnUpdateControlsC200 = True

        Try
            Dim strCurrQuery As String = Nothing
            Dim sng As Single = 0
            Dim byt As Byte
            Dim sNomeEq As String
            Dim Index As Integer

            '----PRIMEIRO BYTE DE MM502----

            Index = 0
            sNomeEq = ""
            Sub_GetIDandNomeEqui(Index, sNomeEq)

            '--------
            ' USAR A PRIMEIRA LETRA DOS MNEMONICOS JUNTO COM EQUIPAMENTO PARA ACESSAR A TABELA DE CONFIGURACAO
            '--------

            '--------
            ' Update o tipo de Sensor
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TS01' ;" 'REQ460
            ' The sensor type is set before the decimal point, because changing SelectedIndex
            ' raises cmbTipoSensor_SelectedIndexChanged. That handler rewrites the decimal point
            ' and indicator limits from Equip_Detail, and the values loaded below then overwrite
            ' them.
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                cmbTipoSensor.SelectedIndex = CShort(sng)
            Else
                cmbTipoSensor.SelectedIndex = 0
            End If


            '--------
            ' Update a Ponto Decimal
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'PD01' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' Setting SelectedIndex first raises cmbPontoDecimal_SelectedIndexChanged while
                ' fintPDecimal still holds the previous choice, so that handler can rescale and
                ' set limits. The next line then records the loaded value.
                cmbPontoDecimal.SelectedIndex = CInt(sng)
                fintPDecimal = CInt(sng)
            Else
                cmbPontoDecimal.SelectedIndex = 0
                fintPDecimal = 0
            End If

            '--------
            ' Update o Offset
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'OF01' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' Values above 32768 are decoded as negative, for example 65531 as -5. 32768
                ' itself is kept positive and usually fails the range check below.
                If sng > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowOffSet.Value = sng
                    Catch ex As Exception
                        ' The NumericUpDown Value setter throws outside Minimum and Maximum. The
                        ' inner Try turns that into 0 and a False result instead of aborting the
                        ' whole load.
                        FunBlnUpdateControlsC200 = False
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
                FunBlnUpdateControlsC200 = False
            End If


            '--------
            ' Update Indicacao Max
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'IH01' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowIndMax.Value = sng
                    Catch ex As Exception
                        FunBlnUpdateControlsC200 = False
                        nUpDowIndMax.Value = 0
                    End Try
                End If
                ' The value is rounded to the loaded decimal places. For example, with one place,
                ' 12.46 is shown as 12.5.
                nUpDowIndMax.Value = CDec(Math.Round(nUpDowIndMax.Value, fintPDecimal))
            Else
                FunBlnUpdateControlsC200 = False
                ' A missing maximum defaults to 1000, unlike the other fields, which default to 0.
                nUpDowIndMax.Value = 1000
            End If


            '--------
            ' Update Indicacao Min
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'IL01' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowIndMin.Value = sng
                    Catch ex As Exception
                        FunBlnUpdateControlsC200 = False
                        nUpDowIndMin.Value = 0
                    End Try
                End If
                nUpDowIndMin.Value = CDec(Math.Round(nUpDowIndMin.Value, fintPDecimal))
            Else
                FunBlnUpdateControlsC200 = False
                nUpDowIndMin.Value = 0
            End If

            '--------
            ' Update Condicao de Alarme
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'C101' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            byt = 0
            If sng <> -1 Then
                ' C101 holds alarm 1's condition in bits 0–2 and alarm 2's in bits 3–5. For
                ' example, 26 gives 26 And 7 = 2 for alarm 1 and (26 And 56) / 8 = 3 for alarm 2.
                ' A code beyond the combo's items makes SelectedIndex throw to the outer Catch.
                byt = CByte(CInt(sng) And &H7)
                fcmbCondAlarme(1).SelectedIndex = byt
                byt = CInt(sng) And &H38
                byt = byt / 8
                fcmbCondAlarme(2).SelectedIndex = byt
            Else
                FunBlnUpdateControlsC200 = False
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            '--------
            ' Update a Histerese do Alarme 1
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'H101' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowHisterese1.Value = sng
                    Catch ex As Exception
                        FunBlnUpdateControlsC200 = False
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
                nUpDowHisterese1.Value = CDec(Math.Round(nUpDowHisterese1.Value, fintPDecimal))
            Else
                FunBlnUpdateControlsC200 = False
                nUpDowHisterese1.Value = 0
            End If


            '--------
            ' Update a Histerese do Alarme 2
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'H201' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowHisterese2.Value = sng
                    Catch ex As Exception
                        FunBlnUpdateControlsC200 = False
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
                nUpDowHisterese2.Value = CDec(Math.Round(nUpDowHisterese2.Value, fintPDecimal))
            Else
                FunBlnUpdateControlsC200 = False
                nUpDowHisterese2.Value = 0
            End If


            ' The waiting times T101 and T201 use the same sign decoding and rounding as the
            ' hysteresis values.
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'T101' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowTEspera1.Value = sng
                    Catch ex As Exception
                        nUpDowTEspera1.Value = 0
                        FunBlnUpdateControlsC200 = False
                    End Try
                End If
                nUpDowTEspera1.Value = CDec(Math.Round(nUpDowTEspera1.Value, fintPDecimal))
            Else
                nUpDowTEspera1.Value = 0
                FunBlnUpdateControlsC200 = False
            End If

            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'T201' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowTEspera2.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowTEspera2.Value = sng
                    Catch ex As Exception
                        FunBlnUpdateControlsC200 = False
                        nUpDowTEspera2.Value = 0
                    End Try
                End If
                nUpDowTEspera2.Value = CDec(Math.Round(nUpDowTEspera2.Value, fintPDecimal))
            Else
                FunBlnUpdateControlsC200 = False
                nUpDowTEspera2.Value = 0
            End If

            '--------
            ' Update o SetPoint 1
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'S101' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - sng)

                Else
                    Try
                        nUpDowSetPoint1.Value = sng
                    Catch ex As Exception
                        nUpDowSetPoint1.Value = 0
                        FunBlnUpdateControlsC200 = False
                    End Try
                End If
                nUpDowSetPoint1.Value = CDec(Math.Round(nUpDowSetPoint1.Value, fintPDecimal))
            Else
                nUpDowSetPoint1.Value = 0
                FunBlnUpdateControlsC200 = False
            End If


            '--------
            ' Update o SetPoint 2
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'S201' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                If sng > 32768 Then
                    nUpDowSetPoint2.Value = -1 * (65536 - sng)
                Else
                    Try
                        nUpDowSetPoint2.Value = sng
                    Catch ex As Exception
                        nUpDowSetPoint2.Value = 0
                        FunBlnUpdateControlsC200 = False
                    End Try
                End If
                nUpDowSetPoint2.Value = CDec(Math.Round(nUpDowSetPoint2.Value, fintPDecimal))
            Else
                nUpDowSetPoint2.Value = 0
                ' From here on, a missing mnemonic throws instead of defaulting, which ends
                ' loading with False.
                Throw New Exception
            End If

            '--------
            ' Update Frequencia Max
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'FREQ1' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' FREQ1 has no sign decoding and no inner Try. An out-of-range value throws to the
                ' outer Catch.
                nUDEntradaFreq.Value = CDec(sng)
            Else
                nUDEntradaFreq.Value = 0
                Throw New Exception
            End If

            'Disabilitaçao da Freq Max
            If cmbTipoSensor.SelectedIndex = 16 Then
                ' Sensor type 16 is the only one that enables the maximum-frequency group.
                ' cmbTipoSensor_SelectedIndexChanged repeats the same test.
                gbFreqMax.Enabled = True
            Else
                gbFreqMax.Enabled = False
            End If


            '--------
            ' Update a Filtro de Entrada
            '--------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'IN_FIL' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                nUDFiltroEntrada.Value = CDec(sng)
            Else
                nUDFiltroEntrada.Value = 1
                Throw New Exception
            End If

            ' SubUpdateCtrlRetrans has no handler of its own, so its exceptions end this load with
            ' False.
            SubUpdateCtrlRetrans()

            Dim sTexto As String = String.Empty


            '--------
            ' Update o Texto Indicativo
            '--------

            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TXT12' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                Dim sngLSB1 As Integer
                Dim sngMSB1 As Integer
                ' Each TXT word holds two characters, the first in the high byte. For example,
                ' 16706 gives 16706 \ 256 = 65 ("A") and 16706 And 255 = 66 ("B"), so the text is
                ' "AB".
                sngLSB1 = CInt(sng) And &HFF
                sngMSB1 = CInt(sng) \ 256

                sTexto = Chr(sngMSB1) & Chr(sngLSB1)

            Else
                Throw New Exception
            End If

            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TXT34' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                Dim sngLSB1 As Integer
                Dim sngMSB1 As Integer
                sngLSB1 = CInt(sng) And &HFF
                sngMSB1 = CInt(sng) \ 256

                sTexto = sTexto & Chr(sngMSB1) & Chr(sngLSB1)

            Else
                Throw New Exception
            End If


            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TXT56' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                Dim sngLSB1 As Integer
                Dim sngMSB1 As Integer
                sngLSB1 = CInt(sng) And &HFF
                sngMSB1 = CInt(sng) \ 256

                ' Only the high byte of TXT56 is used, giving the fifth character. The low byte is
                ' ignored, matching how the save method writes 0 there.
                sTexto = sTexto & Chr(sngMSB1)

            Else
                Throw New Exception
            End If

            txtTextoDisplay.Text = sTexto

            '----------
            '  Configuracao de Raiz Quadrada Habilita/Desabilita/...
            '----------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'CRT_RQ' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' Any nonzero CRT_RQ enables the square root. Only 0 disables it.
                If sng = 0 Then
                    optSQR_Desabilita.Checked = True
                Else
                    optSQR_Habilita.Checked = True
                End If
            Else
                Throw New Exception
            End If

            '-------
            '  Fator da Raiz Quadrada
            '-------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'RQ_CTN' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                Try
                    ' Out-of-range factors fall back to 1 with a False result rather than
                    ' aborting.
                    nUD_SQR_Fator.Value = sng
                Catch ex As Exception
                    nUD_SQR_Fator.Value = 1
                    FunBlnUpdateControlsC200 = False
                End Try
            Else
                nUD_SQR_Fator.Value = 1
                Throw New Exception
            End If

            '------------
            ' Raiz Quadrada Limite Hi
            '-----------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'RQ_LIM_H' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                Try
                    nUDLimiteHi.Value = sng
                Catch ex As Exception
                    nUDLimiteHi.Value = 1
                    FunBlnUpdateControlsC200 = False
                End Try
            Else
                nUDLimiteHi.Value = 1
                Throw New Exception
            End If

            '------------
            ' Raiz Quadrada Limite Low 
            '-----------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'RQ_LIM_L' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' The low limit has no inner Try, so an out-of-range value throws to the outer
                ' Catch and skips CRT_TEMP.
                nUDLimiteLow.Value = sng
            Else
                nUDLimiteLow.Value = 1
                Throw New Exception
            End If

            '------------
            ' Configuracao de Temperaturas 
            '-----------
            strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'CRT_TEMP' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")
            If sng <> -1 Then
                ' Only 0 and 1 select a unit. Other stored values leave both options as they were.
                If sng = 0 Then
                    optTempC.Checked = True
                ElseIf sng = 1 Then
                    optTempF.Checked = True
                End If
            Else
                Throw New Exception
            End If

            'Modificaçao na Load - REQ461
            If cmbTipoSensor.SelectedIndex = 17 Then
                ' Sensor type 17 disables the indicator limits, the decimal point and both alarm
                ' groups after everything has been loaded.
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            End If

            '--------------------
        Catch ex As Exception
            'Standard Windows Error Handler...
            FunBlnUpdateControlsC200 = False
        End Try

    End Function

    ''' <summary>
    ''' Writes every control to its mnemonic. Each failed write clears the flag and the remaining
    ''' writes continue, so one bad row does not stop the rest. The method returns False if any
    ''' write, or the retransmission save, failed. It has no exception handler, so exceptions reach
    ''' the caller.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_C200() As Boolean

        'BANCO DE DADOS
        'REQ 473
        Dim sng As Single = 0

        ' Despite its name, True here means no write has failed yet.
        Dim blnErroNoRegisto As Boolean = True
        Dim bytCondAlarme As Byte
        Dim intDecimales As Integer
        Dim sngSibla As Single
        Dim intPDecimal As Integer

        '----------------
        Dim strAlarme As String
        Dim intCont As Integer
        Dim intNumRows As Integer
        Dim strAlarm1 As String
        Dim strAlarm2 As String

        Dim strDB As String
        Dim Index As Integer
        Dim sNomeEq As String


        '---- DECLARACAO DE VARIAVEL ---- 
        Dim lngPuloRegistro As Integer
        Dim lngAlarm1 As Integer
        Dim lngAlarm2 As Integer

        Index = 0
        sNomeEq = ""
        Sub_GetIDandNomeEqui(Index, sNomeEq)


        '--------
        ' Update o Tipo de Sensor
        '--------
        sng = cmbTipoSensor.SelectedIndex  'TipoDoSensor
        'REQ 352
        If MDBFunInt_UpdateConfigC200("TS01", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '--------
        ' Update o Ponto Decimal
        '--------
        intPDecimal = cmbPontoDecimal.SelectedIndex
        ' The decimal index is written as PD01 and reused below as the number of places for
        ' Math.Round. With nothing selected it is -1, and Math.Round throws.
        sng = intPDecimal
        If MDBFunInt_UpdateConfigC200("PD01", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update o Offset
        '--------
        'INICIO - REQUERIMENTO 042
        '--------------------------------------
        sng = System.Convert.ToSingle(Math.Round(nUpDowOffSet.Value, intPDecimal))

        ' Negative values are stored as 65536 plus the value. With one decimal, -12.5 becomes
        ' 65523.5, which FunBlnUpdateControlsC200 decodes back to -12.5.
        If sng < 0 Then
            'REQ473 - Sujeito a valores cortados
            sng = 65536 - (sng * -1)

        End If
        If MDBFunInt_UpdateConfigC200("OF01", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update Indicacao Max
        '--------
        '--------------------------------------

        'REQ 473
        sng = System.Convert.ToSingle(Math.Round(nUpDowIndMax.Value, intPDecimal))


        If sng < 0 Then
            'REQ473 - Sujeito a valores cortados
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("IH01", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '--------
        ' Update Indicacao Min
        '--------


        sng = System.Convert.ToSingle(Math.Round(nUpDowIndMin.Value, intPDecimal))

        If sng < 0 Then
            'REQ473 - Sujeito a valores cortados
            sng = 65536 - (sng * -1)
        End If

        If MDBFunInt_UpdateConfigC200("IL01", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update Condicao de Alarme 1 e 2
        '--------
        bytCondAlarme = 0
        ' Packs both alarm conditions into C101 as alarm 1 index Or (alarm 2 index × 8). For
        ' example, indices 2 and 3 give 2 Or 24 = 26.
        sng = fcmbCondAlarme(1).SelectedIndex
        bytCondAlarme = CByte(fcmbCondAlarme(2).SelectedIndex)
        bytCondAlarme = bytCondAlarme * 8
        sng = CLng(sng) Or bytCondAlarme
        If MDBFunInt_UpdateConfigC200("C101", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update a Histerese do Alarme 1
        '--------
        sng = System.Convert.ToSingle(Math.Round(nUpDowHisterese1.Value, intPDecimal))
        If sng < 0 Then
            'REQ473 - Sujeito a valores cortados
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("H101", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '--------
        ' Update a Histerese do Alarme 2
        '--------

        sng = System.Convert.ToSingle(Math.Round(nUpDowHisterese2.Value, intPDecimal))
        If sng < 0 Then
            'REQ Foi pedido cortar a retransmissao e fazer um pop-up
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("H201", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '--------
        ' Update o Tempo de Espera 1
        '--------

        sng = System.Convert.ToSingle(Math.Round(nUpDowTEspera1.Value, intPDecimal))
        If sng < 0 Then
            'REQ Foi pedido cortar a retransmissao e fazer um pop-up
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("T101", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '--------
        ' Update o Tempo de Espera 2
        '--------


        sng = System.Convert.ToSingle(Math.Round(nUpDowTEspera2.Value, intPDecimal))

        If sng < 0 Then
            'REQ Foi pedido cortar a retransmissao e fazer um pop-up
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("T201", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update o SetPoint 1
        '--------

        sng = System.Convert.ToSingle(Math.Round(nUpDowSetPoint1.Value, intPDecimal))
        If sng < 0 Then
            'REQ Foi pedido cortar a retransmissao e fazer um pop-up
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("S101", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update o SetPoint 2
        '--------
        sng = System.Convert.ToSingle(Math.Round(nUpDowSetPoint2.Value, intPDecimal))
        If sng < 0 Then
            'REQ Foi pedido cortar a retransmissao e fazer um pop-up
            sng = 65536 - (sng * -1)
        End If
        If MDBFunInt_UpdateConfigC200("S201", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update Frequencia Max
        '--------

        sng = nUDEntradaFreq.Value
        ' The maximum frequency, filter and square-root values are written as they stand, with no
        ' rounding or sign encoding.
        If MDBFunInt_UpdateConfigC200("FREQ1", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update Alarme Saida
        '--------
        strAlarm1 = ""
        strAlarm2 = ""
        strAlarme = ""
        strDB = ""
        intCont = 0
        lngAlarm1 = 0
        lngAlarm2 = 0
        lngPuloRegistro = 0
        intNumRows = 0

        ' The output codes are matched by comparing cell text with the localized strings, ignoring
        ' case. Each row overwrites the previous result, so the last grid row decides. A cell
        ' matching none of the strings keeps the earlier code, starting from 0.
        For intCont = 0 To dgViewSaida.Rows.Count - 1
            strAlarm1 = CStr(dgViewSaida.Rows(intCont).Cells(1).Value)
            If StrComp(strAlarm1, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm1 = 0
            ElseIf StrComp(strAlarm1, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm1 = 1
            ElseIf StrComp(strAlarm1, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm1 = 2
            End If

            strAlarm2 = CStr(dgViewSaida.Rows(intCont).Cells(2).Value)
            If StrComp(strAlarm2, GetStrings(89 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm2 = 0
            ElseIf StrComp(strAlarm2, GetStrings(90 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm2 = 1
            ElseIf StrComp(strAlarm2, GetStrings(91 + gintLanguage), CompareMethod.Text) = 0 Then
                lngAlarm2 = 2
            End If
        Next

        ' Packs MA11 as alarm 1 Or (alarm 2 × 4). For example, 1 and 2 give 9, which
        ' Sub_AtualizaGridAlarmeC200 decodes back to 1 and 2.
        sng = lngAlarm1 Or (lngAlarm2 * 4)
        If MDBFunInt_UpdateConfigC200("MA11", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '--------
        ' Update o Filtro de Entrada
        '--------
        sng = nUDFiltroEntrada.Value
        If MDBFunInt_UpdateConfigC200("IN_FIL", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '-------------------------------
        '------''TIPO RETRANSMISSAO
        '-------L SUPERIOR------
        '-------Retransmissao PV

        If Not FunblnSaveDBCtrlRetrans(intPDecimal) Then
            ' The retransmission mnemonics use the same decimal places, and their failure also
            ' makes this method return False.
            blnErroNoRegisto = False
        End If

        Dim strTextoDisplay As String = txtTextoDisplay.Text

        Dim Lsb1, Msb1, lsb2, msb2 As Integer

        ' intDecimales is reused here as the text length. Shorter texts are padded with spaces to
        ' five characters, and characters past the fifth are not written.
        intDecimales = Len(strTextoDisplay)

        For intCont = 1 To 5 - intDecimales
            strTextoDisplay = strTextoDisplay & " "
        Next

        ' The first character goes to the high byte and the second to the low byte. For example,
        ' "AB" gives 65 × 256 Or 66 = 16706 for TXT12.
        Lsb1 = Asc(Mid(strTextoDisplay, 1, 1))
        Msb1 = Asc(Mid(strTextoDisplay, 2, 1))
        sng = 0


        '----- Texto Indicativo 1 e 2

        Lsb1 = Lsb1 * &H100

        sng = Lsb1 Or Msb1

        '--------
        ' Update o Texto Indicativo 1 e 2
        '--------

        If MDBFunInt_UpdateConfigC200("TXT12", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        lsb2 = Asc(Mid(strTextoDisplay, 3, 1))
        msb2 = Asc(Mid(strTextoDisplay, 4, 1))
        sngSibla = 0

        lsb2 = lsb2 * &H100

        sngSibla = lsb2 Or msb2

        '--------
        ' Update o Texto Indicativo 3 e 4
        '--------

        If MDBFunInt_UpdateConfigC200("TXT34", sngSibla) <= 0 Then
            blnErroNoRegisto = False
        End If

        '----- Texto Indicativo 5
        Dim Lsb3, Msb3 As Integer
        ' The fifth character goes alone into the high byte of TXT56, and the low byte is 0.
        Lsb3 = Asc(Mid(strTextoDisplay, 5, 1))
        Msb3 = 0
        sng = 0

        Lsb3 = Lsb3 * &H100

        sng = Lsb3 Or Msb3

        '--------
        ' Update o Texto Indicativo 5
        '--------
        If MDBFunInt_UpdateConfigC200("TXT56", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '----------
        ' Update Tipo de Configuraçao Raiz Quadrada
        '----------
        If optSQR_Habilita.Checked = True Then
            ' CRT_RQ is 1 when the enable option is checked and 0 otherwise, which the loader
            ' reads back as nonzero for enabled.
            sng = 1
        Else
            sng = 0
        End If
        If MDBFunInt_UpdateConfigC200("CRT_RQ", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '---------
        '  Fator do Quadrado
        '----------
        sng = CSng(nUD_SQR_Fator.Value)
        If MDBFunInt_UpdateConfigC200("RQ_CTN", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '----------
        '  Limite Hi Quadrado
        '----------
        sng = nUDLimiteHi.Value

        If MDBFunInt_UpdateConfigC200("RQ_LIM_H", sng) <= 0 Then
            blnErroNoRegisto = False
        End If


        '---------
        '  Limite Low Quadrado
        '----------
        sng = nUDLimiteLow.Value
        If MDBFunInt_UpdateConfigC200("RQ_LIM_L", sng) <= 0 Then
            blnErroNoRegisto = False
        End If

        '----------
        '  Configuracao Temperaturas
        '----------
        If optTempC.Checked = True Then
            ' Any state other than Celsius checked is saved as 1.
            sng = 0
        Else
            sng = 1
        End If
        If MDBFunInt_UpdateConfigC200("CRT_TEMP", sng) <= 0 Then
            blnErroNoRegisto = False
        End If




        If Not blnErroNoRegisto Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Resets the global gDwlStdModbus to a single element each time the form loads, discarding its
    ''' previous contents.
    ''' </summary>
    Private Sub frmC200_Config_Load_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ReDim gDwlStdModbus(0)
    End Sub

    ''' <summary>
    ''' Saves before closing and ignores the result, so the form closes even when a write failed.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdfechar.Click

        'REQ 350 - Tirou a msgbox e reativa a Config

        Call FunBlnSalvarConfigDB_C200()

        'REQ 188
        Me.Close()

    End Sub


    ''' <summary>
    ''' Assigning an empty string sets KeyChar to Chr(0), so typed keys do not edit the combo text
    ''' and the selection can only change from the list.
    ''' </summary>
    Private Sub cmbTipoSensor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        eventArgs.KeyChar = ""
    End Sub


    ''' <summary>
    ''' Reapplies sensor-dependent limits and enabling, toggles the frequency group, and marks the
    ''' document changed when the type differs from the one the business object holds.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged

        Select Case cmbTipoSensor.SelectedIndex
            Case 17 'Modbus
                Call Sub_HabilitaIndMinEIndMax()
            Case Else
                Call Sub_HabilitaIndMinEIndMax()
        End Select

        'Disabilitaçao da Freq Max
        If cmbTipoSensor.SelectedIndex = 16 Then
            gbFreqMax.Enabled = True
        Else
            gbFreqMax.Enabled = False

        End If

        ' The change mark is only raised when a file has been opened or saved.
        If cmbTipoSensor.SelectedIndex <> sObjBussinesC200.GetTipoSensor Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Looks up the Equip_Detail row for the current equipment and sensor type, using the list
    ''' position as TipoSensor. From that row it sets the decimal point, the indicator ranges and
    ''' values, and which controls are editable. With no matching row, it only shows a message.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        Dim Index As Integer
        Dim sNumRows As DAO.Recordset
        Dim sNomeEq, sQuery As String
        Dim sng, sngRangeIndicMax As Single
        Dim lngPuloRegistro, lngNI As Integer

        sNomeEq = ""
        sQuery = ""
        sngRangeIndicMax = 0


        lngPuloRegistro = fintCanal 'i
        Index = 0
        sNomeEq = ""

        Sub_GetIDandNomeEqui(Index, sNomeEq)
        sQuery = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(Index) & " AND TipoSensor = " _
        & cmbTipoSensor.SelectedIndex & ""

        ' This query goes through the DAO database gdbConst rather than an OleDb connection. The
        ' recordset is closed at the end.
        sNumRows = gdbConst.OpenRecordset(sQuery, RecordsetTypeEnum.dbOpenDynaset)


        With sNumRows
            ' Sensor type 8 gets one decimal place, and types 0–7, 14 and 16 get none. Type 17 and
            ' other types keep the current choice. Changing SelectedIndex raises
            ' cmbPontoDecimal_SelectedIndexChanged first, so the indicator limits set below
            ' replace the ones that handler set.
            If Not .EOF Then
                '-------------------------------------
                'REQ 473
                'INICIO
                '-------------------------------------
                If sNumRows.Fields.Item("TipoSensor").Value = 8 Then
                    cmbPontoDecimal.SelectedIndex = 1
                ElseIf sNumRows.Fields.Item("TipoSensor").Value >= 0 And _
                            sNumRows.Fields.Item("TipoSensor").Value <= 7 Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf sNumRows.Fields.Item("TipoSensor").Value = 14 Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf sNumRows.Fields.Item("TipoSensor").Value = 16 Then
                    cmbPontoDecimal.SelectedIndex = 0
                ElseIf sNumRows.Fields.Item("TipoSensor").Value = 17 Then
                End If
                'Fim
                '-------------------------------------
                'Fim REQ473
                '-------------------------------------


                Select Case cmbPontoDecimal.SelectedIndex
                    ' The indicator range is ±30000 divided by ten to the number of places, and
                    ' sngRangeIndicMax is the divisor for the stored ValorMaximo and ValorMinimo.
                    ' For example, two places give ±300 and divisor 100. lngNI becomes the shown
                    ' decimal places.
                    Case 0
                        'REQ 473
                        nUpDowIndMax.Maximum = 30000
                        nUpDowIndMax.Minimum = -30000
                        nUpDowIndMin.Maximum = 30000
                        nUpDowIndMin.Minimum = -30000

                        'REQUERIMENTO 042
                        lngNI = 0
                        sngRangeIndicMax = 1
                        '--------------------------------------
                    Case 1
                        'REQ 473
                        nUpDowIndMax.Maximum = 3000
                        nUpDowIndMax.Minimum = -3000
                        nUpDowIndMin.Maximum = 3000
                        nUpDowIndMin.Minimum = -3000

                        'REQUERIMENTO 042
                        lngNI = 1
                        sngRangeIndicMax = 10
                        '--------------------------------------
                    Case 2
                        'REQ 473
                        nUpDowIndMax.Maximum = 300
                        nUpDowIndMax.Minimum = -300
                        nUpDowIndMin.Maximum = 300
                        nUpDowIndMin.Minimum = -300


                        'REQUERIMENTO 042
                        lngNI = 2
                        sngRangeIndicMax = 100
                        '--------------------------------------
                    Case 3
                        'REQ 473
                        nUpDowIndMax.Maximum = 30
                        nUpDowIndMax.Minimum = -30
                        nUpDowIndMin.Maximum = 30
                        nUpDowIndMin.Minimum = -30

                        'REQUERIMENTO 042
                        lngNI = 3
                        sngRangeIndicMax = 1000
                        '--------------------------------------
                    Case Else
                        ' An unexpected decimal index keeps the current limits and uses divisor 1.
                        ' lngNI stays 0.
                        sngRangeIndicMax = 1

                End Select

                sng = 0


                'REQUERIMENTO 042
                If sNumRows.Fields.Item("TipoSensor").Value = 8 Then
                    ' Sensor type 8 always uses its stored limits unscaled, even though it shows
                    ' one decimal place.
                    sngRangeIndicMax = 1
                End If
                '--------------------------------------

                If sNumRows.Fields.Item("Alterar").Value = False Then

                    ' The stored limits are scaled to the display. For example, ValorMaximo 25000
                    ' with two places gives 250, which is under 300 and is shown as 250.
                    If Not IsDBNull(sNumRows.Fields.Item("ValorMaximo").Value) Then
                        'REQ473
                        sng = sNumRows.Fields.Item("ValorMaximo").Value / sngRangeIndicMax
                        ' Only the upper bound is checked for the maximum. A result under Minimum
                        ' makes the Value setter throw, and this method does not catch it.
                        If sng > nUpDowIndMax.Maximum Then
                            nUpDowIndMax.Value = nUpDowIndMax.Maximum
                        Else
                            nUpDowIndMax.Value = sng
                        End If
                        '
                    Else
                        ' Without a stored limit, the business object's value for fintCanal is
                        ' used, with bit 15 meaning negative. For example, 65436 is shown as -100.
                        If (sObjBussinesC200.GetIndMax(fintCanal) And &H8000) = &H8000 Then
                            'REQ 473
                            nUpDowIndMax.Value = -1 * (65536 - sObjBussinesC200.GetIndMax(fintCanal))
                        Else
                            'REQ 473
                            nUpDowIndMax.Value = sObjBussinesC200.GetIndMax(fintCanal)
                        End If
                        '
                    End If


                    '------------------------------
                    'REQ 473
                    'INICIO
                    nUpDowIndMax.DecimalPlaces = lngNI
                    '------------------------------
                    'FIM
                    '------------------------------

                    If Not IsDBNull(sNumRows.Fields.Item("ValorMinimo").Value) Then
                        'REQ 473
                        sng = sNumRows.Fields.Item("ValorMinimo").Value / sngRangeIndicMax
                        ' Only the lower bound is checked for the minimum. A result above Maximum
                        ' makes the Value setter throw.
                        If sng < nUpDowIndMin.Minimum Then
                            nUpDowIndMin.Value = nUpDowIndMin.Minimum
                        Else
                            nUpDowIndMin.Value = sng
                        End If
                        '
                    Else
                        If (sObjBussinesC200.GetIndMin(fintCanal) And &H8000) = &H8000 Then
                            'REQ 473
                            nUpDowIndMin.Value = -1 * (65536 - sObjBussinesC200.GetIndMin(fintCanal))
                        Else
                            'REQ 473
                            nUpDowIndMin.Value = sObjBussinesC200.GetIndMin(fintCanal)
                        End If
                        '
                    End If

                    '------------------------------
                    'REQ 473
                    'INICIO
                    nUpDowIndMin.DecimalPlaces = lngNI
                    '------------------------------
                    'FIM
                    '------------------------------
                End If

                '------------------------------------------
                'REQ 042
                'INICIO
                If sNumRows.Fields.Item("Alterar").Value = True Then
                    ' When Alterar is true, the limits, decimal point and offset are all editable,
                    ' and no stored values are loaded into them above.
                    nUpDowIndMin.Enabled = True
                    nUpDowIndMax.Enabled = True
                    cmbPontoDecimal.Enabled = True
                    nUpDowOffSet.Enabled = True
                Else
                    nUpDowIndMin.Enabled = False
                    nUpDowIndMax.Enabled = False
                    cmbPontoDecimal.Enabled = False
                    'REQ 354
                    If sNumRows.Fields.Item("TipoSensor").Value = 14 Or sNumRows.Fields.Item("TipoSensor").Value = 15 Then
                        ' Sensor types 14 and 15 also lock the offset when the row is not
                        ' editable. Other types keep it editable.
                        nUpDowOffSet.Enabled = False
                    Else
                        nUpDowOffSet.Enabled = True
                    End If
                End If
                'FIM REQ 042
                '--------------------------------

                'REQ 356 - UpOffSet e PontoDecimal Disables
                If sNumRows.Fields.Item("TipoSensor").Value = 15 Or sNumRows.Fields.Item("TipoSensor").Value = 17 Then
                    ' Types 15 and 17 disable both alarm groups. Every other type enables them.
                    gbAlarme1.Enabled = False
                    gbAlarme2.Enabled = False

                Else
                    gbAlarme1.Enabled = True
                    gbAlarme2.Enabled = True

                End If

            Else
                ' A missing Equip_Detail row leaves all controls unchanged apart from this
                ' message.
                MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
            End If
        End With

        ' The recordset is closed here only on the normal path. An exception above leaves this
        ' method before reaching it.
        sNumRows.Close()

    End Sub

    ''' <summary>
    ''' Resets both indicator values and their decimal places to 0 and the decimal point to the
    ''' first item. It then enables or disables the limit controls from the sensor row's Alterar
    ''' flag and the alarm groups for type 17.
    ''' </summary>
    Private Sub Sub_AjustaContador()


        Dim sNumRows As DAO.Recordset
        Dim sNomeEq, sQuery As String
        Dim lngPuloRegistro, Index As Integer

        Index = 0
        sNomeEq = ""

        Sub_GetIDandNomeEqui(Index, sNomeEq)

        sNomeEq = ""
        sQuery = ""
        lngPuloRegistro = fintCanal 'i
        sQuery = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(Index) & " AND TipoSensor = " _
        & cmbTipoSensor.SelectedIndex & ""

        sNumRows = gdbConst.OpenRecordset(sQuery, RecordsetTypeEnum.dbOpenDynaset)


        With sNumRows
            If Not .EOF Then

                ' The values are zeroed before the decimal choice changes, so the decimal handler
                ' sees 0 as within any range it sets.
                nUpDowIndMax.Value = 0
                nUpDowIndMax.DecimalPlaces = 0

                nUpDowIndMin.Value = 0
                nUpDowIndMin.DecimalPlaces = 0

                ' Setting the index raises cmbPontoDecimal_SelectedIndexChanged unless it already
                ' was 0.
                cmbPontoDecimal.SelectedIndex = 0


                If sNumRows.Fields.Item("Alterar").Value = True Then
                    nUpDowIndMin.Enabled = True
                    nUpDowIndMax.Enabled = True
                    cmbPontoDecimal.Enabled = True
                    nUpDowOffSet.Enabled = True
                Else
                    nUpDowIndMin.Enabled = False
                    nUpDowIndMax.Enabled = False
                    cmbPontoDecimal.Enabled = False


                End If
                'REQ 356 BUG

                If sNumRows.Fields.Item("TipoSensor").Value = 17 Then
                    ' Unlike Sub_HabilitaIndMinEIndMax, only type 17 disables the alarms here, and
                    ' the offset stays as it was when Alterar is false.
                    gbAlarme1.Enabled = False
                    gbAlarme2.Enabled = False
                Else
                    gbAlarme1.Enabled = True
                    gbAlarme2.Enabled = True
                End If


            End If
            '

        End With

    End Sub

    ''' <summary>
    ''' Blocks typing in the decimal-point combo in the same way as the sensor combo.
    ''' </summary>
    Private Sub cmbPontoDecimal_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        eventArgs.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Rescales every value field to the newly chosen number of decimal places. The sensor row's
    ''' IndMax and IndMin are divided by ten to that number to give the new range, increment and
    ''' shown places for the offset, indicator, retransmission, hysteresis, setpoint and square-root
    ''' boxes. Finally, the document is marked changed if the choice differs from the stored PD01.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged


        Dim intCont As Integer = 0
        Dim lngPuloRegistro, intDivMax, intDivMin, intStepSize, intTipoSensor, Index, intDecimales As Integer
        Dim sngDiferenca As Single
        Dim sNumRows As DAO.Recordset
        Dim sng As Single
        Dim sQuery As String
        Dim sNomeEq As String
        Dim intDecimalesAnt As Integer
        Dim decValor As Decimal

        'INICIO -  REQ 042 - PONTO DECIMAL
        intDivMax = 0
        intDivMin = 0

        sngDiferenca = 0
        intDecimales = 0
        lngPuloRegistro = 0
        Index = 0
        sNomeEq = ""


        ' Any exception ends the handler with a message, including a Value set outside a control's
        ' current limits. Controls after the failing one keep their old limits and format.
        Try
            Sub_GetIDandNomeEqui(Index, sNomeEq)

            'REQ461 MUDANCA 
            If fintPDecimal = cmbPontoDecimal.SelectedIndex Then
                ' Re-selecting the current choice does nothing, and loading relies on this too.
                ' fintPDecimal starts at -1, so the first real selection always passes.
                Exit Sub
            End If

            ' intDecimalesAnt is the previous scale, ten to the old number of places. An unset
            ' value of -1 counts as 0 places, giving 1.
            intDecimalesAnt = CInt(10 ^ Math.Max(fintPDecimal, 0))
            fintPDecimal = cmbPontoDecimal.SelectedIndex

            intTipoSensor = cmbTipoSensor.SelectedIndex

            sQuery = "SELECT * FROM Equip_Detail WHERE Index = " & CStr(Index) & " AND" _
                    & " TipoSensor = " & CStr(intTipoSensor) & ";"

            sNumRows = gdbConst.OpenRecordset(sQuery, RecordsetTypeEnum.dbOpenDynaset)


            With sNumRows
                ' With no matching row, intDivMax and intDivMin stay 0, so every range below
                ' collapses to 0.
                If Not .EOF Then
                    ' A null IndMax or IndMin leaves all limits as they were, but fintPDecimal
                    ' already holds the new choice.
                    If IsDBNull(sNumRows.Fields.Item("IndMax").Value) Then
                        sNumRows.Close()
                        Exit Sub
                    Else
                        intDivMax = sNumRows.Fields.Item("IndMax").Value
                    End If


                    If IsDBNull(sNumRows.Fields.Item("IndMin").Value) Then
                        sNumRows.Close()
                        Exit Sub
                    Else
                        intDivMin = sNumRows.Fields.Item("IndMin").Value
                    End If

                End If
            End With

            sNumRows.Close()
            sNumRows = Nothing

            ' Dividing and storing into an Integer rounds the range to whole numbers. For example,
            ' IndMax 30000 with two places gives 300, the step becomes 0.01, and two decimal
            ' places are shown.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0
                    intDecimales = 1
                    intDivMax = intDivMax / intDecimales
                    intDivMin = intDivMin / intDecimales
                    sngDiferenca = 1 / intDecimales
                    intStepSize = 0
                Case 1
                    intDecimales = 10
                    intDivMax = intDivMax / intDecimales
                    intDivMin = intDivMin / intDecimales
                    sngDiferenca = 1 / intDecimales
                    intStepSize = 1
                Case 2
                    intDecimales = 100
                    intDivMax = intDivMax / intDecimales
                    intDivMin = intDivMin / intDecimales
                    sngDiferenca = 1 / intDecimales
                    intStepSize = 2
                Case 3
                    intDecimales = 1000
                    intDivMax = intDivMax / intDecimales
                    intDivMin = intDivMin / intDecimales
                    sngDiferenca = 1 / intDecimales
                    intStepSize = 3
            End Select

            'REQ 346
            'CAMPO DE OFFSET

            If nUpDowOffSet.Value > intDivMax Or nUpDowOffSet.Value < intDivMin Then
                ' A value outside the new range is moved to the new maximum before the limits
                ' change, since the Value setter checks against the old limits.
                nUpDowOffSet.Value = intDivMax
            End If

            nUpDowOffSet.Maximum = intDivMax
            nUpDowOffSet.Minimum = intDivMin
            nUpDowOffSet.Increment = sngDiferenca
            nUpDowOffSet.DecimalPlaces = intStepSize

            'REQ 346
            'CAMPO DE INDICACAO MAXIMA

            If nUpDowIndMax.Value > intDivMax Or nUpDowIndMax.Value < intDivMin Then
                nUpDowIndMax.Value = intDivMax
            End If

            nUpDowIndMax.Maximum = intDivMax
            nUpDowIndMax.Minimum = intDivMin
            nUpDowIndMax.Increment = sngDiferenca
            nUpDowIndMax.DecimalPlaces = intStepSize

            'REQ 346
            'CAMPO DE INDICACAO MINIMA

            If nUpDowIndMin.Value > intDivMax Or nUpDowIndMin.Value < intDivMin Then
                nUpDowIndMin.Value = intDivMax
            End If

            nUpDowIndMin.Maximum = intDivMax
            nUpDowIndMin.Minimum = intDivMin
            nUpDowIndMin.Increment = sngDiferenca
            nUpDowIndMin.DecimalPlaces = intStepSize

            'REQ 346
            'CAMPO RETRANS HI
            If nUpDwnLHigh.Value > intDivMax Or nUpDwnLHigh.Value < intDivMin Then
                nUpDwnLHigh.Value = intDivMax
            End If

            nUpDwnLHigh.Maximum = intDivMax
            nUpDwnLHigh.Minimum = intDivMin
            nUpDwnLHigh.Increment = sngDiferenca
            nUpDwnLHigh.DecimalPlaces = intStepSize

            'CAMPO RETRANS LOW
            If nUpDwnLLow.Value > intDivMax Or nUpDwnLLow.Value < intDivMin Then
                nUpDwnLLow.Value = intDivMax
            End If

            nUpDwnLLow.Maximum = intDivMax
            nUpDwnLLow.Minimum = intDivMin
            nUpDwnLLow.Increment = sngDiferenca
            nUpDwnLLow.DecimalPlaces = intStepSize


            'REQ 346
            'HISTERESE DOS ALARMES
            For intCont = 1 To 2

                ' Both alarm hystereses follow the same range rule as the offset.
                If fUpDowHisterese(intCont).Value > intDivMax Or fUpDowHisterese(intCont).Value < intDivMin Then
                    fUpDowHisterese(intCont).Value = intDivMax
                End If
                fUpDowHisterese(intCont).Maximum = intDivMax
                fUpDowHisterese(intCont).Minimum = intDivMin
                fUpDowHisterese(intCont).Increment = sngDiferenca
                fUpDowHisterese(intCont).DecimalPlaces = intStepSize

                'REQ 346
                'SETPOINT DOS ALARMES

                fUpDowSetPoint(intCont).Maximum = nUpDowIndMax.Value
                fUpDowSetPoint(intCont).Minimum = nUpDowIndMin.Value
                fUpDowSetPoint(intCont).Increment = sngDiferenca
                fUpDowSetPoint(intCont).DecimalPlaces = intStepSize

                ' Setpoints are bounded by the indicator values just set, not by the sensor range,
                ' and an out-of-range setpoint is moved to the indicator minimum.
                If fUpDowSetPoint(intCont).Value > nUpDowIndMax.Value Or fUpDowSetPoint(intCont).Value < nUpDowIndMin.Value Then
                    fUpDowSetPoint(intCont).Value = nUpDowIndMin.Value
                End If

            Next

            '-----
            'RAIZ QUADRADO UpDown
            ' The value is rescaled before Maximum is set, because NumericUpDown pulls a value above
            ' a new Maximum down to it. At two places, 10000 at none becomes 100.00, and a result
            ' above intDivMax is set to intDivMax.
            decValor = nUDLimiteHi.Value * intDecimalesAnt / intDecimales
            nUDLimiteHi.Maximum = intDivMax
            nUDLimiteHi.Minimum = 0
            nUDLimiteHi.Value = Math.Min(decValor, intDivMax)
            nUDLimiteHi.Increment = sngDiferenca
            nUDLimiteHi.DecimalPlaces = intStepSize

            '-----
            'RAIZ QUADRADO UpDown
            decValor = nUDLimiteLow.Value * intDecimalesAnt / intDecimales
            nUDLimiteLow.Maximum = intDivMax
            nUDLimiteLow.Minimum = 0
            nUDLimiteLow.Value = Math.Min(decValor, intDivMax)
            nUDLimiteLow.Increment = sngDiferenca
            nUDLimiteLow.DecimalPlaces = intStepSize

            '-----
            'RAIZ QUADRADO UpDown
            decValor = nUD_SQR_Fator.Value * intDecimalesAnt / intDecimales
            nUD_SQR_Fator.Maximum = intDivMax
            ' The factor's minimum is one step, for example 0.01 at two places, so it can never be
            ' set to 0.
            nUD_SQR_Fator.Minimum = 1 / intDecimales
            nUD_SQR_Fator.Value = Math.Min(decValor, intDivMax)
            nUD_SQR_Fator.Increment = sngDiferenca
            nUD_SQR_Fator.DecimalPlaces = intStepSize


            sQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'PD01' ;"
            sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sQuery, "Mnemonico")
            ' PD01 is compared with the new index, and the document is marked changed only when a
            ' file is open or saved. Selecting back to the stored value does not clear an earlier
            ' mark.
            If cmbPontoDecimal.SelectedIndex <> sng Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception
            ' Closes the recordset if the failure happened after it was opened.
            If Not sNumRows Is Nothing Then sNumRows.Close()
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the same setpoint limits as nUpDowIndMax_ValueChanged_1.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else

            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If
    End Sub

    ''' <summary>
    ''' Sets the same setpoint limits as nUpDowIndMin_ValueChanged_1.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else

            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If

    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        eventArgs.KeyChar = ""
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        eventArgs.KeyChar = ""
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellValueEventArgs)

    End Sub

    Private Sub dgViewLin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

    End Sub


    ''' <summary>
    ''' Enables the reference combo and the limit boxes from the chosen range. When the user changed
    ''' it, the handler also marks the document changed if the pair differs from the stored TR01.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged

        Dim intBit, intBit2, sng, Index As Integer
        Dim strCurrQuery, sNomeEq As String

        intBit = 0
        intBit2 = 0
        Index = 0
        sNomeEq = ""
        sng = 0

        Sub_GetIDandNomeEqui(Index, sNomeEq)
        strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TR01' ;"
        sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")


        ' The third item disables retransmission, so the reference and both limits are locked.
        ' Otherwise the limits are editable only with the second reference item.
        If cmbTRFaixa.SelectedIndex = 2 Then 'REQ460 - Era igual 1 trocar para 2
            cmbTRReferencia.Enabled = False

            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        Else
            cmbTRReferencia.Enabled = True

            'REQ152
            If cmbTRReferencia.SelectedIndex = 1 Then
                nUpDwnLHigh.Enabled = True
                nUpDwnLLow.Enabled = True
            Else
                nUpDwnLHigh.Enabled = False
                nUpDwnLLow.Enabled = False
            End If
        End If

        'Fim REQ 152

        If cmbTRFaixa.Focused Then
            ' TR01 codes 0–3 are split back into range and reference, for example 3 into 1 and 1.
            ' Code 4 or a missing value leaves 0 and 0. The Focused test keeps programmatic
            ' changes during loading from marking the document changed.
            If sng = 0 Then
                intBit = 0
                intBit2 = 0
            ElseIf sng = 1 Then
                intBit = 0
                intBit2 = 1
            ElseIf sng = 2 Then
                intBit = 1
                intBit2 = 0
            ElseIf sng = 3 Then
                intBit = 1
                intBit2 = 1
            End If

            'REQ tgrid bug 114
            If cmbTRFaixa.SelectedIndex <> intBit Or cmbTRReferencia.SelectedIndex <> intBit2 Then
                ' The change mark is only raised when a file has been opened or saved.
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If

            End If
        End If


    End Sub

    'REQUERIMENTO 090 - Data: 14/04/08
    'Retransmissao Automatica 
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged

        'REQ 152
        If cmbTRReferencia.SelectedIndex = 1 Then
            ' The limit boxes are editable only with the second reference item, whatever the range
            ' is.
            nUpDwnLHigh.Enabled = True
            nUpDwnLLow.Enabled = True
        Else
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False
        End If

        Dim intBit, intBit2, sng, Index As Integer
        Dim strCurrQuery, sNomeEq As String

        intBit = 0
        intBit2 = 0
        Index = 0
        sNomeEq = ""
        sng = 0

        Sub_GetIDandNomeEqui(Index, sNomeEq)
        strCurrQuery = "SELECT * FROM [" & sNomeEq & "_Config] WHERE Mnemonico = 'TR01' ;"
        sng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCurrQuery, "Mnemonico")


        ' As in the range handler, only a change made while this combo has focus can mark the
        ' document changed.
        If cmbTRReferencia.Focused Then
            If sng = 0 Then
                intBit = 0
                intBit2 = 0
            ElseIf sng = 1 Then
                intBit = 0
                intBit2 = 1
            ElseIf sng = 2 Then
                intBit = 1
                intBit2 = 0
            ElseIf sng = 3 Then
                intBit = 1
                intBit2 = 1
            End If

            'REQ tgrid bug 114
            If cmbTRFaixa.SelectedIndex <> intBit Or cmbTRReferencia.SelectedIndex <> intBit2 Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Values outside ±30000 show a message and reset the high limit to 0, which raises this
    ''' handler again with an accepted value.
    ''' </summary>
    Private Sub nUpDwnLHigh_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDwnLHigh.ValueChanged

        Dim sng As Single

        sng = nUpDwnLHigh.Value
        If sng <= 30000 And sng >= -30000 Then
        Else
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh.Value = 0
        End If

    End Sub

    Private Sub nUpDwnLLow_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDwnLLow.ValueChanged


        Dim sng As Single

        sng = nUpDwnLLow.Value

        ' For sensor type 8 the low limit's Minimum is lowered to -200 on every change. An
        ' out-of-range value is replaced by the indicator minimum.
        If cmbTipoSensor.SelectedIndex = 8 Then
            nUpDwnLLow.Minimum = -200
        End If
        If sng <= 30000 And sng >= -30000 Then
        Else
            MsgBox(GetStrings(226 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLLow.Value = nUpDowIndMin.Value
        End If

    End Sub


    Private Sub dgTot_CellContentClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub frmC200_Config_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
    End Sub


    Private Sub panelConfigCanal_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint

    End Sub

    ''' <summary>
    ''' Keeps both setpoints within the two indicator values in whichever order they are. For
    ''' example, a minimum of 50 and a maximum of 10 still give setpoints from 10 to 50.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else

            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If

    End Sub

    ''' <summary>
    ''' Same limits as the minimum handler, so a change to either indicator value updates the
    ''' setpoint range.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        If nUpDowIndMax.Value < nUpDowIndMin.Value Then
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
        Else

            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value

            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
        End If

    End Sub

    Private Sub dgViewLin_CellContentClick_1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub nUDEntradaFreq_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nUDEntradaFreq.ValueChanged

    End Sub

    ''' <summary>
    ''' Lets through only backspace (8), digits 0–9 and the current UI culture's currency decimal
    ''' separator. Any other key is replaced by Chr(0) and beeps.
    ''' </summary>
    Private Sub txtTotSP_Al1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short
        Dim casadecimal As String
        Dim decimalseparator As Short

        casadecimal = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        decimalseparator = Asc(casadecimal)
        KeyAscii = Asc(eventArgs.KeyChar)

        If (KeyAscii <> 8) And (KeyAscii <> decimalseparator) AndAlso Not (KeyAscii > 47 And KeyAscii < 58) Then
            eventArgs.KeyChar = Chr(0)
            Beep()
        End If

    End Sub

    Private Sub txtTotSP_Al1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Same key filter as the alarm 1 text box.
    ''' </summary>
    Private Sub txtTotSP_Al2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short
        Dim casadecimal As String
        Dim decimalseparator As Short

        casadecimal = My.Application.UICulture.NumberFormat.CurrencyDecimalSeparator
        decimalseparator = Asc(casadecimal)
        KeyAscii = Asc(eventArgs.KeyChar)

        If (KeyAscii <> 8) And (KeyAscii <> decimalseparator) AndAlso Not (KeyAscii > 47 And KeyAscii < 58) Then
            eventArgs.KeyChar = Chr(0)
            Beep()
        End If

    End Sub

    Private Sub txtTotSP_Al2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub

    Private Sub chkLigaTot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub
End Class
