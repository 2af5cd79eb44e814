' Sets up the XJ102 configuration form. It collects the sixteen per-alarm controls into arrays
' indexed by alarm number and fills the combo boxes from Trab.mdb and Constante.mdb. It also moves
' the channel 1 retransmission settings between the form and the equipment's "_Config" table. The
' retransmission type is stored as a single 0–3 code built from two combo indices. The high and
' low limits are stored as unsigned 16-bit values, so negatives wrap around 65536 on save and are
' unwrapped again on load.
Imports System.Data.OleDb

Partial Public Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

#Region "CONFIGURAÇÃO XJ102"
    ''' <summary>
    ''' Each array has slots 0 to 16; the constructor fills slots 1 to 16 with the matching designer
    ''' control, and slot 0 stays Nothing, so callers index by alarm number directly.
    ''' </summary>
    Private fcmbCondAlarme(16) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(16) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera1(16) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera2(16) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(16) As System.Windows.Forms.NumericUpDown
    Private fUpDowPreMassa(16) As System.Windows.Forms.NumericUpDown
    Public fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1
    Private sObjBussinesXJ102 As New cls_Business_XJ102
    Private fblnCameFromAjustaMaxMinLin As Boolean = False

    Private fdgvAuxLin(20) As LinAux

    ''' <summary>
    ''' Evento acessado quando o formulário é carregado. Carrega todas as váriaveis públicas de configuração.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Essa chamada é exigida pelo designer.
        InitializeComponent()

        ' The form becomes an MDI child of frmMain, and the parent is shown before any lists are
        ' filled.
        MdiParent = frmMain
        frmMain.Show()

        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fcmbCondAlarme(3) = cmbAlarme3
        fcmbCondAlarme(4) = cmbAlarme4
        fcmbCondAlarme(5) = cmbAlarme5
        fcmbCondAlarme(6) = cmbAlarme6
        fcmbCondAlarme(7) = cmbAlarme7
        fcmbCondAlarme(8) = cmbAlarme8
        fcmbCondAlarme(9) = cmbAlarme9
        fcmbCondAlarme(10) = cmbAlarme10
        fcmbCondAlarme(11) = cmbAlarme11
        fcmbCondAlarme(12) = cmbAlarme12
        fcmbCondAlarme(13) = cmbAlarme13
        fcmbCondAlarme(14) = cmbAlarme14
        fcmbCondAlarme(15) = cmbAlarme15
        fcmbCondAlarme(16) = cmbAlarme16

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowHisterese(3) = nUpDowHisterese3
        fUpDowHisterese(4) = nUpDowHisterese4
        fUpDowHisterese(5) = nUpDowHisterese5
        fUpDowHisterese(6) = nUpDowHisterese6
        fUpDowHisterese(7) = nUpDowHisterese7
        fUpDowHisterese(8) = nUpDowHisterese8
        fUpDowHisterese(9) = nUpDowHisterese9
        fUpDowHisterese(10) = nUpDowHisterese10
        fUpDowHisterese(11) = nUpDowHisterese11
        fUpDowHisterese(12) = nUpDowHisterese12
        fUpDowHisterese(13) = nUpDowHisterese13
        fUpDowHisterese(14) = nUpDowHisterese14
        fUpDowHisterese(15) = nUpDowHisterese15
        fUpDowHisterese(16) = nUpDowHisterese16

        fUpDowTEspera1(1) = nUpDowA1TEspera1
        fUpDowTEspera1(2) = nUpDowA2TEspera1
        fUpDowTEspera1(3) = nUpDowA3TEspera1
        fUpDowTEspera1(4) = nUpDowA4TEspera1
        fUpDowTEspera1(5) = nUpDowA5TEspera1
        fUpDowTEspera1(6) = nUpDowA6TEspera1
        fUpDowTEspera1(7) = nUpDowA7TEspera1
        fUpDowTEspera1(8) = nUpDowA8TEspera1
        fUpDowTEspera1(9) = nUpDowA9TEspera1
        fUpDowTEspera1(10) = nUpDowA10TEspera1
        fUpDowTEspera1(11) = nUpDowA11TEspera1
        fUpDowTEspera1(12) = nUpDowA12TEspera1
        fUpDowTEspera1(13) = nUpDowA13TEspera1
        fUpDowTEspera1(14) = nUpDowA14TEspera1
        fUpDowTEspera1(15) = nUpDowA15TEspera1
        fUpDowTEspera1(16) = nUpDowA16TEspera1

        fUpDowTEspera2(1) = nUpDowA1TEspera2
        fUpDowTEspera2(2) = nUpDowA2TEspera2
        fUpDowTEspera2(3) = nUpDowA3TEspera2
        fUpDowTEspera2(4) = nUpDowA4TEspera2
        fUpDowTEspera2(5) = nUpDowA5TEspera2
        fUpDowTEspera2(6) = nUpDowA6TEspera2
        fUpDowTEspera2(7) = nUpDowA7TEspera2
        fUpDowTEspera2(8) = nUpDowA8TEspera2
        fUpDowTEspera2(9) = nUpDowA9TEspera2
        fUpDowTEspera2(10) = nUpDowA10TEspera2
        fUpDowTEspera2(11) = nUpDowA11TEspera2
        fUpDowTEspera2(12) = nUpDowA12TEspera2
        fUpDowTEspera2(13) = nUpDowA13TEspera2
        fUpDowTEspera2(14) = nUpDowA14TEspera2
        fUpDowTEspera2(15) = nUpDowA15TEspera2
        fUpDowTEspera2(16) = nUpDowA16TEspera2

        fUpDowSetPoint(1) = nUpDowA1SetPoint
        fUpDowSetPoint(2) = nUpDowA2SetPoint
        fUpDowSetPoint(3) = nUpDowA3SetPoint
        fUpDowSetPoint(4) = nUpDowA4SetPoint
        fUpDowSetPoint(5) = nUpDowA5SetPoint
        fUpDowSetPoint(6) = nUpDowA6SetPoint
        fUpDowSetPoint(7) = nUpDowA7SetPoint
        fUpDowSetPoint(8) = nUpDowA8SetPoint
        fUpDowSetPoint(9) = nUpDowA9SetPoint
        fUpDowSetPoint(10) = nUpDowA10SetPoint
        fUpDowSetPoint(11) = nUpDowA11SetPoint
        fUpDowSetPoint(12) = nUpDowA12SetPoint
        fUpDowSetPoint(13) = nUpDowA13SetPoint
        fUpDowSetPoint(14) = nUpDowA14SetPoint
        fUpDowSetPoint(15) = nUpDowA15SetPoint
        fUpDowSetPoint(16) = nUpDowA16SetPoint

        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA1PreMassa
        fUpDowPreMassa(3) = nUpDowA1PreMassa
        fUpDowPreMassa(4) = nUpDowA1PreMassa
        fUpDowPreMassa(5) = nUpDowA1PreMassa
        fUpDowPreMassa(6) = nUpDowA1PreMassa
        fUpDowPreMassa(7) = nUpDowA1PreMassa
        fUpDowPreMassa(8) = nUpDowA1PreMassa
        fUpDowPreMassa(9) = nUpDowA1PreMassa
        fUpDowPreMassa(10) = nUpDowA1PreMassa
        fUpDowPreMassa(11) = nUpDowA1PreMassa
        fUpDowPreMassa(12) = nUpDowA1PreMassa
        fUpDowPreMassa(13) = nUpDowA1PreMassa
        fUpDowPreMassa(14) = nUpDowA1PreMassa
        fUpDowPreMassa(15) = nUpDowA1PreMassa
        fUpDowPreMassa(16) = nUpDowA1PreMassa

        ' Slot n ends up holding nUpDowAnPreMassa; this block runs after the one above, so these
        ' are the assignments that remain.
        fUpDowPreMassa(1) = nUpDowA1PreMassa
        fUpDowPreMassa(2) = nUpDowA2PreMassa
        fUpDowPreMassa(3) = nUpDowA3PreMassa
        fUpDowPreMassa(4) = nUpDowA4PreMassa
        fUpDowPreMassa(5) = nUpDowA5PreMassa
        fUpDowPreMassa(6) = nUpDowA6PreMassa
        fUpDowPreMassa(7) = nUpDowA7PreMassa
        fUpDowPreMassa(8) = nUpDowA8PreMassa
        fUpDowPreMassa(9) = nUpDowA9PreMassa
        fUpDowPreMassa(10) = nUpDowA10PreMassa
        fUpDowPreMassa(11) = nUpDowA11PreMassa
        fUpDowPreMassa(12) = nUpDowA12PreMassa
        fUpDowPreMassa(13) = nUpDowA13PreMassa
        fUpDowPreMassa(14) = nUpDowA14PreMassa
        fUpDowPreMassa(15) = nUpDowA15PreMassa
        fUpDowPreMassa(16) = nUpDowA16PreMassa

        ' The arrays must be filled before this call, because it loops fcmbCondAlarme(1..16). A
        ' Nothing slot would throw inside its Try, and the lists after that point would stay
        ' empty.
        Call Sub_InicializaXJ102()

        Call FunBlnUpdateControlsXJ102()


    End Sub

    ''' <summary>
    ''' Writes the channel 1 retransmission type and limits to the configuration table. It returns
    ''' False if any update reports zero or fewer rows, or if anything throws. All three updates are
    ''' still attempted before the error flag is checked.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean

        Dim sdblValor As Single

        Dim intCanal As Integer = 0
        Dim strEquip = ""
        Dim blnError As Boolean
        Call Sub_GetIDandNomeEqui(intCanal, strEquip)

        FunblnSaveDBCtrlRetrans = True

        sdblValor = 0
        blnError = False

        Try

            ' ------------------------
            ' Controle de Retransmissão (CANAL 1)
            ' ------------------------
            If (cmbTRFaixa1.SelectedIndex = 0) And (cmbTRReferencia1.SelectedIndex = 0) Then
                sdblValor = 0
            ElseIf (cmbTRFaixa1.SelectedIndex = 0) And (cmbTRReferencia1.SelectedIndex = 1) Then
                sdblValor = 1
            ElseIf (cmbTRFaixa1.SelectedIndex = 1) And (cmbTRReferencia1.SelectedIndex = 0) Then
                sdblValor = 2
            ElseIf (cmbTRFaixa1.SelectedIndex = 1) And (cmbTRReferencia1.SelectedIndex = 1) Then
                sdblValor = 3
            End If

            If MDBFunInt_UpdateConfigXJ102("RTTYP1", sdblValor) <= 0 Then blnError = True
            ' Math.Round on the Decimal value needs pintPDecimal between 0 and 28; any other value
            ' throws, and the Catch returns False.
            sdblValor = Math.Round(nUpDwnLHigh1.Value, pintPDecimal)
            ' A negative limit is stored in 16-bit two's complement form: -5 becomes 65536 - 5 =
            ' 65531. Non-negative values are stored unchanged.
            If sdblValor < 0 Then sdblValor = 65536 - (sdblValor * -1)
            If MDBFunInt_UpdateConfigXJ102("RTMAX1", sdblValor) <= 0 Then blnError = True
            sdblValor = Math.Round(nUpDwnLLow1.Value, pintPDecimal)
            If sdblValor < 0 Then sdblValor = 65536 - (sdblValor * -1)
            If MDBFunInt_UpdateConfigXJ102("RTMIN1", sdblValor) <= 0 Then blnError = True

            ' ------------------------

            If blnError = True Then Return (False)

            ' Leaves with the True assigned before the Try, since no update failed.
            Exit Function

        Catch ex As Exception
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' Reads RTTYP1, RTMAX1 and RTMIN1 back from "&lt;equip&gt;_Config" in Trab.mdb and reverses
    ''' the encoding used when saving. Any exception is swallowed, so controls set before the
    ''' failure keep their new values and the rest keep their old ones.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()

        Dim strCmd As String

        Try

            Dim intIDEquip As Integer = 0
            Dim strEquip = ""
            Call Sub_GetIDandNomeEqui(intIDEquip, strEquip)

            Dim sdblValor As Single
            Dim intValor As Integer

            'Controle de Retransmissão (CANAL 1)
            '-----------------------------------------------------------

            strCmd = "SELECT * FROM [" & _
                strEquip & "_Config] WHERE Mnemonico = '" & _
                "RTTYP1" & "' ;"

            ' -1 is taken as "no value found", and the combos are left as they were. A code
            ' outside 0–3 also matches no branch and changes nothing.
            sdblValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")
            If sdblValor <> -1 Then
                If sdblValor = 0 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf sdblValor = 1 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 1
                ElseIf sdblValor = 2 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf sdblValor = 3 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 1
                End If

            End If

            intValor = 0
            strCmd = "SELECT * FROM [" & _
                strEquip & "_Config] WHERE Mnemonico = '" & _
                "RTMAX1" & "' ;"
            sdblValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")

            If sdblValor <> -1 Then
                ' intValor is clamped to 65535 only so bit 15 can be tested. The control value
                ' itself is computed from sdblValor.
                If sdblValor > 65535 Then
                    intValor = 65535
                Else
                    intValor = sdblValor
                End If
                ' Bit 15 set marks a wrapped negative: 65531 has it, so the limit shown is -(65536
                ' - 65531) = -5, while 100 is shown as 100. A value outside the control's
                ' Minimum–Maximum throws, which skips reading RTMIN1.
                If ((intValor And &H8000) = &H8000) Then
                    nUpDwnLHigh1.Value = (-1 * (65536 - sdblValor))
                Else
                    nUpDwnLHigh1.Value = (sdblValor)
                End If
            End If

            intValor = 0
            ' Same decoding as the high limit, applied to the low-limit control.
            With nUpDwnLLow1
                strCmd = "SELECT * FROM [" & _
                    strEquip & "_Config] WHERE Mnemonico = '" & _
                    "RTMIN1" & "' ;"
                sdblValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strCmd, "Mnemonico")

                If sdblValor <> -1 Then
                    If sdblValor > 65535 Then
                        intValor = 65535
                    Else
                        intValor = sdblValor
                    End If
                    If ((intValor And &H8000) = &H8000) Then
                        .Value = (-1 * (65536 - sdblValor))
                    Else
                        .Value = (sdblValor)
                    End If
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Procedimento executado para fazer o carregamento das variáveis públicas do XJ102, carrega constantes como: número
    ''' de rede, endereço, lista dos modelos existentes, carrega as configurações de rede, os labels dos canais e os labels
    ''' das variáveis analógicas e digitais.
    ''' Chamada dentro de "frmXJ102_Config".
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Sub_InicializaXJ102()

        Dim sCmd As OleDbCommand
        Dim sDbConnection As OleDbConnection
        Dim sDRXJ102 As OleDbDataReader
        Dim sdrCondAlar As OleDbDataReader
        Dim enumState As ConnectionState

        Dim intCodEquip As Integer
        Dim strModelo As String
        Dim strEquip As String
        Dim strLang As String

        Try

            ' The language-dependent suffix picks which "CondAlarme" column supplies the alarm
            ' condition texts further down.
            strLang = GetStrings(392 + gintLanguage)
            Dim Str As String = Nothing

            sDbConnection = New OleDbConnection
            sCmd = New OleDbCommand

            'Preenche ComboBoxes laterais com as opções de retransmissão de acordo com o equipamento
            sDbConnection.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            enumState = sDbConnection.State

            If sDbConnection.State = ConnectionState.Closed Then sDbConnection.Open()
            sCmd.Connection = sDbConnection

            'Get Code Equip
            intCodEquip = 0
            strEquip = ""
            ' strEquip from this call names the "_CAlarme" table used for the alarm lists.
            ' intCodEquip is overwritten by the Equipamento read just below.
            Call Sub_GetIDandNomeEqui(intCodEquip, strEquip)

            Str = "SELECT * FROM Equipamento ; "
            sCmd.CommandText = Str
            sDRXJ102 = sCmd.ExecuteReader
            ' Only the first row of Equipamento is used, and the result of Read is not checked. An
            ' empty table makes the column reads throw, so every list after this point stays
            ' empty.
            sDRXJ102.Read()
            intCodEquip = sDRXJ102("EqId")
            strModelo = sDRXJ102("Nome")
            ' The global equipment label is the name, "/V" and the version as an integer, e.g.
            ' name "A" with version 2 gives "A/V2".
            gstrEquip = (sDRXJ102("Nome") & "/V" & CInt(sDRXJ102("Versao")))
            sDRXJ102.Close()
            ' The same connection object is reused for Constante.mdb. It is closed first because
            ' OleDbConnection does not allow ConnectionString to change while open.
            sDbConnection.Close()

            ' Se tem rede de coleta e dados presentes, então o arquivo Trab.mdb
            ' já tem as informações de rede de coleta e dados. Se não tem, deve-se
            ' importar do Constante.mdb para o Trab.mdb

            sDbConnection.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            enumState = sDbConnection.State

            If sDbConnection.State = ConnectionState.Closed Then sDbConnection.Open()
            sCmd.Connection = sDbConnection

            ' Se não exitir Rede de Coleta no Trab.mdb então exporta de Constante.mdb para Trab.mdb

            Dim strTabelaEquip As String = ""
            ' The Modbus table name is derived from the model name read from Equipamento.
            strTabelaEquip = strModelo & "_Modbus"

            ' The Modbus table is copied only when the monitoring toolbar button is unchecked and
            ' gintOnLineStatus is 0. Its name is passed as both the source and the destination
            ' table, along with the gdbConst and gdbTrab handles and the Trab.mdb file.
            If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
                Call ModSub_CopiaTabela(strTabelaEquip, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strTabelaEquip)
            End If

            ' Only rows with a non-null Formato are added, so item positions follow the non-null
            ' rows of Ponto_Decimal in reader order.
            cmbPontoDecimal.Items.Clear()
            Str = "SELECT * FROM Ponto_Decimal ; "
            sCmd.CommandText = Str
            sdrCondAlar = sCmd.ExecuteReader()
            Do While sdrCondAlar.Read
                If IsDBNull(sdrCondAlar("Formato")) = False Then
                    cmbPontoDecimal.Items.Add(sdrCondAlar("Formato"))
                End If
            Loop
            sdrCondAlar.Close()

            ' The same query runs once per alarm, so all sixteen combos get an identical,
            ' INDEX-ordered list with null texts skipped. Each reader is closed before the command
            ' executes again.
            For i As Integer = 1 To 16

                Str = "SELECT * FROM [" & strEquip & "_CAlarme] ORDER BY [INDEX] ASC ; "
                sCmd.CommandText = Str
                fcmbCondAlarme(i).Items.Clear()
                sdrCondAlar = sCmd.ExecuteReader()
                Do While sdrCondAlar.Read
                    If IsDBNull(sdrCondAlar("CondAlarme" & strLang)) = False Then
                        fcmbCondAlarme(i).Items.Add(sdrCondAlar("CondAlarme" & strLang))
                    End If
                Loop
                sdrCondAlar.Close()

            Next

            cmbReleAss.Items.Clear()
            ' Item 0 is "Nenhum" and item n is "Alarme n", so SelectedIndex equals the alarm
            ' number, and 0 means no alarm.
            For sIntCanal As Int16 = 0 To 16
                If sIntCanal = 0 Then
                    cmbReleAss.Items.Add("Nenhum")
                Else
                    cmbReleAss.Items.Add("Alarme " & CStr(sIntCanal))
                End If
            Next

            ' The item order matters: range index 0 or 1 is the value combined into the 0–3
            ' retransmission code on save and load.
            cmbTRFaixa1.Items.Clear()
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            ' Two reference options are loaded from the string table for the current language;
            ' their index 0 or 1 forms the low part of the type code.
            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))

            ' The retransmission limit boxes start disabled when the form is initialised.
            nUpDwnLHigh1.Enabled = False
            nUpDwnLLow1.Enabled = False

            'Preenche combos de teclas XJ102
            cmbTaraDestara.Items.Clear()
            cmbTaraDestara.Items.Add("Sem Ação")
            cmbTaraDestara.Items.Add("Tara")
            cmbTaraDestara.Items.Add("Destara")

            cmbResetPeso.Items.Clear()
            cmbResetPeso.Items.Add("Sem Ação")
            cmbResetPeso.Items.Add("Reset Peso Máx")
            cmbResetPeso.Items.Add("Reset Peso Min")
            cmbResetPeso.Items.Add("Reset Peso Máx e Min")

            ' The normal path closes and disposes here. The Finally below repeats the cleanup and
            ' is what releases everything when an exception skips this point.
            sDbConnection.Close()
            sDbConnection.Dispose()
            sCmd.Dispose()

        Catch ex As Exception
        Finally
            ' Closing an already closed reader and disposing twice do not throw, so the Finally
            ' can run after either the normal or the failed path.
            If sdrCondAlar IsNot Nothing Then sdrCondAlar.Close()
            If sDRXJ102 IsNot Nothing Then sDRXJ102.Close()
            If sCmd IsNot Nothing Then sCmd.Dispose()
            If sDbConnection IsNot Nothing Then sDbConnection.Dispose()
        End Try

        ' These toolbar and menu adjustments sit outside the Try, so they run whether or not
        ' loading the lists succeeded.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub

#End Region


End Class
