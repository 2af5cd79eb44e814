' Sets up the configuration form for a five-channel device. The constructor puts the designer's
' per-channel controls into arrays. Sub_InicializaXM152 then fills their lists from the Access
' files Trab.mdb and Constante.mdb through OleDb. FunBlnUpdateControlsXM152 runs next, and
' Sub_AtualizaGridAlarmeXM152 builds a per-channel status grid from two stored configuration
' values. Both methods build their displayed text from GetStrings with an offset of gintLanguage.
' The equipment record read in Sub_InicializaXM152 also sets the global gstrEquip and supplies the
' ID that filters the sensor list.
Imports System.Data.OleDb
Imports MTGCComboBox
Imports System.math

Partial Public Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each one-dimensional array has five slots, 0 to 4. Slot i holds the control whose name ends
    ''' in _C(i+1), so slot 0 is channel C1.
    ''' </summary>
    Dim fcmbTipoSensor(4) As System.Windows.Forms.ComboBox
    Dim fnUpDowOffSet(4) As System.Windows.Forms.NumericUpDown
    Dim fcmbPontoDecimal(4) As System.Windows.Forms.ComboBox
    Dim fnUpDowIndMax(4) As System.Windows.Forms.NumericUpDown
    Dim fnUpDowIndMin(4) As System.Windows.Forms.NumericUpDown
    Dim fnUDFiltroEntrada(4) As System.Windows.Forms.NumericUpDown
    Dim fcmbTipoBurnOut(4) As System.Windows.Forms.ComboBox
    Dim fnUpDowBOLow(4) As System.Windows.Forms.NumericUpDown
    Dim fnUpDowBOHigh(4) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Alarm arrays are indexed (alarm, channel). The first index runs 0 to 2, but only 1 and 2 are
    ''' assigned and looped over, so row 0 stays Nothing. The second index is the channel, 0 to 4.
    ''' </summary>
    Dim fcmbCondAlarme(2, 4) As System.Windows.Forms.ComboBox
    Dim fUpDowHisterese(2, 4) As System.Windows.Forms.NumericUpDown
    Dim fUpDowTEspera1(2, 4) As System.Windows.Forms.NumericUpDown
    Dim fUpDowTEspera2(2, 4) As System.Windows.Forms.NumericUpDown
    Dim fUpDowSetPoint(2, 4) As System.Windows.Forms.NumericUpDown
    Public fintCanal As Integer = 1
    Dim fintPDecimal(4) As Integer
    Dim sObjBussinesXM152 As New cls_Business_XM152

    Dim fblnCameFromAjustaMaxMinLin As Boolean = False
    ''' <summary>
    ''' Holds 21 LinAux slots, 0 to 20.
    ''' </summary>
    Private fdgvAuxLin(20) As LinAux

    ''' <summary>
    ''' Every slot of the channel arrays must be assigned before Sub_InicializaXM152 runs. That
    ''' method loops over every element, so a slot left as Nothing throws inside its Try. The
    ''' exception is reported in one message, and every list after that point stays empty.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Alarm controls for channel C1 go in column 0, and the same pattern repeats below for
        ' columns 1 through 4.
        fcmbCondAlarme(1, 0) = Me.cmbAlarme1_C1
        fcmbCondAlarme(2, 0) = Me.cmbAlarme2_C1
        fUpDowHisterese(1, 0) = Me.nUpDowHisterese1_C1
        fUpDowHisterese(2, 0) = Me.nUpDowHisterese2_C1
        fUpDowTEspera1(1, 0) = Me.nUpDowA1TEspera1_C1
        fUpDowTEspera1(2, 0) = Me.nUpDowA2TEspera1_C1
        fUpDowTEspera2(1, 0) = Me.nUpDowA1TEspera2_C1
        fUpDowTEspera2(2, 0) = Me.nUpDowA2TEspera2_C1
        fUpDowSetPoint(1, 0) = Me.nUpDowSetPoint1_C1
        fUpDowSetPoint(2, 0) = Me.nUpDowSetPoint2_C1

        fcmbCondAlarme(1, 1) = Me.cmbAlarme1_C2
        fcmbCondAlarme(2, 1) = Me.cmbAlarme2_C2
        fUpDowHisterese(1, 1) = Me.nUpDowHisterese1_C2
        fUpDowHisterese(2, 1) = Me.nUpDowHisterese2_C2
        fUpDowTEspera1(1, 1) = Me.nUpDowA1TEspera1_C2
        fUpDowTEspera1(2, 1) = Me.nUpDowA2TEspera1_C2
        fUpDowTEspera2(1, 1) = Me.nUpDowA1TEspera2_C2
        fUpDowTEspera2(2, 1) = Me.nUpDowA2TEspera2_C2
        fUpDowSetPoint(1, 1) = Me.nUpDowSetPoint1_C2
        fUpDowSetPoint(2, 1) = Me.nUpDowSetPoint2_C2

        fcmbCondAlarme(1, 2) = Me.cmbAlarme1_C3
        fcmbCondAlarme(2, 2) = Me.cmbAlarme2_C3
        fUpDowHisterese(1, 2) = Me.nUpDowHisterese1_C3
        fUpDowHisterese(2, 2) = Me.nUpDowHisterese2_C3
        fUpDowTEspera1(1, 2) = Me.nUpDowA1TEspera1_C3
        fUpDowTEspera1(2, 2) = Me.nUpDowA2TEspera1_C3
        fUpDowTEspera2(1, 2) = Me.nUpDowA1TEspera2_C3
        fUpDowTEspera2(2, 2) = Me.nUpDowA2TEspera2_C3
        fUpDowSetPoint(1, 2) = Me.nUpDowSetPoint1_C3
        fUpDowSetPoint(2, 2) = Me.nUpDowSetPoint2_C3

        fcmbCondAlarme(1, 3) = Me.cmbAlarme1_C4
        fcmbCondAlarme(2, 3) = Me.cmbAlarme2_C4
        fUpDowHisterese(1, 3) = Me.nUpDowHisterese1_C4
        fUpDowHisterese(2, 3) = Me.nUpDowHisterese2_C4
        fUpDowTEspera1(1, 3) = Me.nUpDowA1TEspera1_C4
        fUpDowTEspera1(2, 3) = Me.nUpDowA2TEspera1_C4
        fUpDowTEspera2(1, 3) = Me.nUpDowA1TEspera2_C4
        fUpDowTEspera2(2, 3) = Me.nUpDowA2TEspera2_C4
        fUpDowSetPoint(1, 3) = Me.nUpDowSetPoint1_C4
        fUpDowSetPoint(2, 3) = Me.nUpDowSetPoint2_C4

        fcmbCondAlarme(1, 4) = Me.cmbAlarme1_C5
        fcmbCondAlarme(2, 4) = Me.cmbAlarme2_C5
        fUpDowHisterese(1, 4) = Me.nUpDowHisterese1_C5
        fUpDowHisterese(2, 4) = Me.nUpDowHisterese2_C5
        fUpDowTEspera1(1, 4) = Me.nUpDowA1TEspera1_C5
        fUpDowTEspera1(2, 4) = Me.nUpDowA2TEspera1_C5
        fUpDowTEspera2(1, 4) = Me.nUpDowA1TEspera2_C5
        fUpDowTEspera2(2, 4) = Me.nUpDowA2TEspera2_C5
        fUpDowSetPoint(1, 4) = Me.nUpDowSetPoint1_C5
        fUpDowSetPoint(2, 4) = Me.nUpDowSetPoint2_C5

        fcmbTipoSensor(0) = Me.cmbTipoSensor_C1
        fcmbTipoSensor(1) = Me.cmbTipoSensor_C2
        fcmbTipoSensor(2) = Me.cmbTipoSensor_C3
        fcmbTipoSensor(3) = Me.cmbTipoSensor_C4
        fcmbTipoSensor(4) = Me.cmbTipoSensor_C5

        fnUpDowOffSet(0) = Me.nUpDowOffSet_C1
        fnUpDowOffSet(1) = Me.nUpDowOffSet_C2
        fnUpDowOffSet(2) = Me.nUpDowOffSet_C3
        fnUpDowOffSet(3) = Me.nUpDowOffSet_C4
        fnUpDowOffSet(4) = Me.nUpDowOffSet_C5

        fcmbPontoDecimal(0) = Me.cmbPontoDecimal_C1
        fcmbPontoDecimal(1) = Me.cmbPontoDecimal_C2
        fcmbPontoDecimal(2) = Me.cmbPontoDecimal_C3
        fcmbPontoDecimal(3) = Me.cmbPontoDecimal_C4
        fcmbPontoDecimal(4) = Me.cmbPontoDecimal_C5

        fnUpDowIndMax(0) = Me.nUpDowIndMax_C1
        fnUpDowIndMax(1) = Me.nUpDowIndMax_C2
        fnUpDowIndMax(2) = Me.nUpDowIndMax_C3
        fnUpDowIndMax(3) = Me.nUpDowIndMax_C4
        fnUpDowIndMax(4) = Me.nUpDowIndMax_C5

        fnUpDowIndMin(0) = Me.nUpDowIndMin_C1
        fnUpDowIndMin(1) = Me.nUpDowIndMin_C2
        fnUpDowIndMin(2) = Me.nUpDowIndMin_C3
        fnUpDowIndMin(3) = Me.nUpDowIndMin_C4
        fnUpDowIndMin(4) = Me.nUpDowIndMin_C5

        fnUDFiltroEntrada(0) = Me.nUDFiltroEntrada_C1
        fnUDFiltroEntrada(1) = Me.nUDFiltroEntrada_C2
        fnUDFiltroEntrada(2) = Me.nUDFiltroEntrada_C3
        fnUDFiltroEntrada(3) = Me.nUDFiltroEntrada_C4
        fnUDFiltroEntrada(4) = Me.nUDFiltroEntrada_C5

        fcmbTipoBurnOut(0) = Me.cmbTipoBurnOut_C1
        fcmbTipoBurnOut(1) = Me.cmbTipoBurnOut_C2
        fcmbTipoBurnOut(2) = Me.cmbTipoBurnOut_C3
        fcmbTipoBurnOut(3) = Me.cmbTipoBurnOut_C4
        fcmbTipoBurnOut(4) = Me.cmbTipoBurnOut_C5

        fnUpDowBOLow(0) = Me.nUpDowBOLow_C1
        fnUpDowBOLow(1) = Me.nUpDowBOLow_C2
        fnUpDowBOLow(2) = Me.nUpDowBOLow_C3
        fnUpDowBOLow(3) = Me.nUpDowBOLow_C4
        fnUpDowBOLow(4) = Me.nUpDowBOLow_C5

        fnUpDowBOHigh(0) = Me.nUpDowBOHigh_C1
        fnUpDowBOHigh(1) = Me.nUpDowBOHigh_C2
        fnUpDowBOHigh(2) = Me.nUpDowBOHigh_C3
        fnUpDowBOHigh(3) = Me.nUpDowBOHigh_C4
        fnUpDowBOHigh(4) = Me.nUpDowBOHigh_C5

        ' The combo lists are filled first, so FunBlnUpdateControlsXM152 works against populated
        ' lists. The status grid is built last.
        Sub_InicializaXM152()
        FunBlnUpdateControlsXM152()
        Sub_AtualizaGridAlarmeXM152()
    End Sub

    ''' <summary>
    ''' Rebuilds dgViewSaida with one row per channel 0 to 4. Each row holds a label, an output
    ''' state taken from the MA11 value and an input state taken from the MA22 value.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeXM152()
        Dim intframe As Integer
        Dim intIndex As Integer = 0
        Dim sngValA As Single
        Dim sngValB As Single
        Dim strSaida As String
        Dim strEntrada As String
        Dim strFrase As String
        Dim strEquip As String = ""

        ' Sub_GetIDandNomeEqui supplies strEquip, which names the table queried below. It runs
        ' before On Error, so a failure there does not reach the ED handler.
        Sub_GetIDandNomeEqui(intIndex, strEquip)

        strFrase = ""
        intframe = 0
        Dim intSaida As Integer = 0
        strSaida = ""
        strEntrada = ""
        On Error GoTo ED
        ' Clearing first keeps repeated calls from stacking duplicate rows.
        dgViewSaida.Rows.Clear()
        Dim strSQL As String = ""
        ' The table name comes from the equipment name: a name X gives table [X_Config]. Both
        ' mnemonics are read as Single values.
        strSQL = "SELECT * FROM [" & strEquip & "_Config] WHERE Mnemonico = 'MA11' ;"
        sngValA = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        strSQL = "SELECT * FROM [" & strEquip & "_Config] WHERE Mnemonico = 'MA22' ;"
        sngValB = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        ' A zero value gives string 89 for every channel. Otherwise CInt rounds the Single to an
        ' integer, and IsBitSet is asked about position intframe. Example: if IsBitSet tests bit
        ' intframe, MA11 = 5 (binary 101) gives string 90 to channels 0 and 2 and string 89 to the
        ' rest.
        For intframe = 0 To 4
            If sngValA = 0 Then
                strSaida = GetStrings(89 + gintLanguage)
            ElseIf IsBitSet(CInt(sngValA), intframe) Then
                strSaida = GetStrings(90 + gintLanguage)
            Else
                strSaida = GetStrings(89 + gintLanguage)
            End If

            ' The input column follows the same rule using MA22, with string 91 for a set
            ' position.
            If sngValB = 0 Then
                strEntrada = GetStrings(89 + gintLanguage)
            ElseIf IsBitSet(CInt(sngValB), intframe) Then
                strEntrada = GetStrings(91 + gintLanguage)
            Else
                strEntrada = GetStrings(89 + gintLanguage)
            End If
            ' The label appends the zero-based loop counter, so the first row ends in 0 even
            ' though its controls are named _C1.
            strFrase = GetStrings(92 + gintLanguage) & CStr(intframe)
            Dim arrString() As String = New String() {strFrase, strSaida, strEntrada}
            dgViewSaida.Rows.Add(arrString)
        Next
        Exit Sub
' Any error raised after On Error lands here, and rows already added stay in the grid.
ED:
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Fills the item lists of every channel combo from Trab.mdb and Constante.mdb. Any exception
    ''' is caught and shown in one message. Lists not yet filled stay empty, the Finally block
    ''' still releases the reader and connection, and the menu calls after the Try still run.
    ''' </summary>
    Public Sub Sub_InicializaXM152()

        ' Declared outside the Try so the Finally block can release whatever was created before a
        ' failure.
        Dim cnnDB As System.Data.OleDb.OleDbConnection = Nothing
        Dim sqlCmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim drXM152 As System.Data.OleDb.OleDbDataReader = Nothing
        Dim enumState As System.Data.ConnectionState
        Dim strSQL As String
        Dim intIndex As Integer
        Dim strEquip As String
        Dim strEqID As String
        Dim strAux As String

        ' try para condição de erro de falta de parametro
        Try
            dgViewSaida.Rows.Clear()
            Dim strIN As String = GetStrings(392 + gintLanguage)
            Dim strNomeTabela As String = Nothing
            cnnDB = New OleDb.OleDbConnection
            sqlCmd = New OleDb.OleDbCommand
            cnnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            enumState = cnnDB.State
            If cnnDB.State = ConnectionState.Closed Then
                cnnDB.Open()
            End If
            sqlCmd.Connection = cnnDB
            intIndex = 0
            strEquip = ""
            Sub_GetIDandNomeEqui(intIndex, strEquip)
            strNomeTabela = "SELECT * FROM Equipamento ; "
            sqlCmd.CommandText = strNomeTabela
            drXM152 = sqlCmd.ExecuteReader
            ' Only the first Equipamento row is read. If the table is empty, Read returns False,
            ' the field access below throws, and control passes to the Catch.
            drXM152.Read()
            ' EqId filters the Equip_Detail sensor query below. gstrEquip becomes Nome & "/V" &
            ' Versao, so name N with version 2 gives "N/V2".
            intIndex = CInt(drXM152("EqId"))
            strEqID = CStr(drXM152("Nome"))
            gstrEquip = CStr(drXM152("Nome") & "/V" & CInt(drXM152("Versao")))
            drXM152.Close()
            ' The connection is closed before its ConnectionString changes, because an open
            ' OleDbConnection does not accept a new connection string. The same connection and
            ' command are then reused for Constante.mdb.
            cnnDB.Close()

            cnnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            enumState = cnnDB.State
            If cnnDB.State = ConnectionState.Closed Then
                cnnDB.Open()
            End If
            sqlCmd.Connection = cnnDB

            strAux = ""
            ' A Nome of N gives the table name N_Modbus.
            strAux = strEqID & "_Modbus"

            ' The table is copied into Trab.mdb only when the monitoring toolbar button is
            ' unchecked and gintOnLineStatus is 0.
            If (frmMain._tbToolBar_Monitoracao.Checked = False) And (gintOnLineStatus = 0) Then
                ModSub_CopiaTabela(strAux, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strAux)
            End If

            strSQL = ""

            ' The same query runs once per channel. Each reader is closed before the next
            ' ExecuteReader because the command and connection are shared. Null NomeSensor values
            ' are skipped.
            For intSensor As Integer = 0 To fcmbTipoSensor.Length - 1
                fcmbTipoSensor(intSensor).Items.Clear()
                strNomeTabela = "SELECT * FROM [Equip_Detail] WHERE Index = " & CStr(intIndex) & " ORDER BY TipoSensor ASC "
                sqlCmd.CommandText = strNomeTabela
                drXM152 = sqlCmd.ExecuteReader
                While drXM152.Read
                    If Not IsDBNull(drXM152!NomeSensor) Then
                        fcmbTipoSensor(intSensor).Items.Add(drXM152!NomeSensor)
                    End If
                End While
                drXM152.Close()
            Next
            ' Every channel gets the same Ponto_Decimal list of non-null Formato values.
            For intPonto As Integer = 0 To fcmbPontoDecimal.Length - 1
                fcmbPontoDecimal(intPonto).Items.Clear()
                strNomeTabela = "SELECT * FROM Ponto_Decimal ; "
                sqlCmd.CommandText = strNomeTabela
                drXM152 = sqlCmd.ExecuteReader
                While drXM152.Read
                    If Not IsDBNull(drXM152!Formato) Then
                        fcmbPontoDecimal(intPonto).Items.Add(drXM152!Formato)
                    End If
                End While
                drXM152.Close()
            Next
            ' All alarm lists are cleared in a separate pass before any are refilled. The alarm
            ' index starts at 1 because row 0 of the array holds no control.
            For intframe As Integer = 0 To fcmbCondAlarme.GetUpperBound(1)
                For intAlarme As Integer = 1 To fcmbCondAlarme.GetUpperBound(0)
                    fcmbCondAlarme(intAlarme, intframe).Items.Clear()
                Next
            Next
            For intframe As Integer = 0 To fcmbCondAlarme.GetUpperBound(1)
                For intAlarme As Integer = 1 To fcmbCondAlarme.GetUpperBound(0)
                    strNomeTabela = "SELECT * FROM XM152_CAlarme ORDER BY [INDEX] ASC ; "

                    sqlCmd.CommandText = strNomeTabela
                    drXM152 = sqlCmd.ExecuteReader
                    While drXM152.Read
                        ' The column read is "CondAlarme" plus the text from GetStrings(392 +
                        ' gintLanguage), so the language setting decides which column fills the
                        ' list.
                        If Not IsDBNull(drXM152("CondAlarme" & strIN)) Then
                            fcmbCondAlarme(intAlarme, intframe).Items.Add(drXM152("CondAlarme" & strIN))
                        End If
                    End While
                    drXM152.Close()
                Next
            Next

            ' The four burn-out options are fixed texts, not read from any database.
            For intBurnOut As Integer = 0 To fcmbTipoBurnOut.Length - 1
                fcmbTipoBurnOut(intBurnOut).Items.Add("Off")
                fcmbTipoBurnOut(intBurnOut).Items.Add("Low")
                fcmbTipoBurnOut(intBurnOut).Items.Add("High")
                fcmbTipoBurnOut(intBurnOut).Items.Add("Low e High")
            Next

            ' This is the normal-path cleanup. The Finally block repeats it so the reader,
            ' connection and command are also released when an exception ends the Try early.
            cnnDB.Close()
            cnnDB.Dispose()
            sqlCmd.Dispose()

        Catch ex As Exception
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        Finally
            If drXM152 IsNot Nothing Then drXM152.Close()
            If cnnDB IsNot Nothing Then cnnDB.Dispose()
            If sqlCmd IsNot Nothing Then sqlCmd.Dispose()
        End Try

        ' Both calls pass frmMain menu items, toolbar buttons and flag arguments. The first covers
        ' the configuration menu and its toolbar button; the second covers only the alarm
        ' monitoring menu.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

End Class
