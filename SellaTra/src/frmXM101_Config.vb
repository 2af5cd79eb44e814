' Edits the configuration of an XM101 device through an MDI child of frmMain. The configuration is
' stored as mnemonic-keyed rows in the equipment's "_Config" table in Trab.mdb. The constructor
' first fills the combo boxes from Trab.mdb, Constante.mdb and fixed lists (Sub_InicializaXM101),
' then loads the stored values into the controls (FunBlnUpdateControlsXM101, which ends with
' SubUpdateCtrlRetrans); each combo must hold its items before its SelectedIndex is assigned.
' Closing through cmdfechar writes every control back with FunBlnSalvarConfigDB_XM101, which calls
' FunblnSaveDBCtrlRetrans last. Signed values travel as 16-bit two's complement numbers, and
' packed registers hold several combo choices in bit fields.
Imports DAO
Imports System.Data.OleDb
Public Class frmXM101_Config
    ''' <summary>
    ''' These arrays are declared with upper bound 2 and used only at indexes 1 and 2, which mean
    ''' alarm 1 and alarm 2; index 0 stays Nothing. The constructor fills them so that loops such as
    ''' the one in cmbPontoDecimal_SelectedIndexChanged can address each alarm's controls by number.
    ''' </summary>
    Dim fcmbCondAlarme(2) As ComboBox
    Dim fUpDowHisterese(2) As NumericUpDown
    Dim fUpDowTEspera(2) As NumericUpDown
    Dim fUpDowSetPoint(2) As NumericUpDown
    ''' <summary>
    ''' Channel number passed to every sObjBussinesXM101 getter. It is public, so a caller can
    ''' change it from its default of 1 before those getters run.
    ''' </summary>
    Public fintCanal As Int32 = 1
    ''' <summary>
    ''' Business object consulted for the stored sensor type and the indication limits of channel
    ''' fintCanal; the reference is dropped when the form closes.
    ''' </summary>
    Private sObjBussinesXM101 As New cls_Business_XM101

    ''' <summary>
    ''' Releases the business object reference once the form has closed; nothing is saved here.
    ''' </summary>
    Private Sub frmXM101_Config_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        sObjBussinesXM101 = Nothing
    End Sub

    Private Sub frmXM101_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The order of steps matters. The control arrays are filled before Sub_InicializaXM101 clears
    ''' and refills fcmbCondAlarme(1) and (2), and FunBlnUpdateControlsXM101 runs last because
    ''' assigning a SelectedIndex needs the combo's items to exist already.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain

        frmMain.Show()

        ' Slot 1 of each array holds an alarm 1 control and slot 2 an alarm 2 control.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2
        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2
        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2
        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        ' The SelectedIndex assignments made during these two calls raise the selection handlers.
        ' The TR handlers flag a change only when their combo has focus, so loading alone does not
        ' mark the retransmission settings as edited.
        Sub_InicializaXM101()
        FunBlnUpdateControlsXM101()
    End Sub
    ''' <summary>
    ''' Writes the retransmission settings of both analog outputs. The range and reference combos of
    ''' each output become one code from 0 to 4; output 1's code goes in bits 0–3 and output 2's
    ''' code in bits 4–7 of TR01. The four scale limits follow. Every write is attempted even after
    ''' an earlier one fails. The function returns False if any write returns zero or less, or if an
    ''' exception occurs.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans() As Boolean
        Dim blnreturn As Boolean = True
        Dim intretorno As Integer
        Dim intValue As Integer = 0
        Dim blnErr As Boolean = False
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0
        Try
            'salva retrans

            If cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 0 Then
                intFaixaR = 0
            ElseIf cmbTRFaixaS1.SelectedIndex = 0 And cmbTRReferenciaS1.SelectedIndex = 1 Then
                intFaixaR = 1
            ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 0 Then
                intFaixaR = 2
            ElseIf cmbTRFaixaS1.SelectedIndex = 1 And cmbTRReferenciaS1.SelectedIndex = 1 Then
                intFaixaR = 3
            Else
                intFaixaR = 4
            End If

            ' Output 2 uses the same 0–4 coding, kept in intRefR despite that variable's name.
            If cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 0 Then
                intRefR = 0
            ElseIf cmbTRFaixaS2.SelectedIndex = 0 And cmbTRReferenciaS2.SelectedIndex = 1 Then
                intRefR = 1
            ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 0 Then
                intRefR = 2
            ElseIf cmbTRFaixaS2.SelectedIndex = 1 And cmbTRReferenciaS2.SelectedIndex = 1 Then
                intRefR = 3
            Else
                intRefR = 4
            End If
            'convert second saída
            intRefR = intRefR * 16

            ' Neither code exceeds 4, so the two nibbles never overlap. Example: output 1 code 2
            ' and output 2 code 1 give 2 Or 16 = 18.
            intValue = intFaixaR Or intRefR

            ' A result of zero or less from MDBFunInt_UpdateConfigXM101 is treated as a failed
            ' write; it only sets blnErr, so the remaining registers are still written.
            intretorno = MDBFunInt_UpdateConfigXM101("TR01", intValue)

            If intretorno <= 0 Then
                blnErr = True
            End If
            ' High Scale 01
            If nUpDwnLHighS1.Value < 0 Then
                ' Negative limits are stored as 16-bit two's complement, so -5 becomes 65536 - 5 =
                ' 65531; values of 0 or more pass unchanged. SubUpdateCtrlRetrans reverses this
                ' conversion when loading.
                intValue = 65536 - nUpDwnLHighS1.Value * (-1)
            Else
                intValue = nUpDwnLHighS1.Value
            End If
            ' RM01 and RL01 hold the high and low scale of output 1; RM02 and RL02 hold the same
            ' pair for output 2.
            intretorno = MDBFunInt_UpdateConfigXM101("RM01", intValue)

            If intretorno <= 0 Then
                blnErr = True
            End If
            ' Low Scale 01
            If nUpDwnLLowS1.Value < 0 Then
                intValue = 65536 - nUpDwnLLowS1.Value * (-1)
            Else
                intValue = nUpDwnLLowS1.Value
            End If
            intretorno = MDBFunInt_UpdateConfigXM101("RL01", intValue)

            If intretorno <= 0 Then
                blnErr = True
            End If

            'High Scale 02
            If nUpDwnLHighS2.Value < 0 Then
                intValue = 65536 - nUpDwnLHighS2.Value * (-1)
            Else
                intValue = nUpDwnLHighS2.Value
            End If
            intretorno = MDBFunInt_UpdateConfigXM101("RM02", intValue)

            If intretorno <= 0 Then
                blnErr = True
            End If
            'Low Scale 02
            If nUpDwnLLowS2.Value < 0 Then
                intValue = 65536 - nUpDwnLLowS2.Value * (-1)
            Else
                intValue = nUpDwnLLowS2.Value
            End If
            intretorno = MDBFunInt_UpdateConfigXM101("RL02", intValue)

            If intretorno <= 0 Then
                blnErr = True
            End If

            If blnErr Then
                blnreturn = False
                Return blnreturn
            End If

        Catch ex As Exception
            blnreturn = False
        End Try
        Return blnreturn
    End Function
    ''' <summary>
    ''' Reverse of FunblnSaveDBCtrlRetrans. It decodes TR01 into the four retransmission combos and
    ''' turns the four scale registers back into signed values. The code treats a result of -1 from
    ''' MDBFunSng_GetValueFromConfig as "no value" and then leaves the matching controls as they
    ''' are.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim cID As Integer = 0
        '  Get TR01
        Dim strsql As String
        Dim intValue As Integer
        Dim intValueLoScale As Integer
        Dim intValueHiScale As Integer
        Dim sngValue As Single

        Dim Nome_Equip As String = ""
        ' Only the equipment name is used here, to build the table name "<name>_Config"; cID is
        ' ignored.
        Call Sub_GetIDandNomeEqui(cID, Nome_Equip)
        strsql = "SELECT * FROM [" & Nome_Equip & "_Config] WHERE Mnemonico = 'TR01' ;"
        ' The Single returned by the lookup is narrowed to an Integer before the bit fields are
        ' extracted.
        intValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0
        If intValue <> -1 Then
            ' The low nibble is output 1's code. Example: 18 And 15 = 2, which selects range 1 and
            ' reference 0. Code 4 selects range index 2 and disables both scale boxes; codes 5 to
            ' 15 match no branch and change nothing.
            intFaixaR = intValue And 15
            If intFaixaR = 0 Then
                cmbTRFaixaS1.SelectedIndex = 0
                cmbTRReferenciaS1.SelectedIndex = 0
            ElseIf intFaixaR = 1 Then
                cmbTRFaixaS1.SelectedIndex = 0
                cmbTRReferenciaS1.SelectedIndex = 1
            ElseIf intFaixaR = 2 Then
                cmbTRFaixaS1.SelectedIndex = 1
                cmbTRReferenciaS1.SelectedIndex = 0
            ElseIf intFaixaR = 3 Then
                cmbTRFaixaS1.SelectedIndex = 1
                cmbTRReferenciaS1.SelectedIndex = 1
            ElseIf intFaixaR = 4 Then
                cmbTRFaixaS1.SelectedIndex = 2
                cmbTRReferenciaS1.SelectedIndex = 0
                nUpDwnLHighS1.Enabled = False
                nUpDwnLLowS1.Enabled = False
            End If
            'saída 02
            intValue = intValue / 16
            intRefR = intValue And 15
            If intRefR = 0 Then
                cmbTRFaixaS2.SelectedIndex = 0
                cmbTRReferenciaS2.SelectedIndex = 0
            ElseIf intRefR = 1 Then
                cmbTRFaixaS2.SelectedIndex = 0
                cmbTRReferenciaS2.SelectedIndex = 1
            ElseIf intRefR = 2 Then
                cmbTRFaixaS2.SelectedIndex = 1
                cmbTRReferenciaS2.SelectedIndex = 0
            ElseIf intRefR = 3 Then
                cmbTRFaixaS2.SelectedIndex = 1
                cmbTRReferenciaS2.SelectedIndex = 1
            ElseIf intRefR = 4 Then
                cmbTRFaixaS2.SelectedIndex = 2
                cmbTRReferenciaS2.SelectedIndex = 0
                nUpDwnLHighS2.Enabled = False
                nUpDwnLLowS2.Enabled = False
            End If
        End If
        'high scale Out 01
        intValueHiScale = 0
        ' Scale registers hold 16-bit two's complement. The Single is capped at 65535 only for the
        ' bit 15 test; the value shown is computed from the uncapped Single. Example: 65531 has
        ' bit 15 set and shows -(65536 - 65531) = -5, while 1200 shows unchanged.
        strsql = "SELECT * FROM [" & Nome_Equip & "_Config] WHERE Mnemonico = 'RM01' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                intValueHiScale = 65535
            Else
                intValueHiScale = sngValue
            End If

            If (intValueHiScale And 32768) = 32768 Then
                nUpDwnLHighS1.Value = -1 * (65536 - sngValue)
            Else
                nUpDwnLHighS1.Value = sngValue
            End If
        End If
        'Low scale Out 01
        intValueLoScale = 0
        strsql = "SELECT * FROM [" & Nome_Equip & "_Config] WHERE Mnemonico = 'RL01' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                intValueLoScale = 65535
            Else
                intValueLoScale = sngValue
            End If

            If (intValueLoScale And 32768) = 32768 Then
                nUpDwnLLowS1.Value = -1 * (65536 - sngValue)
            Else
                nUpDwnLLowS1.Value = sngValue
            End If
        End If
        'high scale Out 02
        intValueHiScale = 0
        ' Output 2's high and low scales go through the same capping and sign test as output 1's.
        strsql = "SELECT * FROM [" & Nome_Equip & "_Config] WHERE Mnemonico = 'RM02' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                intValueHiScale = 65535
            Else
                intValueHiScale = sngValue
            End If

            If (intValueHiScale And 32768) = 32768 Then
                nUpDwnLHighS2.Value = -1 * (65536 - sngValue)
            Else
                nUpDwnLHighS2.Value = sngValue
            End If
        End If
        'Low scale Out 02
        intValueLoScale = 0
        strsql = "SELECT * FROM [" & Nome_Equip & "_Config] WHERE Mnemonico = 'RL02' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
        If sngValue <> -1 Then
            If sngValue > 65535 Then
                intValueLoScale = 65535
            Else
                intValueLoScale = sngValue
            End If

            If (intValueLoScale And 32768) = 32768 Then
                nUpDwnLLowS2.Value = -1 * (65536 - sngValue)
            Else
                nUpDwnLLowS2.Value = sngValue
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the first Equipamento row from Trab.mdb to get the device id, name and version. It
    ''' then reopens the same connection on Constante.mdb to fill the sensor type, decimal point and
    ''' alarm condition combos, and adds fixed items to the retransmission combos. The id decides
    ''' which output 2 ranges are offered and what the window title is. An exception skips the rest
    ''' of the Try without a message, and the alarm grid and menus are refreshed afterwards in every
    ''' case.
    ''' </summary>
    Public Sub Sub_InicializaXM101()
        'Descrição:
        ' Função que inicializa as combos box do formulário de Entradas
        '   de acordo com o equipamento selecionado.
        'Parametros:
        ' Nenhum
        ' Valor de retorno:
        ' Nenhum

        Dim objcommand As OleDbCommand
        Dim objcn As OleDbConnection
        Dim objrs As OleDbDataReader
        Dim objrs2 As OleDbDataReader
        Dim objrs4 As OleDbDataReader
        Dim objrs5 As OleDbDataReader
        Dim eConecction_State As ConnectionState
        Dim cID As Integer
        Dim Nome_Equip As String
        Dim strNomeTabelaConst As String
        Dim strSql As String
        Dim strAlarme As String
        Dim strCondAlarme As String
        Try

            ' Alarm condition names are held in per-language columns. This localised string is the
            ' suffix appended to "CondAlarme" to choose the column read below.
            strCondAlarme = GetStrings(392 + gintLanguage)
            strSql = Nothing

            objcn = New OleDbConnection
            objcommand = New OleDbCommand

            'Abrindo o Banco de dados e Tabela temporaria
            '============================================
            objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            eConecction_State = objcn.State
            ' The state was captured just before this test; a new connection is Closed, so Open
            ' always runs here.
            If objcn.State = ConnectionState.Closed Then
                objcn.Open()
            End If
            'Atribuindo a proprieda de objcommand de acordo  com o objcn
            objcommand.Connection = objcn
            '=============================================
            'pegando o ID do equipamento selecionado
            cID = 0
            Nome_Equip = ""
            ' The id and name obtained here are replaced by the Equipamento values read just
            ' below.
            Call Sub_GetIDandNomeEqui(cID, Nome_Equip)

            strSql = "SELECT * FROM Equipamento ; "
            'Atribuindo a propriedade objcommand.CommandText o  strSql
            objcommand.CommandText = strSql

            ' Only the first row of Equipamento is read; its EqId and Nome are what drive the rest
            ' of this method.
            objrs5 = objcommand.ExecuteReader
            objrs5.Read()
            cID = objrs5("EqId")
            Nome_Equip = objrs5("Nome")
            ' gstrEquip is formed from the name, "/V" and the version as an integer, for example
            ' "<name>/V3" for version 3.
            gstrEquip = objrs5("Nome") & "/V" & CInt(objrs5("Versao"))
            objrs5.Close()
            ' The reader is closed before the connection is reused, because an OleDb connection
            ' serves only one open reader at a time.
            objcn.Close()

            objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"

            eConecction_State = objcn.State
            If objcn.State = ConnectionState.Closed Then
                objcn.Open()
            End If
            'Atribuindo a proprieda de objcommand de acordo  com o objcn
            objcommand.Connection = objcn

            strNomeTabelaConst = ""
            ' The equipment's Modbus table name in Constante.mdb is its name plus "_Modbus"; the
            ' same name is used for the copy in Trab.mdb.
            strNomeTabelaConst = Nome_Equip & "_Modbus"
            'copiando tabelas
            'Se não estive no modo monitoração ou já estive on-line, não
            ' deve copiar a tabela temporária.
            If (((frmMain._tbToolBar_Monitoracao.Checked = False) And (gintOnLineStatus = 0))) Then
                ModSub_CopiaTabela(strNomeTabelaConst, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeTabelaConst)
            End If
            strAlarme = ""
            'init Combobox Tipo sensor
            '===========================
            cmbTipoSensor.Items.Clear()
            ' Sensor names are added in TipoSensor order, skipping null names. The rest of the
            ' form uses cmbTipoSensor.SelectedIndex as the TipoSensor value (TS01, Equip_Detail
            ' lookups), so the two agree only while the rows form an unbroken sequence from 0.
            strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & cID & " ORDER BY TipoSensor ASC "
            'Atribuindo a propriedade objcommand.CommandText o  strSql
            objcommand.CommandText = strSql

            objrs2 = objcommand.ExecuteReader
            'adicionando a combo box de tipo de sensor
            While objrs2.Read()
                If Not IsDBNull(objrs2("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(objrs2("NomeSensor"))
                End If
            End While
            objrs2.Close()
            'Incializar Combo box de ponto decimal
            '==============================
            cmbPontoDecimal.Items.Clear()
            ' Formats are added in the order the reader returns them. Other methods read indexes 0
            ' to 3 as 0 to 3 decimal places.
            strSql = "SELECT * FROM Ponto_Decimal ; "
            'Atribuindo a propriedade objcommand.CommandText o  strSql
            objcommand.CommandText = strSql
            objrs4 = objcommand.ExecuteReader

            While objrs4.Read()
                If Not IsDBNull(objrs4("Formato")) Then
                    cmbPontoDecimal.Items.Add(objrs4("Formato"))
                End If
            End While
            objrs4.Close()

            'init Combobox CAlarme
            '===========================
            strSql = "SELECT * FROM CAlarme ; "
            'Atribuindo a propriedade objcommand.CommandText o  strSql
            objcommand.CommandText = strSql

            ' Both alarm combos are cleared and receive the same list, so their indexes mean the
            ' same conditions; C101 stores those indexes.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            objrs = objcommand.ExecuteReader
            While objrs.Read()

                If Not IsDBNull(objrs("CondAlarme" & strCondAlarme)) Then
                    fcmbCondAlarme(1).Items.Add(objrs("CondAlarme" & strCondAlarme))
                    fcmbCondAlarme(2).Items.Add(objrs("CondAlarme" & strCondAlarme))
                End If

            End While

            objrs.Close()

            'init Combobox Tipo de tranmissão res 1
            '===========================================
            cmbTRFaixaS1.Items.Clear()
            ' Index 2 is the disabled entry for output 1; FunblnSaveDBCtrlRetrans and
            ' cmbTRFaixa_SelectedIndexChanged both treat index 2 as disabled.
            cmbTRFaixaS1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixaS1.Items.Add("4-20 mA/2-10 V")
            cmbTRFaixaS1.Items.Add("Desabilitado")
            'init Combobox Referencia
            '===========================================
            cmbTRReferenciaS1.Items.Clear()
            ' Reference index 1 is the choice that enables the scale boxes in the handlers; both
            ' scale boxes start disabled here.
            cmbTRReferenciaS1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferenciaS1.Items.Add(GetStrings(19 + gintLanguage))
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False

            '============saída dois
            cmbTRFaixaS2.Items.Clear()
            ' Output 2 offers current ranges for ids 12 and 14 and voltage ranges for ids 13 and
            ' 15. For any other id only "Desabilitado" is added, at index 0.
            If cID = 12 Or cID = 14 Then
                cmbTRFaixaS2.Items.Add("0-20 mA")
                cmbTRFaixaS2.Items.Add("4-20 mA")
            ElseIf cID = 13 Or cID = 15 Then
                cmbTRFaixaS2.Items.Add("0-10 V")
                cmbTRFaixaS2.Items.Add("2-10 V")
            End If
            cmbTRFaixaS2.Items.Add("Desabilitado")
            'init Combobox Referencia
            '===========================================
            cmbTRReferenciaS2.Items.Clear()
            cmbTRReferenciaS2.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferenciaS2.Items.Add(GetStrings(19 + gintLanguage))
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False

            objcn.Close()
            objcn.Dispose()
            objcommand.Dispose()
            ' Any id other than 12, 13 or 14 gets the title XM101_BV.
            If cID = 12 Then
                Me.Text = "XM101_AI"
            ElseIf cID = 13 Then
                Me.Text = "XM101_AV"
            ElseIf cID = 14 Then
                Me.Text = "XM101_BI"
            Else
                Me.Text = "XM101_BV"
            End If
        Catch ex As Exception

        Finally
            ' The Finally runs after success and after an exception alike, so any reader that was
            ' opened gets closed; readers that were never assigned are Nothing and are skipped.
            If objrs IsNot Nothing Then objrs.Close()
            If objrs2 IsNot Nothing Then objrs2.Close()
            If objrs4 IsNot Nothing Then objrs4.Close()
            If objrs5 IsNot Nothing Then objrs5.Close()
            If objcommand IsNot Nothing Then objcommand.Dispose()
            If objcn IsNot Nothing Then objcn.Dispose()
        End Try
        ' This call sits outside the Try, so the alarm grid and the menu and toolbar access rights
        ' are refreshed even when initialisation failed.
        Sub_AtualizaGridAlarmeXM101()
        'Gestão de direitos de acesso ao menu
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        'dispositivos abertos
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Reads MA12 and appends one row to dgViewSaida. The row holds an alarm label and two cells,
    ''' each showing one of two localised strings (entries 89 and 90) chosen by the stored code.
    ''' FunBlnSalvarConfigDB_XM101 maps the pair of cells back to a code, so the two mappings must
    ''' be kept in step.
    ''' </summary>
    Public Sub Sub_AtualizaGridAlarmeXM101()
        'Descrição:
        ' Função que atualiza a dataview de alarmes com os registros da tabela temp de acordo
        '   com a determinado equipamento.
        'Parametros:
        ' Nenhum
        ' Valor de retorno:
        ' Nenhum

        Dim objcommand As OleDbCommand
        Dim objcn As OleDbConnection
        Dim objrs As OleDbDataReader
        Dim eConecction_State As ConnectionState
        Dim strValueAlarme_1 As String = ""
        Dim intIndex As Integer = 0, intCount As Integer = 0
        Dim strAlarme_1 As String
        Dim strAlarme_2 As String
        Dim strSql As String
        Dim strAux As String = ""
        Dim strAux2 As String = ""
        Dim cID As Integer
        Dim Nome_Equip As String
        Dim NomeTabela As String

        intIndex = 16
        objcn = New OleDbConnection
        objcommand = New OleDbCommand

        Try

            'Abrindo o Banco de dados e Tabela temporaria
            '============================================
            objcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            eConecction_State = objcn.State
            If objcn.State = ConnectionState.Closed Then
                objcn.Open()
            End If

            'Atribuindo a proprieda de objcommand de acordo  com o objcn
            objcommand.Connection = objcn
            '======================================================================

            'pegando o ID do equipamento selecionado
            '========================================
            cID = 0
            Nome_Equip = ""

            Call Sub_GetIDandNomeEqui(cID, Nome_Equip)
            ' The table name follows the same "<name>_Config" pattern used by the other loaders.
            NomeTabela = Nome_Equip & "_Config"

            strSql = "SELECT * FROM [" & NomeTabela & "] WHERE Mnemonico =  'MA12' ;"
            'Atribuindo a propriedade objcommand.CommandText o  strSql
            objcommand.CommandText = strSql

            ' The reader is advanced once and the first matching row is used.
            objrs = objcommand.ExecuteReader
            objrs.Read()

            ' Code to cell strings: 0 gives (90, 89), 1 gives (89, 90), 2 gives (90, 90) and 3
            ' gives (89, 89). A null value also shows (89, 89), and any other number leaves both
            ' cells empty.
            If Not IsDBNull(objrs("Valor")) Then
                If objrs("Valor") = 0 Then
                    strAux = GetStrings(90 + gintLanguage)
                    strAux2 = GetStrings(89 + gintLanguage)

                ElseIf objrs("Valor") = 1 Then
                    strAux = GetStrings(89 + gintLanguage)
                    strAux2 = GetStrings(90 + gintLanguage)
                ElseIf objrs("Valor") = 2 Then
                    strAux = GetStrings(90 + gintLanguage)
                    strAux2 = GetStrings(90 + gintLanguage)
                ElseIf objrs("Valor") = 3 Then
                    strAux = GetStrings(89 + gintLanguage)
                    strAux2 = GetStrings(89 + gintLanguage)

                End If
            Else
                strAux = GetStrings(89 + gintLanguage)
                strAux2 = GetStrings(89 + gintLanguage)
            End If
            ' intCount starts at 0, so the label ends in "1". Each call adds a new row rather than
            ' replacing the existing one.
            intCount = intCount + 1
            strAlarme_1 = GetStrings(92 + gintLanguage) & CStr(intCount)
            Dim arr() As String = {strAlarme_1, strAux, strAux2}

            dgViewSaida.Rows.Add(arr)
            objrs.Close()
            objcn.Close()
            objcn.Dispose()
            objcommand.Dispose()
            ' Only the label column is locked; the two state cells stay editable, and the save
            ' reads them.
            dgViewSaida.Columns.Item(0).ReadOnly = True
        Catch Exp As Exception
            ' eConecction_State was captured before Open, when the new connection was Closed, so
            ' this branch closes the connection opened above.
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
            If eConecction_State = ConnectionState.Closed Then
                objcn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads each stored register into its control, using a default when the lookup returns -1, and
    ''' finishes with SubUpdateCtrlRetrans. The function name is set to True at the start and
    ''' becomes False only when an exception reaches the outer Catch.
    ''' </summary>
    Public Function FunBlnUpdateControlsXM101() As Boolean
        'Descrição:
        ' Função que inicializa a os controles 
        ' 
        'Parametros:
        ' Nenhum
        'Valor de retorno:
        ' False - se algum erro acontecer
        ' True - Se tudo estiver OK
        Try
            FunBlnUpdateControlsXM101 = True
            Dim strsql As String = Nothing
            Dim sngValue As Single = 0
            Dim intIndex As Integer
            Dim strValue As String
            Dim SngTempValue As Byte
            intIndex = 0
            strValue = ""

            'Os seguintes controles existem em todos os modelos de XM101
            Call Sub_GetIDandNomeEqui(intIndex, strValue)

            ' Tipo de Sensor
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'TS01' ;"

            ' Every register in this method is read through the same mnemonic lookup, with -1
            ' treated as absent.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            If sngValue <> -1 Then
                ' Assigning the index raises cmbTipoSensor_SelectedIndexChanged. That handler sets
                ' the decimal point, ranges and enabled state for the sensor before the later
                ' registers are loaded into those ranges.
                cmbTipoSensor.SelectedIndex = sngValue
            Else
                cmbTipoSensor.SelectedIndex = 0
            End If

            ' OFFSET 
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'OF01' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            If sngValue <> -1 Then
                ' Values above 32768 are read as negative 16-bit numbers; for example, 65526 gives
                ' -(65536 - 65526) = -10. A value on the other branch that lies outside the
                ' control's range is caught by the inner handler and replaced by 0. A negative
                ' result outside the range reaches the outer Catch and stops the remaining loads.
                If sngValue > 32768 Then
                    nUpDowOffSet.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowOffSet.Value = sngValue
                    Catch exp As Exception
                        nUpDowOffSet.Value = 0
                    End Try
                End If
            Else
                nUpDowOffSet.Value = 0
            End If

            ' Ponto Decimal
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'PD01' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            If sngValue <> -1 Then
                ' Assigning the decimal index raises cmbPontoDecimal_SelectedIndexChanged, which
                ' rescales the offset, indication, hysteresis and set point boxes. IH01 and IL01
                ' are read after it, so their stored values are placed into the new ranges.
                cmbPontoDecimal.SelectedIndex = sngValue
            Else
                cmbPontoDecimal.SelectedIndex = 0
            End If

            ' Indicação maxima
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'IH01' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowIndMax.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowIndMax.Value = sngValue
                    Catch exp As Exception
                        nUpDowIndMax.Value = 0
                    End Try
                End If
            Else
                ' When IH01 is missing the maximum indication defaults to 1000, while the other
                ' numeric boxes default to 0.
                nUpDowIndMax.Value = 1000
            End If

            ' Indicação Minima
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'IL01' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowIndMin.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowIndMin.Value = sngValue
                    Catch exp As Exception
                        nUpDowIndMin.Value = 0
                    End Try
                End If

            Else
                nUpDowIndMin.Value = 0
            End If

            'Inicializando comboBOX Cond. Alarme:
            '====================================
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'C101' ;"

            ' C101 packs both alarm conditions: bits 0–1 for alarm 1 and bits 2–3 for alarm 2.
            ' Example: for 14, 14 And 3 = 2 selects alarm 1 index 2, and (14 And 12) / 4 = 3
            ' selects alarm 2 index 3.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")
            SngTempValue = 0
            If sngValue <> -1 Then
                SngTempValue = CLng(sngValue) And 3 '0000 0011
                fcmbCondAlarme(1).SelectedIndex = SngTempValue
                SngTempValue = CLng(sngValue) And 12 '0000 1100
                SngTempValue = SngTempValue / 4
                fcmbCondAlarme(2).SelectedIndex = SngTempValue
            Else
                fcmbCondAlarme(1).SelectedIndex = 0
                fcmbCondAlarme(2).SelectedIndex = 0
            End If

            ' Histerese 1
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'H101' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowHisterese1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowHisterese1.Value = sngValue
                    Catch exp As Exception
                        nUpDowHisterese1.Value = 0
                    End Try
                End If
            Else
                nUpDowHisterese1.Value = 0
            End If

            ' Histerese 2
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'H201' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowHisterese2.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowHisterese2.Value = sngValue
                    Catch exp As Exception
                        nUpDowHisterese2.Value = 0
                    End Try
                End If
            Else
                nUpDowHisterese2.Value = 0
            End If
            ' TEMPO DE ESPERA 1
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'T101' ;"

            ' Wait times are decoded with the same sign rule, although FunBlnSalvarConfigDB_XM101
            ' writes them as plain values without the two's complement step.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowTEspera1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowTEspera1.Value = sngValue
                    Catch exp As Exception
                        nUpDowTEspera1.Value = 0
                    End Try
                End If
            Else
                nUpDowTEspera1.Value = 0
            End If
            ' TEMPO DE ESPERA 2
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'T201' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowTEspera2.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowTEspera2.Value = sngValue
                    Catch exp As Exception
                        nUpDowTEspera2.Value = 0
                    End Try
                End If
            Else
                nUpDowTEspera2.Value = 0
            End If

            'SET POINT ALARME 1
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'S101' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowSetPoint1.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowSetPoint1.Value = sngValue
                    Catch exp As Exception
                        nUpDowSetPoint1.Value = 0
                    End Try
                End If
            Else
                nUpDowSetPoint1.Value = 0
            End If
            'SET POINT ALARME 2
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'S201' ;"

            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUpDowSetPoint2.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUpDowSetPoint2.Value = sngValue
                    Catch exp As Exception
                        nUpDowSetPoint2.Value = 0
                    End Try
                End If
            Else
                nUpDowSetPoint2.Value = 0
            End If

            ' freq de entrada
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'FREQ1' ;"
            ' FREQ1 is shown exactly as stored, without the sign conversion applied to the other
            ' registers.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                nUDEntradaFreq.Value = CDec(sngValue)
            Else
                nUDEntradaFreq.Value = 0
            End If

            ' filtro damping
            strsql = "SELECT * FROM [" & strValue & "_Config] WHERE Mnemonico = 'FILIN' ;"

            ' FILIN is decoded with the sign rule and an inner fallback to 0.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strsql, "Mnemonico")

            If sngValue <> -1 Then
                If sngValue > 32768 Then
                    nUDFiltroEntrada.Value = -1 * (65536 - sngValue)
                Else
                    Try
                        nUDFiltroEntrada.Value = sngValue
                    Catch exp As Exception
                        nUDFiltroEntrada.Value = 0
                    End Try
                End If
            Else
                nUDFiltroEntrada.Value = 0
            End If
            'chama refresh Retrans
            Call SubUpdateCtrlRetrans()
        Catch exp As Exception
            ' Any exception, including one raised inside SubUpdateCtrlRetrans, ends the loading
            ' and returns False; controls already loaded keep their new values.
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Writes every control back to its register, roughly in the order they were loaded, and keeps
    ''' going after a failed write so that each register is attempted. The result is False if any
    ''' write returned zero or less or the retransmission save failed. There is no exception handler
    ''' here, so an exception reaches the caller.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_XM101() As Boolean
        ' salvar configurações
        Dim intCont As Integer
        Dim blnreturn As Boolean = True
        Dim strValue As Byte
        Dim sngValue As Single = 0
        Dim intIndex As Integer = 0
        Dim strTempCondAlarm1 As String
        Dim strTempCondAlarm2 As String
        Dim strNome_Equip As String = ""

        Call Sub_GetIDandNomeEqui(intIndex, strNome_Equip)
        'Tipo do sensor
        sngValue = cmbTipoSensor.SelectedIndex
        If MDBFunInt_UpdateConfigXM101("TS01", sngValue) <= 0 Then
            blnreturn = False
        End If

        'Offset
        If nUpDowOffSet.Value < 0 Then
            ' A negative value is written as 65536 plus that value, so -10 becomes 65526;
            ' FunBlnUpdateControlsXM101 decodes anything above 32768 back to a negative number.
            sngValue = 65536 - nUpDowOffSet.Value * (-1)
        Else
            sngValue = nUpDowOffSet.Value
        End If
        If MDBFunInt_UpdateConfigXM101("OF01", sngValue) <= 0 Then
            blnreturn = False
        End If
        'Ponto Decimal
        sngValue = cmbPontoDecimal.SelectedIndex
        If MDBFunInt_UpdateConfigXM101("PD01", sngValue) <= 0 Then
            blnreturn = False
        End If
        ' Indicação maxima 
        If nUpDowIndMax.Value < 0 Then
            sngValue = 65536 - nUpDowIndMax.Value * (-1)
        Else
            sngValue = nUpDowIndMax.Value

        End If
        If MDBFunInt_UpdateConfigXM101("IH01", sngValue) <= 0 Then
            blnreturn = False
        End If
        'Indicação minima 
        If nUpDowIndMin.Value < 0 Then
            sngValue = 65536 - nUpDowIndMin.Value * (-1)
        Else
            sngValue = nUpDowIndMin.Value
        End If
        If MDBFunInt_UpdateConfigXM101("IL01", sngValue) <= 0 Then
            blnreturn = False

        End If

        'Cond.Alarme
        strValue = 0
        ' Packs C101 the way the loader expects: alarm 2 index × 4, Or-ed with alarm 1 index.
        ' Example: alarm 1 = 2 and alarm 2 = 3 give 12 Or 2 = 14.
        sngValue = fcmbCondAlarme(1).SelectedIndex
        strValue = fcmbCondAlarme(2).SelectedIndex

        strValue = strValue * 4

        sngValue = CLng(sngValue) Or strValue

        If MDBFunInt_UpdateConfigXM101("C101", sngValue) <= 0 Then
            blnreturn = False

        End If

        'Histerese ALM1
        If nUpDowHisterese1.Value < 0 Then
            sngValue = 65536 - nUpDowHisterese1.Value * (-1)
        Else
            sngValue = nUpDowHisterese1.Value
        End If
        If MDBFunInt_UpdateConfigXM101("H101", sngValue) <= 0 Then
            blnreturn = False

        End If
        'Histerese ALM2
        If nUpDowHisterese2.Value < 0 Then
            sngValue = 65536 - nUpDowHisterese2.Value * (-1)
        Else
            sngValue = nUpDowHisterese2.Value
        End If
        If MDBFunInt_UpdateConfigXM101("H201", sngValue) <= 0 Then
            blnreturn = False

        End If
        'Tempo de espera ALM1
        sngValue = CSng(nUpDowTEspera1.Value)
        If MDBFunInt_UpdateConfigXM101("T101", sngValue) <= 0 Then
            blnreturn = False

        End If
        'Tempo de espera ALM2
        sngValue = CSng(nUpDowTEspera2.Value)
        If MDBFunInt_UpdateConfigXM101("T201", sngValue) <= 0 Then
            blnreturn = False

        End If
        'SetPoint ALM1
        If nUpDowSetPoint1.Value < 0 Then
            sngValue = 65536 - nUpDowSetPoint1.Value * (-1)
        Else
            sngValue = nUpDowSetPoint1.Value
        End If
        If MDBFunInt_UpdateConfigXM101("S101", sngValue) <= 0 Then
            blnreturn = False

        End If
        'SetPoint ALM2
        If nUpDowSetPoint2.Value < 0 Then
            sngValue = 65536 - nUpDowSetPoint2.Value * (-1)
        Else
            sngValue = nUpDowSetPoint2.Value
        End If
        If MDBFunInt_UpdateConfigXM101("S201", sngValue) <= 0 Then
            blnreturn = False

        End If

        'frequencia entrada
        sngValue = CSng(nUDEntradaFreq.Value)
        If MDBFunInt_UpdateConfigXM101("FREQ1", sngValue) <= 0 Then
            blnreturn = False

        End If

        strTempCondAlarm1 = ""
        strTempCondAlarm2 = ""
        'Alarmes de saida
        For intCont = 0 To dgViewSaida.Rows.Count - 1

            strTempCondAlarm1 = CStr(dgViewSaida.Rows(intCont).Cells(1).Value)
            strTempCondAlarm2 = CStr(dgViewSaida.Rows(intCont).Cells(2).Value)
            If StrComp(strTempCondAlarm1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strTempCondAlarm2, GetStrings(89 + gintLanguage), vbTextCompare) = 0 Then
                sngValue = 0

            ElseIf StrComp(strTempCondAlarm1, GetStrings(89 + gintLanguage), vbTextCompare) = 0 And StrComp(strTempCondAlarm2, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                sngValue = 1

            ElseIf StrComp(strTempCondAlarm1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strTempCondAlarm2, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                sngValue = 2
            ElseIf StrComp(strTempCondAlarm1, GetStrings(90 + gintLanguage), vbTextCompare) = 0 And StrComp(strTempCondAlarm2, GetStrings(90 + gintLanguage), vbTextCompare) = 0 Then
                sngValue = 3
            Else
                sngValue = 3
            End If

        Next

        If MDBFunInt_UpdateConfigXM101("MA12", sngValue) <= 0 Then
            blnreturn = False
        End If

        'filtro de entrada

        sngValue = CSng(nUDFiltroEntrada.Value)
        If MDBFunInt_UpdateConfigXM101("FILIN", sngValue) <= 0 Then

            blnreturn = False
        End If
        'atualiza retrans
        If Not FunblnSaveDBCtrlRetrans() Then
            blnreturn = False
        End If
        If blnreturn = False Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Saves and closes in one step. The save result is not checked, so the form closes even when a
    ''' write failed.
    ''' </summary>
    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        Call FunBlnSalvarConfigDB_XM101()

        Me.Close()

    End Sub


    Private Sub cmbTipoSensor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those made in code while the form loads.
    ''' Sub_HabilitaIndMinEIndMax adjusts limits first. Index 16 enables the frequency group, and
    ''' index 18 relabels the indication boxes as TP and TC.
    ''' </summary>
    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        'Descrição:
        ' Função que ativa validação da caixa deindicção minima e indicação maxima
        '   Minimo e Maximo do ponto flutuante
        'Parametros:
        ' sender - padrão
        'Valor de retorno:
        ' Nenhum

        Call Sub_HabilitaIndMinEIndMax()
        Select Case cmbTipoSensor.SelectedIndex
            Case 16 'Frequencia
                gbFreqMax.Enabled = True
            Case Else
                gbFreqMax.Enabled = False
        End Select

        Select Case cmbTipoSensor.SelectedIndex
            Case 18
                lblIndicMax.Text = "TP:"
                lblIndicacaoMin.Text = "TC:"
            Case Else
                lblIndicMax.Text = "Un Eng Max:"
                lblIndicacaoMin.Text = "Un Eng Min:"
        End Select
        ' frmMain is told of a change only when the new index differs from the business object's
        ' sensor type for fintCanal and a file is open or has been saved.
        If cmbTipoSensor.SelectedIndex <> sObjBussinesXM101.GetTipoSensor(fintCanal) Then
            If ((gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved)) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the Equip_Detail row for this device and the chosen sensor type through the DAO
    ''' database gdbConst. That row can force the decimal point, sets the indication range, supplies
    ''' fixed limits when Alterar is False and decides which boxes stay editable. When no row
    ''' matches, a localised error message is shown and no control changes.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        'Descrição:
        ' Habilita as caixas de texto de indicação maxima e minima de acordo com o tipo de sensor selecionado.
        '   A caixa de texto pode ser EDITavel de acordo com o tipo de sensor selecionado.
        'Parametros:
        ' Nenhum
        'Valor de retorno:
        ' Nenhum

        Dim intCanalId As Integer
        Dim cID As Integer = 0
        Dim rsTable As DAO.Recordset
        Dim Nome_Equip As String = ""
        Dim strSql As String = ""
        Dim intDivider As Integer
        Dim intdecimalcasas As Integer
        Dim sngValor As Single

        intCanalId = fintCanal

        Call Sub_GetIDandNomeEqui(cID, Nome_Equip)

        strSql = "SELECT * FROM [Equip_Detail] WHERE Index = " & cID & " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""

        ' The query is built from the equipment id and the combo index, which is taken as the
        ' TipoSensor value.
        rsTable = gdbConst.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsTable.EOF = False Then
            ' Type 8 forces one decimal place; types 0–7, 14 and 16 force none; other types keep
            ' the current choice. Changing the index here raises
            ' cmbPontoDecimal_SelectedIndexChanged before the ranges below are set, so the ranges
            ' set below are the ones left in place.
            If rsTable.Fields("TipoSensor").Value = 8 Then
                cmbPontoDecimal.SelectedIndex = 1
            ElseIf (rsTable.Fields("TipoSensor").Value >= 0 And rsTable.Fields("TipoSensor").Value <= 7) Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rsTable.Fields("TipoSensor").Value = 14 Then
                cmbPontoDecimal.SelectedIndex = 0
            ElseIf rsTable.Fields("TipoSensor").Value = 16 Then
                cmbPontoDecimal.SelectedIndex = 0
            End If

            intDivider = 0
            intdecimalcasas = 0

            ' The range keeps the same digit count at every precision: ±30000 divided by 10 per
            ' decimal place. With 2 decimals the range is ±300 and the divider is 100.
            Select Case cmbPontoDecimal.SelectedIndex
                Case 0 'unidade
                    nUpDowIndMax.Maximum = 30000
                    nUpDowIndMax.Minimum = -30000

                    nUpDowIndMin.Maximum = 30000
                    nUpDowIndMin.Minimum = -30000

                    intdecimalcasas = 0
                    intDivider = 1
                Case 1 'Decimal
                    nUpDowIndMax.Maximum = 3000
                    nUpDowIndMax.Minimum = -3000

                    nUpDowIndMin.Maximum = 3000
                    nUpDowIndMin.Minimum = -3000

                    intdecimalcasas = 1
                    intDivider = 10
                Case 2 'Centesimal
                    nUpDowIndMax.Maximum = 300
                    nUpDowIndMax.Minimum = -300

                    nUpDowIndMin.Maximum = 300
                    nUpDowIndMin.Minimum = -300

                    intdecimalcasas = 2
                    intDivider = 100
                Case 3 'Milesimal
                    nUpDowIndMax.Maximum = 30
                    nUpDowIndMax.Minimum = -30

                    nUpDowIndMin.Maximum = 30
                    nUpDowIndMin.Minimum = -30

                    intdecimalcasas = 3
                    intDivider = 1000
                Case Else
                    intDivider = 1
            End Select
            sngValor = 0
            ' Type 8 shows one decimal place but uses divider 1, so its ValorMaximo and
            ' ValorMinimo are used without scaling.
            If rsTable.Fields("TipoSensor").Value = 8 Then
                intDivider = 1
            End If
            ' Fixed limits come from ValorMaximo / divider, capped at the box maximum. Example:
            ' ValorMaximo 12000 with 1 decimal place gives 1200, which fits within ±3000. A null
            ' limit falls back to the business object's value for fintCanal.
            If (rsTable.Fields("Alterar").Value = False) Then
                If (IsDBNull(rsTable.Fields("ValorMaximo").Value) = False) Then
                    sngValor = (rsTable.Fields("ValorMaximo").Value) / intDivider
                    If (sngValor > nUpDowIndMax.Maximum) Then
                        nUpDowIndMax.Value = nUpDowIndMax.Maximum
                    Else
                        nUpDowIndMax.Value = sngValor
                    End If
                Else

                    ' The business object value is read as 16-bit two's complement: with bit 15
                    ' set, 65526 becomes -(65536 - 65526) = -10.
                    If (sObjBussinesXM101.GetIndMax(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMax.Value = -1 * (65536 - sObjBussinesXM101.GetIndMax(fintCanal))
                    Else
                        nUpDowIndMax.Value = sObjBussinesXM101.GetIndMax(fintCanal)
                    End If
                End If

                nUpDowIndMax.DecimalPlaces = intdecimalcasas
                If (IsDBNull(rsTable.Fields("ValorMinimo").Value) = False) Then
                    sngValor = (rsTable.Fields("ValorMinimo").Value) / intDivider
                    If (sngValor < nUpDowIndMin.Minimum) Then
                        nUpDowIndMin.Value = nUpDowIndMin.Minimum
                    Else
                        nUpDowIndMin.Value = sngValor
                    End If
                Else
                    If (sObjBussinesXM101.GetIndMin(fintCanal) And 32768) = 32768 Then
                        nUpDowIndMin.Value = -1 * (65536 - sObjBussinesXM101.GetIndMin(fintCanal))
                    Else
                        nUpDowIndMin.Value = sObjBussinesXM101.GetIndMin(fintCanal)
                    End If
                End If
                nUpDowIndMin.DecimalPlaces = intdecimalcasas
            End If
            ' When Alterar is True, the indication boxes, decimal point and offset are all
            ' editable. Otherwise only the offset can remain editable, and it is disabled for
            ' types 14 and 15.
            If rsTable.Fields("Alterar").Value = True Then
                nUpDowIndMin.Enabled = True
                nUpDowIndMax.Enabled = True
                cmbPontoDecimal.Enabled = True
                nUpDowOffSet.Enabled = True
            Else
                nUpDowIndMin.Enabled = False
                nUpDowIndMax.Enabled = False
                cmbPontoDecimal.Enabled = False
                'Caso caixa selecionado seja Desabilitado
                '==========================================================
                If (rsTable.Fields("TipoSensor").Value = 14 Or rsTable.Fields("TipoSensor").Value = 15) Then
                    nUpDowOffSet.Enabled = False
                Else
                    nUpDowOffSet.Enabled = True
                End If
                '==========================================================
            End If
            ' Type 15 disables both alarm groups; every other type enables them.
            If rsTable.Fields("TipoSensor").Value = 15 Then
                gbAlarme1.Enabled = False
                gbAlarme2.Enabled = False
            Else
                gbAlarme1.Enabled = True
                gbAlarme2.Enabled = True
            End If
        Else
            MsgBox(GetStrings(224 + gintLanguage), MsgBoxStyle.Critical)
        End If
        ' The recordset is closed on both paths, whether or not a row matched.
        rsTable.Close()
    End Sub
    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Rescales the offset, indication, hysteresis and set point boxes when the decimal point
    ''' changes. IndMax and IndMin from the Equip_Detail row are divided by 10 per decimal place. A
    ''' null in either field leaves every control as it is; when no row matches, both limits stay 0
    ''' and every range collapses to 0..0.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim intIndex As Integer = 0
        Dim intIndice As Integer = 0
        Dim Rst As DAO.Recordset
        Dim Isincremento As Single
        Dim strSQL As String = ""
        Dim intIndMax As Integer = 0
        Dim intIndMin As Integer = 0
        Dim intDivisor As Integer = 0
        Dim pontoDecimal As Integer = 0
        Dim intCont As Integer
        Dim nomeEquip As String = ""
        Dim intTipoSensor As Integer

        Call Sub_GetIDandNomeEqui(intCont, nomeEquip)

        intTipoSensor = cmbTipoSensor.SelectedIndex

        strSQL = "SELECT * FROM Equip_Detail WHERE Index = " & intCont & " AND TipoSensor = " & intTipoSensor & ";"

        ' Uses the same DAO connection and query key as Sub_HabilitaIndMinEIndMax, so both
        ' handlers see the same Equip_Detail row.
        Rst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not Rst.EOF Then
            If IsDBNull(Rst.Fields("IndMax").Value) Then
                Rst.Close()
                Exit Sub
            Else
                intIndMax = Rst.Fields("IndMax").Value
            End If
            If IsDBNull(Rst.Fields("IndMin").Value) Then
                Rst.Close()
                Exit Sub
            Else
                intIndMin = Rst.Fields("IndMin").Value
            End If

        End If


        Rst.Close()

        ' intIndMax is an Integer, so the quotient is rounded: IndMax 30000 with 2 decimals gives
        ' 300, and 1005 with 2 decimals gives 10. The increment is one unit of the last shown
        ' digit, for example 0.01 with 2 decimals.
        Select Case cmbPontoDecimal.SelectedIndex
            Case 0 'unidade
                intDivisor = 1
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                Isincremento = 1 / intDivisor
                pontoDecimal = 0
            Case 1 'decimal
                intDivisor = 10
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                Isincremento = 1 / intDivisor
                pontoDecimal = 1
            Case 2 'centesimal
                intDivisor = 100
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                Isincremento = 1 / intDivisor
                pontoDecimal = 2
            Case 3 'milesimal
                intDivisor = 1000
                intIndMax = intIndMax / intDivisor
                intIndMin = intIndMin / intDivisor
                Isincremento = 1 / intDivisor
                pontoDecimal = 3
            Case Else 'all others to avoid problem
        End Select
        ' An out-of-range value is replaced before the new limits are applied: the offset goes to
        ' 0, the maximum indication to the new maximum, and the minimum indication also to the new
        ' maximum.
        If (nUpDowOffSet.Value > intIndMax) Or (nUpDowOffSet.Value < intIndMin) Then
            nUpDowOffSet.Value = 0
        End If
        nUpDowOffSet.Maximum = intIndMax
        nUpDowOffSet.Minimum = intIndMin
        nUpDowOffSet.Increment = Isincremento
        nUpDowOffSet.DecimalPlaces = pontoDecimal

        'ATUALIZA UP DOWNS
        If (nUpDowIndMax.Value > intIndMax) Or (nUpDowIndMax.Value < intIndMin) Then
            nUpDowIndMax.Value = intIndMax
        End If
        nUpDowIndMax.Maximum = intIndMax
        nUpDowIndMax.Minimum = intIndMin
        nUpDowIndMax.Increment = Isincremento
        nUpDowIndMax.DecimalPlaces = pontoDecimal

        If (nUpDowIndMin.Value > intIndMax) Or (nUpDowIndMin.Value < intIndMin) Then
            nUpDowIndMin.Value = intIndMax
        End If
        nUpDowIndMin.Maximum = intIndMax
        nUpDowIndMin.Minimum = intIndMin
        nUpDowIndMin.Increment = Isincremento
        nUpDowIndMin.DecimalPlaces = pontoDecimal


        ' Runs for indexes 1 and 2. Hysteresis uses the same limits as the indication boxes, and
        ' an out-of-range value is set to the maximum. Set points are instead limited to the
        ' current values of the indication boxes, and an out-of-range set point drops to the
        ' minimum indication value.
        intIndice = 1
        Do While intIndice < 3
            'nUpDowHisterese
            If (fUpDowHisterese(intIndice).Value > intIndMax) Or (fUpDowHisterese(intIndice).Value < intIndMin) Then
                fUpDowHisterese(intIndice).Value = intIndMax
            End If
            fUpDowHisterese(intIndice).Maximum = intIndMax
            fUpDowHisterese(intIndice).Minimum = intIndMin
            fUpDowHisterese(intIndice).Increment = Isincremento
            fUpDowHisterese(intIndice).DecimalPlaces = pontoDecimal

            'nUpDowSetPoint
            fUpDowSetPoint(intIndice).Maximum = nUpDowIndMax.Value
            fUpDowSetPoint(intIndice).Minimum = nUpDowIndMin.Value
            fUpDowSetPoint(intIndice).Increment = Isincremento
            fUpDowSetPoint(intIndice).DecimalPlaces = pontoDecimal
            If ((fUpDowSetPoint(intIndice).Value > nUpDowIndMax.Value) Or (fUpDowSetPoint(intIndice).Value < nUpDowIndMin.Value)) Then
                fUpDowSetPoint(intIndice).Value = nUpDowIndMin.Value
            End If

            intIndice = intIndice + 1
        Loop


        ' The main form is told of a change only when the selection differs from the stored
        ' decimal setting (PD01) and a file is open or saved.
        strSQL = "SELECT * FROM [" & nomeEquip & "_Config] WHERE Mnemonico = 'PD01' ;"
        If cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico") Then
            If ((gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved)) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps both set points between the two indication values, whichever of them is larger.
    ''' Example: a maximum of 50 and a minimum of 100 give set point limits of 50..100.
    ''' NumericUpDown pulls a set point that falls outside the new limits back onto the nearest
    ''' limit.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMax.ValueChanged
        'Descrição:
        'Limita o valor maximo no SetPoint - minimo e maximo, de acordo com indicação maxima
        'Parametros:
        ' Sender - Account that generate this subrotine
        ' e - Generic parameters from evente
        'Valor de retorno:
        ' Nenhum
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
    ''' Applies the same rule when the minimum changes, so editing either indication box yields the
    ''' same set point limits.
    ''' </summary>
    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDowIndMin.ValueChanged
        'Descrição:
        'Limita o valor maximo no SetPoint - minimo e maximo, de acordo com indicação minima
        'Parametros:
        ' Sender - Account that generate this subrotine
        ' e - Generic parameters from evente
        'Valor de retorno:
        ' Nenhum
        If nUpDowIndMin.Value > nUpDowIndMax.Value Then
            nUpDowSetPoint1.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMax.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMin.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMin.Value
        Else
            nUpDowSetPoint1.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint2.Minimum = nUpDowIndMin.Value
            nUpDowSetPoint1.Maximum = nUpDowIndMax.Value
            nUpDowSetPoint2.Maximum = nUpDowIndMax.Value
        End If

    End Sub


    Private Sub cmbAlarme1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged
    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = ""
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged
    End Sub


    Private Sub tabRetrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabRetrans.Click
    End Sub

    ''' <summary>
    ''' Range 2 ("Desabilitado") disables the reference combo and both scale boxes; otherwise the
    ''' scale boxes are enabled only for reference index 1. A change is flagged only while this
    ''' combo has focus, so values assigned in code do not count as edits. The whole TR01 value is
    ''' mapped only for 0 to 3, each to a range and reference pair; any other value compares against
    ''' range 0 and reference 0.
    ''' </summary>
    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixaS1.SelectedIndexChanged
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0
        Dim intCont As Integer = 0
        Dim strSQL As String = ""
        Dim intValue As Integer


        ' strSQL first receives the equipment name and is then reused for the query text.
        Call Sub_GetIDandNomeEqui(intCont, strSQL)
        strSQL = "SELECT * FROM [" & strSQL & "_Config] WHERE Mnemonico = 'TR01' ;"

        intValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRFaixaS1.SelectedIndex = 2 Then
            cmbTRReferenciaS1.Enabled = False
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
        Else
            cmbTRReferenciaS1.Enabled = True
            If cmbTRReferenciaS1.SelectedIndex = 1 Then
                nUpDwnLHighS1.Enabled = True
                nUpDwnLLowS1.Enabled = True
            Else
                nUpDwnLHighS1.Enabled = False
                nUpDwnLLowS1.Enabled = False
            End If
        End If

        If cmbTRFaixaS1.Focused Then

            If intValue = 0 Then
                intFaixaR = 0
                intRefR = 0
            ElseIf intValue = 1 Then
                intFaixaR = 0
                intRefR = 1
            ElseIf intValue = 2 Then
                intFaixaR = 1
                intRefR = 0
            ElseIf intValue = 3 Then
                intFaixaR = 1
                intRefR = 1
            End If

            ' The flag is raised only when the selection differs from the stored pair and a file
            ' is open or saved.
            If (cmbTRFaixaS1.SelectedIndex <> intFaixaR) Or (cmbTRReferenciaS1.SelectedIndex <> intRefR) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reference index 1 makes both output 1 scale boxes editable. The change check uses the same
    ''' focus rule and TR01 mapping as cmbTRFaixa_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferenciaS1.SelectedIndexChanged
        Dim Cont As Integer = 0
        Dim strSQL As String = ""
        Dim intValue As Integer
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0

        If cmbTRReferenciaS1.SelectedIndex = 1 Then
            nUpDwnLHighS1.Enabled = True
            nUpDwnLLowS1.Enabled = True
        Else
            nUpDwnLHighS1.Enabled = False
            nUpDwnLLowS1.Enabled = False
        End If

        'Find combobox TR index 
        Call Sub_GetIDandNomeEqui(Cont, strSQL)
        strSQL = "SELECT * FROM [" & strSQL & "_Config] WHERE Mnemonico = 'TR01' ;"


        intValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRReferenciaS1.Focused Then

            If intValue = 0 Then
                intFaixaR = 0
                intRefR = 0
            ElseIf intValue = 1 Then
                intFaixaR = 0
                intRefR = 1
            ElseIf intValue = 2 Then
                intFaixaR = 1
                intRefR = 0
            ElseIf intValue = 3 Then
                intFaixaR = 1
                intRefR = 1
            End If

            If (cmbTRFaixaS1.SelectedIndex <> intFaixaR) Or (cmbTRReferenciaS1.SelectedIndex <> intRefR) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub frmXM101_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    ''' <summary>
    ''' Output 2 counterpart of cmbTRFaixa_SelectedIndexChanged. It compares the output 2 combos
    ''' against the same whole TR01 value with the same 0 to 3 mapping.
    ''' </summary>
    Private Sub cmbTRFaixaS2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixaS2.SelectedIndexChanged
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0
        Dim intCont As Integer = 0
        Dim strSQL As String = ""
        Dim intValue As Integer

        Call Sub_GetIDandNomeEqui(intCont, strSQL)
        strSQL = "SELECT * FROM [" & strSQL & "_Config] WHERE Mnemonico = 'TR01' ;"
        intValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRFaixaS2.SelectedIndex = 2 Then
            cmbTRReferenciaS2.Enabled = False
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False
        Else
            cmbTRReferenciaS2.Enabled = True
            If cmbTRReferenciaS2.SelectedIndex = 1 Then
                nUpDwnLHighS2.Enabled = True
                nUpDwnLLowS2.Enabled = True
            Else
                nUpDwnLHighS2.Enabled = False
                nUpDwnLLowS2.Enabled = False
            End If
        End If

        If cmbTRFaixaS2.Focused Then
            If intValue = 0 Then
                intFaixaR = 0
                intRefR = 0
            ElseIf intValue = 1 Then
                intFaixaR = 0
                intRefR = 1
            ElseIf intValue = 2 Then
                intFaixaR = 1
                intRefR = 0
            ElseIf intValue = 3 Then
                intFaixaR = 1
                intRefR = 1
            End If

            If (cmbTRFaixaS2.SelectedIndex <> intFaixaR) Or (cmbTRReferenciaS2.SelectedIndex <> intRefR) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Output 2 counterpart of cmbTRReferencia_SelectedIndexChanged, with the same focus rule and
    ''' the same TR01 comparison.
    ''' </summary>
    Private Sub cmbTRReferenciaS2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRReferenciaS2.SelectedIndexChanged
        Dim Cont As Integer = 0
        Dim strSQL As String = ""
        Dim intValue As Integer
        Dim intFaixaR As Integer = 0
        Dim intRefR As Integer = 0

        If cmbTRReferenciaS2.SelectedIndex = 1 Then
            nUpDwnLHighS2.Enabled = True
            nUpDwnLLowS2.Enabled = True
        Else
            nUpDwnLHighS2.Enabled = False
            nUpDwnLLowS2.Enabled = False
        End If
        'Find combobox TR index 
        Call Sub_GetIDandNomeEqui(Cont, strSQL)
        strSQL = "SELECT * FROM [" & strSQL & "_Config] WHERE Mnemonico = 'TR01' ;"
        intValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

        If cmbTRReferenciaS2.Focused Then
            If intValue = 0 Then
                intFaixaR = 0
                intRefR = 0
            ElseIf intValue = 1 Then
                intFaixaR = 0
                intRefR = 1
            ElseIf intValue = 2 Then
                intFaixaR = 1
                intRefR = 0
            ElseIf intValue = 3 Then
                intFaixaR = 1
                intRefR = 1
            End If

            If (cmbTRFaixaS2.SelectedIndex <> intFaixaR) Or (cmbTRReferenciaS2.SelectedIndex <> intRefR) Then
                If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If
    End Sub

    Private Sub nUpDwnLHighS1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHighS1.ValueChanged

    End Sub

    Private Sub dgViewSaida_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgViewSaida.DataError
    End Sub

    Public Sub dgViewSaida_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewSaida.Validated
    End Sub
End Class
