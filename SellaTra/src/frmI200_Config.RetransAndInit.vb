' Builds and edits the retransmission and alarm-output settings of the I200 configuration form,
' backed by two Access databases, Trab.mdb and Constante.mdb. The constructor links the indexed
' alarm arrays to the form's controls, then calls Sub_InicializaI200. That method fills the
' selection lists from Constante.mdb and from the first Equipamento row, then calls
' Sub_AtualizaGridAlarmeI200, which decodes the packed MA11 byte into the output grid and the
' relay lists. SubUpdateCtrlRetrans loads the TR01, RM01 and RL01 values into the controls, and
' FunblnSaveDBCtrlRetrans writes them back using the same codes and 16-bit encoding.
Imports System.Data.OleDb

'*****************************************************************************
'  Formulario: frmI200_Config
'*****************************************************************************

Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

    Public WithEvents cmbTotCondAl2 As System.Windows.Forms.ComboBox
    Public WithEvents cmbTotCondAl1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The selected index of each relay list equals the two-bit code read from MA11 (bits 4-5 for
    ''' A1, bits 6-7 for A2). Index 0 is disabled, 1 is fixed and 2 is pulsing, so the item order
    ''' added in Sub_InicializaI200 must stay the same.
    ''' </summary>
    Public WithEvents cmbReleTotalizacaoA1 As System.Windows.Forms.ComboBox
    Public WithEvents cmbReleTotalizacaoA2 As System.Windows.Forms.ComboBox

    '=========================================================================
    ' Form Constructors
    '=========================================================================

#Region "Declaration of Controls for the indexed properties"
    ''' <summary>
    ''' Each array is sized 0 to 2 so that alarm numbers 1 and 2 index it directly; slot 0 is never
    ''' assigned and stays Nothing.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox     '2 alarmes
    Private fUpDowHisterese(2) As NumericUpDown     '2 alarmes
    Private fUpDowTEspera(2) As NumericUpDown     '2 alarmes
    Private fUpDowSetPoint(2) As NumericUpDown     '2 alarmes
#End Region

#Region "Variables"
    Private fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1
    Private sObjBussinesI200 As New cls_Business_I200
    Private fblnCameFromAjustaMaxMinLin As Boolean = False
#End Region

#Region "Funcoes e Procedimentos Publicos"

    Private Sub frmI200_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Assigning MdiParent throws ArgumentException unless frmMain is an MDI container.
        MdiParent = frmMain
        frmMain.Show()

        'Declaracao de propriedades indexadas
        fcmbCondAlarme(1) = Me.cmbAlarme1
        fcmbCondAlarme(2) = Me.cmbAlarme2
        fUpDowHisterese(1) = Me.nUpDowHisterese1
        fUpDowHisterese(2) = Me.nUpDowHisterese2
        fUpDowTEspera(1) = Me.nUpDowTEspera1
        fUpDowTEspera(2) = Me.nUpDowTEspera2
        fUpDowSetPoint(1) = Me.nUpDowSetPoint1
        fUpDowSetPoint(2) = Me.nUpDowSetPoint2
        With Me
            ' The indexed arrays must be filled before this call, because Sub_InicializaI200
            ' clears fcmbCondAlarme(1) and (2); a Nothing slot would end in its Catch message.
            Call Sub_InicializaI200()
            Call FunBlnUpdateControlsI200() 'atualiza os controles
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Saves three settings and returns True only if every update reports at least one affected row
    ''' and nothing throws. pintPDecimal is the number of decimals used to round the two limits.
    ''' </summary>
    Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean
        Dim ls_Resp As Boolean
        Dim lintRefer As Single
        Dim lblnError As Boolean

        ls_Resp = True
        lintRefer = 0
        lblnError = False

        Try
            ' For the first two ranges the code is range index * 2 + reference index; for example,
            ' range 1 with reference 0 gives 2. Range 2 gives 4 whatever the reference, and any
            ' combination not listed, such as no selection (-1), leaves the code at 0.
            If Me.cmbTRFaixa.SelectedIndex = 0 And Me.cmbTRReferencia.SelectedIndex = 0 Then
                'FAixa 0-20mA/0-10V selecionada / Referencia =0
                lintRefer = 0
            ElseIf Me.cmbTRFaixa.SelectedIndex = 0 And Me.cmbTRReferencia.SelectedIndex = 1 Then
                'FAixa 0-20mA/0-10V selecionada / Referencia =1
                lintRefer = 1
            ElseIf Me.cmbTRFaixa.SelectedIndex = 1 And Me.cmbTRReferencia.SelectedIndex = 0 Then
                'FAixa 4-20mA/2-10V selecionada / Referencia =0
                lintRefer = 2
            ElseIf Me.cmbTRFaixa.SelectedIndex = 1 And Me.cmbTRReferencia.SelectedIndex = 1 Then
                'FAixa 4-20mA/2-10V selecionada / Referencia =1
                lintRefer = 3
            ElseIf Me.cmbTRFaixa.SelectedIndex = 2 Then
                'FAixa desabilita 
                lintRefer = 4
            End If

            'Grava Tipo Ref.e Faixa de Retransmissao
            If (MDBFunInt_UpdateConfigI200("TR01", lintRefer) <= 0) Then
                ' A failed write is only recorded here, so the RM01 and RL01 writes are still
                ' attempted.
                lblnError = True
            End If

            ' A negative limit is stored as its unsigned 16-bit two's-complement form: -5 becomes
            ' 65536 - 5 = 65531, while 100 stays 100. SubUpdateCtrlRetrans reverses this
            ' conversion.
            lintRefer = Convert.ToSingle(Math.Round(nUpDwnLHigh.Value, pintPDecimal))
            If lintRefer < 0 Then
                lintRefer = 65536 - (lintRefer * -1)
            End If
            If (MDBFunInt_UpdateConfigI200("RM01", lintRefer) <= 0) Then
                lblnError = True
            End If

            lintRefer = Convert.ToSingle(Math.Round(nUpDwnLLow.Value, pintPDecimal))
            If lintRefer < 0 Then
                lintRefer = 65536 - (lintRefer * -1)
            End If
            If (MDBFunInt_UpdateConfigI200("RL01", lintRefer) <= 0) Then
                lblnError = True
            End If

            ' If any of the three writes failed, the function returns False even though the others
            ' may already be stored.
            If lblnError Then
                ls_Resp = False
                ' Exit Function returns the function's implicit value, which is never assigned, so
                ' the caller gets False here too.
                Exit Function
            End If

        Catch ex As Exception
            ' Any exception also yields False. This includes Math.Round rejecting a pintPDecimal
            ' outside 0 to 28.
            ls_Resp = False
        End Try

        Return ls_Resp
    End Function

    ''' <summary>
    ''' Loads the retransmission range, reference and limits from the equipment's
    ''' "&lt;ID&gt;_Config" table in Trab.mdb. It is the reverse of FunblnSaveDBCtrlRetrans.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim lintIndex As Integer = 0
        Dim lintValue As Int32
        Dim lintValueLow As Int32
        Dim lsValue As Single
        Dim lstrIDEquipamento As String = ""
        Dim lstrSQL As String

        ' The equipment ID returned here names the table "<ID>_Config" queried below.
        Mod_Comm.Sub_GetIDandNomeEqui(lintIndex, lstrIDEquipamento)

        ' Both limits are enabled first, so only a stored code 4 leaves them disabled.
        nUpDwnLHigh.Enabled = True
        nUpDwnLLow.Enabled = True

        'Carrega Tipo Ref.e Faixa de Retransmissao
        lstrSQL = "SELECT * FROM [" & lstrIDEquipamento & "_Config] WHERE Mnemonico = 'TR01' ;"
        lsValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        ' A result of -1 is treated as no stored value and leaves the controls as they are.
        If lsValue <> -1 Then
            ' The codes map back to the combo indexes: 0 and 1 are range 0 with reference 0 or 1,
            ' 2 and 3 are range 1, and 4 is range 2.
            If lsValue = 0 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 0
            ElseIf lsValue = 1 Then
                cmbTRFaixa.SelectedIndex = 0
                cmbTRReferencia.SelectedIndex = 1
            ElseIf lsValue = 2 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 0
            ElseIf lsValue = 3 Then
                cmbTRFaixa.SelectedIndex = 1
                cmbTRReferencia.SelectedIndex = 1
            ElseIf lsValue = 4 Then
                cmbTRFaixa.SelectedIndex = 2
                cmbTRReferencia.SelectedIndex = 0
                cmbTRReferencia.Enabled = False
                nUpDwnLHigh.Enabled = False
                nUpDwnLLow.Enabled = False
            End If
        End If

        'Carrega LIMITES SUperior
        lintValue = 0
        lstrSQL = "SELECT * FROM [" & lstrIDEquipamento & "_Config] WHERE Mnemonico = 'RM01' ;"
        lsValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        If lsValue <> -1 Then
            ' The clamp keeps the bit-15 test on a value that fits 16 bits. The conversion below
            ' still uses the unclamped lsValue.
            If lsValue > 65535 Then
                lintValue = 65535
            Else
                lintValue = CType(lsValue, Integer)
            End If

            ' With bit 15 set, the stored word is read as negative: 65531 gives -(65536 - 65531) =
            ' -5.
            If (lintValue And &H8000) = 32768 Then
                ' The result must lie within the control's Minimum and Maximum. Otherwise setting
                ' Value throws, and nothing here catches it.
                nUpDwnLHigh.Value = CType(-1 * (65536 - lsValue), Decimal)
            Else
                nUpDwnLHigh.Value = CType(lsValue, Decimal)
            End If
        End If

        'Carrega LIMITES Inferior
        lintValueLow = 0
        lstrSQL = "SELECT * FROM [" & lstrIDEquipamento & "_Config] WHERE Mnemonico = 'RL01' ;"
        lsValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
        If lsValue <> -1 Then
            If lsValue > 65535 Then
                lintValueLow = 65535
            Else
                lintValueLow = CType(lsValue, Integer)
            End If

            If (lintValueLow And &H8000) = 32768 Then
                nUpDwnLLow.Value = CType(-1 * (65536 - lsValue), Decimal)
            Else
                nUpDwnLLow.Value = CType(lsValue, Decimal)
            End If
        End If

    End Sub

    '-------------------------------------------------------- 
    'Inicializacao do ComboBox das Aba de Configuracao 
    '-------------------------------------------------------- 
    Sub Sub_InicializaI200()
        ' Fills the form's selection lists from Trab.mdb and Constante.mdb, and sets gstrEquip
        ' from the first Equipamento row. Any error shows one message and leaves the remaining
        ' lists unfilled, but the grid load and menu adjustments after the Try still run.
        Dim cmdComm As OleDbCommand
        Dim dbConn As OleDbConnection
        Dim dtReadCmb As OleDbDataReader
        Dim dtReadCmb2 As OleDbDataReader
        Dim dtReadCmb3 As OleDbDataReader
        Dim State As System.Data.ConnectionState

        Dim lintIndex As Integer
        Dim lstrModeloEqui As String
        Dim lstrEquip As String
        Dim lstrIDEquipamento As String
        Dim lstrStrSQL As String
        Dim lstr_Table_Modbus As String
        Dim lstrNomeEquipamento As String

        Try
            ' The returned text is appended to "CondAlarme" to choose the column read from
            ' I200_CAlarme. If that column is missing, the reader throws and the Catch runs.
            lstrNomeEquipamento = Mod_General.GetStrings(392 + gintLanguage)

            lstrStrSQL = Nothing
            dbConn = New OleDbConnection
            cmdComm = New OleDbCommand

            '##################### 
            'Banco de Dados TRAB 
            '##################### 
            ' Definindo o tipo de string de conexao...: 
            ' Note a diferença para o ACCESS 97 
            '##################### 
            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            '##################### 
            'Abrindo a conexão com o banco de dados........: 
            '##################### 
            State = dbConn.State
            If dbConn.State = ConnectionState.Closed Then
                dbConn.Open()
            End If

            ' Associando o objeto de conexão do comando 
            ' ao objeto de conexão do formulário 
            cmdComm.Connection = dbConn

            lintIndex = 0
            lstrIDEquipamento = ""
            Mod_Comm.Sub_GetIDandNomeEqui(lintIndex, lstrIDEquipamento)

            lstrStrSQL = "SELECT * FROM Equipamento ; "

            ' Definindo o comando SQL.....................: 
            cmdComm.CommandText = lstrStrSQL

            '###################################################################### 
            '      Segunda Parte
            '#######################################################################
            ' Executando o comando SQL.....................: 
            dtReadCmb = cmdComm.ExecuteReader()

            ' Posicionando no primeiro registro............: 
            dtReadCmb.Read() 'banco de dados abertos
            ' Only the first Equipamento row is used. If the table is empty, reading the fields
            ' throws and the Catch skips filling every list below.
            lintIndex = CInt(dtReadCmb("EqId"))
            lstrModeloEqui = CStr(dtReadCmb("Nome"))
            ' The global gets the model name, "/V" and the version number, so Nome "A" with Versao
            ' 3 gives "A/V3".
            gstrEquip = CStr(dtReadCmb("Nome") & "/V" & CInt(dtReadCmb("Versao")))
            ' Fechando o resultado obtido via comando....: 
            dtReadCmb.Close()

            ' Fechando a conexao com o banco de dados....: 
            dbConn.Close()

            '##################### 
            'Banco de Dados Constante
            '##################### 
            dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"

            '##################### 
            'Abrindo a conexão com o banco de dados........: 
            '##################### 
            State = dbConn.State
            ' The connection was closed before its ConnectionString was switched to Constante.mdb,
            ' because the string cannot be changed while the connection is open.
            If dbConn.State = ConnectionState.Closed Then
                dbConn.Open()
            End If
            ' Associando o objeto de conexão do comando 
            ' ao objeto de conexão do formulário 
            cmdComm.Connection = dbConn
            lstr_Table_Modbus = ""
            ' The Modbus table name is built from the model name of the first Equipamento row.
            lstr_Table_Modbus = lstrModeloEqui & "_Modbus"

            ' The copy runs only when the monitoring toolbar button is unchecked and
            ' gintOnLineStatus is 0. The same table name is passed as source and destination.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then

                'Copiando as tabelas ini200_Modbus para o banco de dados trab.mdb
                Call ModSub_CopiaTabela(lstr_Table_Modbus, gdbConst, gdbTrab, _
                                        gstrAppPathDB, "Trab.mdb", lstr_Table_Modbus)

            End If

            lstrEquip = ""

            'Modificado pois traz todos transmissores ao inves de somente o atual selecionado
            cmbTipoSensor.Items.Clear()
            ' lintIndex now holds the EqId read above, so only that equipment's sensors are
            ' listed, sorted by TipoSensor. Null names are skipped.
            lstrStrSQL = "SELECT * FROM [Equip_Detail] WHERE Index = " & lintIndex & " ORDER BY TipoSensor ASC "
            cmdComm.CommandText = lstrStrSQL
            dtReadCmb3 = cmdComm.ExecuteReader()
            While dtReadCmb3.Read()
                If Not IsDBNull(dtReadCmb3("NomeSensor")) Then
                    cmbTipoSensor.Items.Add(dtReadCmb3("NomeSensor"))
                End If
            End While
            dtReadCmb3.Close()

            'ComboBox para Ponto Decimal das configuracoes
            cmbPontoDecimal.Items.Clear()
            lstrStrSQL = "SELECT * FROM Ponto_Decimal ; "
            cmdComm.CommandText = lstrStrSQL
            dtReadCmb2 = cmdComm.ExecuteReader()
            While dtReadCmb2.Read()
                If Not IsDBNull(dtReadCmb2("Formato")) Then
                    cmbPontoDecimal.Items.Add(dtReadCmb2("Formato"))
                End If
            End While
            dtReadCmb2.Close()

            lstrStrSQL = "SELECT * FROM I200_CAlarme ; "
            cmdComm.CommandText = lstrStrSQL

            ' Both alarm lists get identical items, so a selected index means the same condition
            ' for either alarm.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            dtReadCmb = cmdComm.ExecuteReader()
            While dtReadCmb.Read()
                If Not IsDBNull(dtReadCmb("CondAlarme" & lstrNomeEquipamento)) Then
                    fcmbCondAlarme(1).Items.Add(dtReadCmb("CondAlarme" & lstrNomeEquipamento))
                    fcmbCondAlarme(2).Items.Add(dtReadCmb("CondAlarme" & lstrNomeEquipamento))
                End If
            End While
            dtReadCmb.Close()

            'ComboBox do Tipo de Retransmissao
            cmbTRFaixa.Items.Clear()
            ' The order of these three items sets the range index that the TR01 code mapping
            ' depends on.
            cmbTRFaixa.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa.Items.Add("4-20 mA/2-10 V")
            cmbTRFaixa.Items.Add("Desabilitado")

            'Tipo Ref.(Local ou Remoto)
            cmbTRReferencia.Items.Clear()
            ' Index 0 or 1 of this list is the reference part of the TR01 code.
            cmbTRReferencia.Items.Add(Mod_General.GetStrings(18 + gintLanguage)) 'Cb lclRemotoA
            cmbTRReferencia.Items.Add(Mod_General.GetStrings(19 + gintLanguage)) 'Cb lclRemotoB

            ' The limits stay disabled until SubUpdateCtrlRetrans enables them for any stored code
            ' other than 4.
            nUpDwnLHigh.Enabled = False
            nUpDwnLLow.Enabled = False

            'Tratamento de Totalizacao 
            cmbTotCondAl1.Items.Add("Valor Mínimo")
            cmbTotCondAl1.Items.Add("Valor Máximo")
            cmbTotCondAl1.Items.Add("Valor Inoperante")

            cmbTotCondAl2.Items.Add("Valor Mínimo")
            cmbTotCondAl2.Items.Add("Valor Máximo")
            cmbTotCondAl2.Items.Add("Valor Inoperante")

            ' The item order must follow the MA11 two-bit codes 0, 1 and 2 that
            ' Sub_AtualizaGridAlarmeI200 turns into selected indexes.
            cmbReleTotalizacaoA1.Items.Add(Mod_General.GetStrings(89 + gintLanguage)) 'Desabilitado Status
            cmbReleTotalizacaoA1.Items.Add(Mod_General.GetStrings(90 + gintLanguage)) 'Fixo
            cmbReleTotalizacaoA1.Items.Add(Mod_General.GetStrings(91 + gintLanguage)) 'Pulsante

            cmbReleTotalizacaoA2.Items.Add(Mod_General.GetStrings(89 + gintLanguage)) 'Desabilitado Status
            cmbReleTotalizacaoA2.Items.Add(Mod_General.GetStrings(90 + gintLanguage)) 'Fixo
            cmbReleTotalizacaoA2.Items.Add(Mod_General.GetStrings(91 + gintLanguage)) 'Pulsante

            ' Fechando a conexao com o banco de dados....: 
            dbConn.Close()
            dbConn.Dispose()
            cmdComm.Dispose()

        Catch ex As Exception
            ' Closes and disposes whatever readers, command and connection were created before the
            ' failure. Execution then continues after the Try.
            If dtReadCmb IsNot Nothing Then dtReadCmb.Close()
            If dtReadCmb2 IsNot Nothing Then dtReadCmb2.Close()
            If dtReadCmb3 IsNot Nothing Then dtReadCmb3.Close()
            If cmdComm IsNot Nothing Then cmdComm.Dispose()
            If dbConn IsNot Nothing Then
                dbConn.Close()
                dbConn.Dispose()
            End If
            MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        End Try

        ' Runs even if the loading above failed. It opens its own connection to Trab.mdb.
        Call Sub_AtualizaGridAlarmeI200()

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, _
                                           frmMain._tbToolBar_Configuracao, Nothing, False, True)


        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, _
                                           Nothing, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Reads the MA11 byte of the equipment's config table and unpacks four two-bit fields: bits
    ''' 0-1 and 2-3 become the output 1 and output 2 texts of one grid row, and bits 4-5 and 6-7
    ''' select the A1 and A2 relay lists. For example, 0x96 (1001 0110) gives output 1 pulsing (2),
    ''' output 2 fixed (1), A1 fixed (1) and A2 pulsing (2).
    ''' </summary>
    Sub Sub_AtualizaGridAlarmeI200()
        Dim cmdComm As OleDbCommand
        Dim dbConn As OleDbConnection
        Dim dtReadCmb As OleDbDataReader
        Dim State As System.Data.ConnectionState
        ' Holds three cells in column order: the alarm label, the output 1 status and the output 2
        ' status.
        Dim lstrLinha(2) As String
        Dim lbytTipoAlarme As Byte
        Dim lintidx As Integer
        Dim lstrStrSQL As String

        Dim lstrItem As String = ""
        Dim lintNumAlarm As Integer = 0
        Dim lintNumInter As Integer = 0
        Dim lstrStaSaida1 As String = ""
        Dim lstrStaSaida2 As String = ""
        Dim lbytStatus As Byte = 0

        Dim lstrIDEquipamento As String = ""

        lintNumInter = 16

        ' From here on, any runtime error jumps to L0 instead of being raised to the caller.
        On Error GoTo L0

        '##################### 
        'Cria o objeto de conexão......................: 
        '##################### 
        dbConn = New OleDbConnection
        '**********************FIM***************************** 

        '##################### 
        'Cria o objeto de comando......................: 
        '##################### 
        cmdComm = New OleDbCommand
        '**********************FIM***************************** 

        '##################### 
        'Define o tipo de conexão......................: 
        '##################### 
        ' Definindo o tipo de string de conexao... 
        ' Note a diferença para o ACCESS 97 
        dbConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
        '*********************************FIM********************************* 

        '##################### 
        'Abrindo a conexão com o banco de dados........: 
        '##################### 
        State = dbConn.State
        If dbConn.State = ConnectionState.Closed Then
            dbConn.Open()
        End If
        '*********************************FIM********************************* 

        ' Associando o objeto de conexão do comando 
        ' ao objeto de conexão do formulário 
        cmdComm.Connection = dbConn

        'Carrega as Informações do Banco de Dados.......: 

        'PADRAO DE ENTRADA/SAIDA

        '****************************************
        '*Status Saida 1 - Status Saida 2        *
        '*    Sout1      *      Sout2            *
        '* 00-Desabilita * 00-Desabilita         *
        '* 01-Fixo       * 01-Fixo               *
        '* 10-Pulsante   * 10-Pulsante           *
        '****************************************

        lintidx = 0
        Mod_Comm.Sub_GetIDandNomeEqui(lintidx, lstrIDEquipamento)
        lstrStrSQL = "SELECT * FROM [" & lstrIDEquipamento & "_Config]" & " WHERE Mnemonico =  'MA11' ;"
        cmdComm.CommandText = lstrStrSQL
        dtReadCmb = cmdComm.ExecuteReader()
        ' The result of Read is ignored. If there is no MA11 row, reading the field raises an
        ' error that goes to L0.
        dtReadCmb.Read()

        ' A null value leaves lbytStatus at 0, so both outputs show as disabled and both relay
        ' lists later select index 0.
        If Not IsDBNull(dtReadCmb("Valor")) Then
            ' A stored value above 255 overflows the Byte conversion and jumps to L0.
            lbytStatus = CType(dtReadCmb("Valor"), Byte)
            lbytTipoAlarme = CType(lbytStatus And &H3, Byte)
            If lbytTipoAlarme = 0 Then
                lstrStaSaida1 = Mod_General.GetStrings(89 + gintLanguage) 'Status Saida 1 - Desabilita
            ElseIf lbytTipoAlarme = 1 Then
                lstrStaSaida1 = Mod_General.GetStrings(90 + gintLanguage) 'Status Saida 1 - Fixo
            ElseIf lbytTipoAlarme = 2 Then
                lstrStaSaida1 = Mod_General.GetStrings(91 + gintLanguage) 'Status Saida 1 - Pulsante
            End If

            ' "/" yields a Double, but the masked value is a multiple of 4, so the quotient is a
            ' whole number from 0 to 3. Code 3 matches no branch and leaves the text empty.
            lbytTipoAlarme = CType((lbytStatus And &HC) / &H4, Byte)
            If lbytTipoAlarme = 0 Then
                lstrStaSaida2 = Mod_General.GetStrings(89 + gintLanguage) 'Status Saida 2 - Desabilita
            ElseIf lbytTipoAlarme = 1 Then
                lstrStaSaida2 = Mod_General.GetStrings(90 + gintLanguage) 'Status Saida 2 - Fixo
            ElseIf lbytTipoAlarme = 2 Then
                lstrStaSaida2 = Mod_General.GetStrings(91 + gintLanguage) 'Status Saida 2 - Pulsante
            End If
        Else
            lstrStaSaida1 = Mod_General.GetStrings(89 + gintLanguage) 'Status Saida 1 - Desabilita
            lstrStaSaida2 = Mod_General.GetStrings(89 + gintLanguage) 'Status Saida 2 - Desabilita
        End If
        ' The counter starts at 0, so the label is always the localized text followed by "1".
        lintNumAlarm = lintNumAlarm + 1
        lstrItem = Mod_General.GetStrings(92 + gintLanguage) & CStr(lintNumAlarm)

        lstrLinha(0) = lstrItem
        lstrLinha(1) = lstrStaSaida1
        lstrLinha(2) = lstrStaSaida2

        ' One row is appended per call, and the grid is not cleared first.
        dgViewSaida.Rows.Add(lstrLinha)

        ' A code of 3 in this field or the next matches no branch and leaves that relay list's
        ' selection unchanged.
        lbytTipoAlarme = CType((lbytStatus And &H30) / &H10, Byte)
        If lbytTipoAlarme = 0 Then
            cmbReleTotalizacaoA1.SelectedIndex = 0
        ElseIf lbytTipoAlarme = 1 Then
            cmbReleTotalizacaoA1.SelectedIndex = 1
        ElseIf lbytTipoAlarme = 2 Then
            cmbReleTotalizacaoA1.SelectedIndex = 2
        End If

        lbytTipoAlarme = CType((lbytStatus And &HC0) / &H40, Byte)
        If lbytTipoAlarme = 0 Then
            cmbReleTotalizacaoA2.SelectedIndex = 0
        ElseIf lbytTipoAlarme = 1 Then
            cmbReleTotalizacaoA2.SelectedIndex = 1
        ElseIf lbytTipoAlarme = 2 Then
            cmbReleTotalizacaoA2.SelectedIndex = 2
        End If

        'Fechando a conexao e liberando os recursos utilizados, fim...: 
        dtReadCmb.Close()
        dbConn.Close()
        dbConn.Dispose()
        cmdComm.Dispose()

        dgViewSaida.Columns(0).ReadOnly = True
        Exit Sub

L0:     'Trata os possíveis erros
        MsgBox("Error unexpected.", MsgBoxStyle.Critical)
        ' State was captured before Open, so on any error after that point it reads Closed and the
        ' connection is closed here.
        If State = ConnectionState.Closed Then
            dbConn.Close()
        End If

    End Sub

End Class
