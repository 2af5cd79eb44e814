' Loads the XM112 configuration form. Sub_InicializaXM112 fills its lists and combo boxes from the
' working and constant Access databases. SubUpdateCtrlRetrans then sets the retransmission
' controls from values stored in the equipment's _Config table. The initializer has to run first,
' because the update routine selects combo indexes 0 and 1, which only exist once the lists are
' filled. Both routines call Sub_GetIDandNomeEqui to get an equipment index and table prefix, and
' both handle a second retransmission channel only when their equipment index is 25.
Option Strict Off
Option Explicit On
Imports SellaTra.mod_General
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form

#Region "Rotinas"

#Region "ROTINA: SubUpdateCtrl()"

#Region "Descrição"
    'ROTINA:    SubUpdateCtrlRetrans()
    'OBJETIVO:  ASSOCIAR AS CONFIGURAÇÕES PADRÕES EXISTENTES NO BANCO AOS RESPECTIVOS CONTROLES DO FORMULÁRIO;
    'PARÂMETROS DE ENTRADA: *Nenhum.
    'PARÂMETROS DE SAÍDA:  *Nenhum.
    'NOMENCLATURA DOS SUBPROCEDIMENTOS: Sub_ ==> SUBROTINA / Subnt_ ==> SUBROTINA "Ajusta Contraste" (Restalda Pelo Tratamento na Label)
    'NOMENCLATURA DAS FUNÇÕES: Fun_ ==> FUNÇÃO / Funjr_ ==> FUNÇÃO "Salto Remoto" / FunBln_ ==> FUNÇÃO "Booleana"
    'REPRESENTANTE ACESSO A BAIXO Nível DO BANCO: São os prefixos "MDBFuint_"/"MODbFunBln_"/"MODbFunSng_" utilizados nas chamadas das funções de baixo NÍVEL.
    ' Obs.: As Funções de baixo NÍVEL são padrões que NÃO necessitam de ALTERAÇÃO, contudo é necessário ter-se conhecimento delas, a mesma encontra-se 
    ' declarada tanto no "Mod_General"/"Mod_DataBase".

#End Region

#Region "Código"

    ''' <summary>
    ''' Reads each retransmission parameter by its mnemonic from Trab.mdb and writes it to the
    ''' matching control, one block per parameter. Any exception ends the routine with no message,
    ''' so controls after the failing one keep their previous values. One source of such an
    ''' exception is a NumericUpDown value outside the control's Minimum and Maximum.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()

        ' Most of these integers only hold the value clamped to 65535 so its sign bit can be
        ' tested. The bit test is their only use, and the controls themselves receive the Single
        ' read from the database.
        Dim valBancoRetrans0x12, eqIndice, valBancosngSpan, valBancosngZero, valBancoRetrans0x146A, valBancoRetrans0x146C, valBancoRetrans0x144A, valBancoRetrans0x144C As Integer
        Dim valBancosng As Single
        Dim strIdEquipamento, strIdConfig As String
        Dim valBancoRetrans0x14C4, valBancoRetrans0x14AA, valBancoRetrans0x14AC, valBancoRetrans0x14C6, valBancoRetrans0x14C8 As Integer
        Try

            ' Resetting both outputs before the call means an equipment with no match keeps index
            ' 0 and an empty prefix, so the second-channel block below is skipped.
            eqIndice = 0
            strIdEquipamento = ""
            ' After this call the routine uses strIdEquipamento to build every table name and
            ' eqIndice to decide whether channel 2 is loaded.
            Call Sub_GetIDandNomeEqui(eqIndice, strIdEquipamento)

            '================================================================================
            'RETRANSMISSAO 1 : FAIXA E REFERENCIA
            '================================================================================
            strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTTYP1' ;"
            ' The query selects the row whose Mnemonico matches, and "Mnemonico" is passed as the
            ' column name. The same helper, database and column are used for every parameter
            ' below.
            valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
            ' A result of -1 is treated as no stored value, and the controls are left as they
            ' were.
            If valBancosng <> -1 Then
                ' The stored type packs two choices: range index = value \ 2 and reference index =
                ' value Mod 2. For example, 2 selects range 1 with reference 0, and 3 selects both
                ' at index 1. Any other value changes nothing.
                If valBancosng = 0 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf valBancosng = 1 Then
                    cmbTRFaixa1.SelectedIndex = 0
                    cmbTRReferencia1.SelectedIndex = 1
                ElseIf valBancosng = 2 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 0
                ElseIf valBancosng = 3 Then
                    cmbTRFaixa1.SelectedIndex = 1
                    cmbTRReferencia1.SelectedIndex = 1
                End If
            End If

            'LIMITE SUPERIOR 1
            valBancoRetrans0x146A = 0
            strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTMAX1' ;"
            ' The upper limit is stored as an unsigned 16-bit word and shown as a signed number in
            ' the NumericUpDown.
            valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
            If valBancosng <> -1 Then
                ' The clamp only limits the integer used for the sign-bit test below.
                If valBancosng > 65535 Then
                    valBancoRetrans0x146A = 65535
                Else
                    valBancoRetrans0x146A = CInt(valBancosng)
                End If
                ' If bit 32768 is set, the word is read as two's complement. For example, a stored
                ' 65526 becomes -(65536 - 65526) = -10, while 100 is shown as 100.
                If (valBancoRetrans0x146A And 32768) = 32768 Then
                    nUpDwnLHigh1.Value = -1 * (65536 - valBancosng)
                Else
                    nUpDwnLHigh1.Value = valBancosng
                End If
            End If

            'LIMITE INFERIOR 1
            valBancoRetrans0x146C = 0
            ' Same unsigned-to-signed conversion as the upper limit, applied to the lower limit of
            ' channel 1.
            With nUpDwnLLow1
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTMIN1' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancoRetrans0x146C = 65535
                    Else
                        valBancoRetrans0x146C = CInt(valBancosng)
                    End If
                    If (valBancoRetrans0x146C And 32768) = 32768 Then
                        .Value = -1 * (65536 - valBancosng)
                    Else
                        .Value = valBancosng
                    End If
                End If
            End With

            'VALOR SEGURO 1 (LOW)
            valBancoRetrans0x144A = 0
            ' Low safe value for channel 1, converted the same way: a stored 65535 is shown as -1.
            With nUpDwnVSeg1Low
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR1V_LO' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancoRetrans0x144A = 65535
                    Else
                        valBancoRetrans0x144A = CInt(valBancosng)
                    End If
                    If (valBancoRetrans0x144A And 32768) = 32768 Then
                        .Value = -1 * (65536 - valBancosng)
                    Else
                        .Value = valBancosng
                    End If
                End If
            End With

            'VALOR SEGURO 1 (HIGH)
            valBancoRetrans0x144C = 0
            ' High safe value for channel 1. The clamped integer is held in the same variable as
            ' the low block, which is harmless because it is reassigned before each test.
            With nUpDwnVSeg1High
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR1V_HI' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancoRetrans0x144A = 65535
                    Else
                        valBancoRetrans0x144A = CInt(valBancosng)
                    End If
                    If (valBancoRetrans0x144A And 32768) = 32768 Then
                        .Value = -1 * (65536 - valBancosng)
                    Else
                        .Value = valBancosng
                    End If
                End If
            End With

            'HABILITA VALOR SEGURO 1
            valBancoRetrans0x12 = 0
            ' The enable flag is a plain 0/1 value with no sign conversion.
            With chkHabVS1
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR1SEL' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                ' Only exactly 1 checks the box. Any other stored value except -1, such as 2,
                ' clears it.
                If valBancosng <> -1 Then
                    If valBancosng = 1 Then
                        .Checked = True
                    Else
                        .Checked = False
                    End If
                End If
            End With

            'AJUSTE DE ZERO 1
            valBancosngZero = 0
            ' Zero adjustment for channel 1, decoded from its 16-bit form so that negative offsets
            ' appear as negative numbers.
            With nUpDwnZero1
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'OUTZRADJ1' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancosngZero = 65535
                    Else
                        valBancosngZero = CInt(valBancosng)
                    End If
                    If (valBancosngZero And 32768) = 32768 Then
                        .Value = -1 * (65536 - valBancosng)
                    Else
                        .Value = valBancosng
                    End If
                End If
            End With

            'AJUSTE DE SPAN 1
            valBancosngSpan = 0
            ' Span adjustment for channel 1, decoded the same way as the zero adjustment.
            With nUpDwnSpan1
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'OUTSPADJ1' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancosngSpan = 65535
                    Else
                        valBancosngSpan = CInt(valBancosng)
                    End If
                    If (valBancosngSpan And 32768) = 32768 Then
                        .Value = -1 * (65536 - valBancosng)
                    Else
                        .Value = valBancosng
                    End If
                End If
            End With

            '================================================================================
            'RETRANSMISSAO 2 (MULTISENSOR)
            '================================================================================
            If eqIndice = 25 Then
                ' This block repeats the channel 1 sequence with the channel 2 mnemonics and
                ' controls. It runs only when Sub_GetIDandNomeEqui returned index 25, the same
                ' index for which Sub_InicializaXM112 fills and shows the channel 2 combos.
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTTYP2' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng = 0 Then
                        cmbTRFaixa2.SelectedIndex = 0
                        cmbTRReferencia2.SelectedIndex = 0
                    ElseIf valBancosng = 1 Then
                        cmbTRFaixa2.SelectedIndex = 0
                        cmbTRReferencia2.SelectedIndex = 1
                    ElseIf valBancosng = 2 Then
                        cmbTRFaixa2.SelectedIndex = 1
                        cmbTRReferencia2.SelectedIndex = 0
                    ElseIf valBancosng = 3 Then
                        cmbTRFaixa2.SelectedIndex = 1
                        cmbTRReferencia2.SelectedIndex = 1
                    End If
                End If

                'LIMITE SUPERIOR 2
                valBancoRetrans0x14AA = 0
                strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTMAX2' ;"
                valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                If valBancosng <> -1 Then
                    If valBancosng > 65535 Then
                        valBancoRetrans0x14AA = 65535
                    Else
                        valBancoRetrans0x14AA = CInt(valBancosng)
                    End If
                    If (valBancoRetrans0x14AA And 32768) = 32768 Then
                        nUpDwnLHigh2.Value = -1 * (65536 - valBancosng)
                    Else
                        nUpDwnLHigh2.Value = valBancosng
                    End If
                End If

                'LIMITE INFERIOR 2
                valBancoRetrans0x14AC = 0
                With nUpDwnLLow2
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'RTMIN2' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng > 65535 Then
                            valBancoRetrans0x14AC = 65535
                        Else
                            valBancoRetrans0x14AC = CInt(valBancosng)
                        End If
                        If (valBancoRetrans0x14AC And 32768) = 32768 Then
                            .Value = -1 * (65536 - valBancosng)
                        Else
                            .Value = valBancosng
                        End If
                    End If
                End With

                'VALOR SEGURO 2 (LOW)
                valBancoRetrans0x14C6 = 0
                With nUpDwnVSeg2Low
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR2V_LO' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng > 65535 Then
                            valBancoRetrans0x144A = 65535
                        Else
                            valBancoRetrans0x144A = CInt(valBancosng)
                        End If
                        If (valBancoRetrans0x144A And 32768) = 32768 Then
                            .Value = -1 * (65536 - valBancosng)
                        Else
                            .Value = valBancosng
                        End If
                    End If
                End With

                'VALOR SEGURO 2 (HIGH)
                valBancoRetrans0x14C8 = 0
                With nUpDwnVSeg2High
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR2V_HI' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng > 65535 Then
                            valBancoRetrans0x144A = 65535
                        Else
                            valBancoRetrans0x144A = CInt(valBancosng)
                        End If
                        If (valBancoRetrans0x144A And 32768) = 32768 Then
                            .Value = -1 * (65536 - valBancosng)
                        Else
                            .Value = valBancosng
                        End If
                    End If
                End With

                'HABILITA VALOR SEGURO 2
                valBancoRetrans0x14C4 = 0
                With chkHabVS2
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'BUR2SEL' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng = 1 Then
                            .Checked = True
                        Else
                            .Checked = False
                        End If
                    End If
                End With

                'AJUSTE DE ZERO 2
                valBancosngZero = 0
                With nUpDwnZero2
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'OUTZRADJ2' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng > 65535 Then
                            valBancosngZero = 65535
                        Else
                            valBancosngZero = CInt(valBancosng)
                        End If
                        If (valBancosngZero And 32768) = 32768 Then
                            .Value = -1 * (65536 - valBancosng)
                        Else
                            .Value = valBancosng
                        End If
                    End If
                End With

                'AJUSTE DE SPAN 2
                valBancosngSpan = 0
                With nUpDwnSpan2
                    strIdConfig = "SELECT * FROM [" & strIdEquipamento & "_Config] WHERE Mnemonico = 'OUTSPADJ2' ;"
                    valBancosng = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strIdConfig, "Mnemonico")
                    If valBancosng <> -1 Then
                        If valBancosng > 65535 Then
                            valBancosngSpan = 65535
                        Else
                            valBancosngSpan = CInt(valBancosng)
                        End If
                        If (valBancosngSpan And 32768) = 32768 Then
                            .Value = -1 * (65536 - valBancosng)
                        Else
                            .Value = valBancosng
                        End If
                    End If
                End With
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#Region "Rotina: Sub_InicializaXM112()"

#Region "Descrição"
    'ROTINA:                                Sub_InicializaXM112()
    'OBJETIVO: MARCAR OS CHECKBOX/COMBOBOX/TEXTBOX/NUMERIC UP DOWN COM AS CONFIGURAÇÕES PADRÕES;
    'PARÂMETROS DE ENTRADA:          *Nenhum.
    'PARÂMETROS DE SAÍDA:                *Nenhum.
#End Region

    ''' <summary>
    ''' Prepares the form's lists in a fixed order. The first step reads the equipment row from
    ''' Trab.mdb. The same connection is then reopened on Constante.mdb to read sensors, decimal
    ''' formats and alarm conditions. The firmware version can remove alarm choices, and the
    ''' retransmission combos are built last. Errors are shown in a message box, and the Finally
    ''' block closes whatever was opened.
    ''' </summary>
    Public Sub Sub_InicializaXM112()

#Region "DECLARAÇÃO DE VARIÁVEIS"

        Dim adoDBComset As OleDb.OleDbCommand
        Dim adoDBConnset As OleDb.OleDbConnection
        Dim adoDBReader As OleDb.OleDbDataReader
        Dim adoDBReaderCaption As OleDb.OleDbDataReader
        Dim adoDBReaderPonto As OleDb.OleDbDataReader
        Dim adoDBReaderSens As OleDb.OleDbDataReader
        Dim enumConnectionState As ConnectionState
        Dim eqIndice As Integer
        Dim strEquipPB As String
        Dim strIdEquipamento As String
        Dim strConfig As String
        Dim strCaption As String
        Dim strTitle As String
        Dim strIdConfig As String

#End Region

#Region "ROTINA DE INICIALIZAÇÃO"

#Region "Tratamento de Erro"
        ' The catch shows the error and continues, so the menu adjustments after End Try run even
        ' when loading fails partway.
        Try
#End Region

#Region "SQL"

            ' The text from GetStrings becomes a column-name suffix further down, so the alarm
            ' conditions are read in the current language.
            strTitle = GetStrings(392 + gintLanguage)
            strIdConfig = Nothing
            '=================================
            'ABERTURA DA TABELA : EQUIPAMENTO
            '=================================
            adoDBConnset = New OleDb.OleDbConnection  'GERA O CAMINHO PARA SE CONECTAR AO BANCO DE DADOS;
            adoDBComset = New OleDb.OleDbCommand
            ' The Jet 4.0 OLE DB provider opens the Access file Trab.mdb under the database
            ' folder.
            adoDBConnset.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            enumConnectionState = adoDBConnset.State 'ESTADO DA CONEXÃO;
            If adoDBConnset.State = ConnectionState.Closed Then adoDBConnset.Open()  'ABRE A CONEXÃO COM O BANCO DE DADOS;
            adoDBComset.Connection = adoDBConnset  'INICIALIZA O COMANDO PARA OPERAR;
            eqIndice = 0
            strIdEquipamento = ""
            ' The index from this call is replaced by the EqId read just below, but
            ' strIdEquipamento is kept and later names the alarm table.
            Call Sub_GetIDandNomeEqui(eqIndice, strIdEquipamento)
            strIdConfig = "SELECT * FROM Equipamento ; "
            adoDBComset.CommandText = strIdConfig
            adoDBReaderCaption = adoDBComset.ExecuteReader
            ' Only the first row of Equipamento is used. If the table is empty, Item throws and
            ' the catch reports the message.
            adoDBReaderCaption.Read()
            ' From here on the EqId in the table decides both the sensor query and whether channel
            ' 2 is built.
            eqIndice = CInt(adoDBReaderCaption.Item("EqId"))
            'VARIAVEL DE NOME DO EQUIPAMENTO 
            strEquipPB = CStr(adoDBReaderCaption.Item("Nome"))
            ' The global equipment label takes the form Nome/V followed by the integer version,
            ' for example a name with Versao 3 gives "Name/V3".
            gstrEquip = CStr(adoDBReaderCaption.Item("Nome") & "/V" & CInt(adoDBReaderCaption.Item("Versao")))
            adoDBReaderCaption.Close()
            ' ADO.NET only allows ConnectionString to be changed while the connection is closed,
            ' so the connection is closed before it is pointed at Constante.mdb.
            adoDBConnset.Close()
            '=========================================
            'ABERTURA DA TABELA : CONSTANTE
            '=========================================
            adoDBConnset.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            ' The state is captured but not used afterwards. The connection is opened only if it
            ' is closed, which is always the case after the Close above.
            enumConnectionState = adoDBConnset.State 'ESTADO DA CONEXÃO;
            If adoDBConnset.State = ConnectionState.Closed Then adoDBConnset.Open()  'ABRE A CONEXÃO COM O BANCO DE DADOS;
            adoDBComset.Connection = adoDBConnset  'INICIALIZA O COMANDO PARA OPERAR;


            'CARREGA MODBUS NAS STRINGS
            strCaption = ""
            ' The Modbus table is named after the equipment name read from Equipamento, not after
            ' strIdEquipamento.
            strCaption = strEquipPB & "_Modbus"
            ' The table is copied from the constant database into the working one only when the
            ' monitoring toolbar button is unchecked and gintOnLineStatus is 0, so existing
            ' working data is left alone while monitoring or online.
            If frmMain._tbToolBar_Monitoracao.Checked = False And gintOnLineStatus = 0 Then
                ModSub_CopiaTabela(strCaption, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strCaption)
            End If
            'LIMPA VARIAVEL 
            strConfig = ""

            ' The sensor list is cleared before it is refilled, so repeated initialization does
            ' not duplicate entries.
            cmbTipoSensor.Items.Clear()

            ' Sensor names for this equipment index are listed in TipoSensor order, so combo
            ' positions follow that column. Rows with a null name are skipped and do not take a
            ' position.
            strIdConfig = "SELECT * FROM [Equip_Detail] WHERE Index = " & eqIndice & " ORDER BY TipoSensor ASC "
            adoDBComset.CommandText = strIdConfig
            adoDBReaderSens = adoDBComset.ExecuteReader
            While adoDBReaderSens.Read()
                ' Skipping null names keeps the combo free of empty entries, but it also shifts
                ' the positions of later items.
                If Not IsDBNull(adoDBReaderSens.Item("NomeSensor")) Then
                    Me.cmbTipoSensor.Items.Add(adoDBReaderSens.Item("NomeSensor"))
                End If
            End While

            adoDBReaderSens.Close()


            'LIMPA COMBO PONTO DECIMAL
            Me.cmbPontoDecimal.Items.Clear()

            'INDEX NOS ITENS DO COMBO BOX PONTO DECIMAL
            strIdConfig = "SELECT * FROM Ponto_Decimal ; "
            ' The decimal point formats come from the constant database in the order the table
            ' returns them. Null formats are skipped.
            adoDBComset.CommandText = strIdConfig
            adoDBReaderPonto = adoDBComset.ExecuteReader
            While adoDBReaderPonto.Read()
                If Not IsDBNull(adoDBReaderPonto.Item("Formato")) Then
                    Me.cmbPontoDecimal.Items.Add(adoDBReaderPonto.Item("Formato"))
                End If
            End While

            adoDBReaderPonto.Close()

            ' Alarm conditions are read in INDEX order from the table named with the equipment
            ' prefix. The code below relies on this order when it removes items by position.
            strIdConfig = "SELECT * FROM " & "[" & strIdEquipamento & "_CAlarme]" & " ORDER BY [INDEX] ASC ; "
            adoDBComset.CommandText = strIdConfig
            Me.fcmbCondAlarme(1).Items.Clear()
            adoDBReader = adoDBComset.ExecuteReader

            'CARREGA CONDICAO DE ALARME 
            While adoDBReader.Read()
                ' The column read is CondAlarme followed by the language suffix from strTitle, so
                ' one table holds the text for every language.
                If Not IsDBNull(adoDBReader.Item("CondAlarme" & strTitle)) Then
                    Me.fcmbCondAlarme(1).Items.Add(adoDBReader.Item("CondAlarme" & strTitle))
                End If
            End While

            ' This is a bitwise And of the status and the online constant. Under Option Strict
            ' Off, any nonzero result counts as True, so the firmware check runs only when that
            ' bit is set.
            If (gintOnLineStatus And gcstOnlineState) Then
                Dim firmwareVersion As Integer = 0
                Dim firmwareRevision As Integer = 0
                Dim firmwareBuild As Integer = 0
                Call FunGetFirmwareVersion(firmwareVersion, firmwareRevision, firmwareBuild)

                ' The condition is true for firmware older than 1.2. For example, 1.1.x loses the
                ' entries below, while 1.2.0, 1.3.x and 2.x keep them, because the build only
                ' needs to be non-negative.
                If Not (
                   firmwareVersion > 1 Or
                   (firmwareVersion = 1 And firmwareRevision > 2) Or
                   (firmwareVersion = 1 And firmwareRevision = 2 And firmwareBuild >= 0)) Then

                    ' The items are removed from the highest index down, so each removal does not
                    ' shift the ones still to go. The list must hold at least seven items, or
                    ' RemoveAt throws and the catch reports it.
                    Me.fcmbCondAlarme(1).Items.RemoveAt(6)
                    Me.fcmbCondAlarme(1).Items.RemoveAt(5)
                    Me.fcmbCondAlarme(1).Items.RemoveAt(4)
                    ' For older firmware the relay option is also unchecked and its group hidden,
                    ' along with the three alarm conditions removed above.
                    Me.configRele.CheckState = CheckState.Unchecked
                    Me.gbConfigRele.Visible = False
                End If
            End If

            adoDBReader.Close()


            'MONTA O CAMBOBOX DO BURNOUT
            Me.cmbTipoBurnOut.Items.Add("Off")
            ' The burnout combo receives four fixed entries, which are not translated by
            ' GetStrings.
            Me.cmbTipoBurnOut.Items.Add("Low")
            Me.cmbTipoBurnOut.Items.Add("High")
            Me.cmbTipoBurnOut.Items.Add("Low e High")

            'MONTA OS COMBOBOX DA RETRANSMISSAO 1
            Me.cmbTRFaixa1.Items.Clear()
            ' The order of these two ranges matches the range index that SubUpdateCtrlRetrans
            ' derives from the stored type, where 0 is the first item and 1 the second.
            Me.cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            Me.cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")
            Me.cmbTRReferencia1.Items.Clear()
            Me.cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            Me.cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))
            ' The limit fields for channel 1 start disabled. The two reference strings just added
            ' supply the reference index 0 and 1 used by SubUpdateCtrlRetrans.
            Me.nUpDwnLHigh1.Enabled = False
            Me.nUpDwnLLow1.Enabled = False

            'SE FOR MULTISENSOR OS COMBOBOX DA RETRANSMISSAO 2
            If eqIndice = 25 Then
                ' Channel 2 uses the same ranges and references as channel 1, and its group is
                ' shown only for index 25. The limit fields start disabled, as on channel 1.
                Me.cmbTRFaixa2.Items.Clear()
                Me.cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
                Me.cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")
                Me.cmbTRReferencia2.Items.Clear()
                Me.cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage)) 'SENSOR 1
                Me.cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage)) 'SENSOR 2
                Me.nUpDwnLHigh2.Enabled = False
                Me.nUpDwnLLow2.Enabled = False
                Me.gbTipoRetransmissao2.Visible = True
            End If


            'FECHA A CONEXÃO E DISPOSE AS VARIÁVEIS
            adoDBConnset.Close()
            ' The connection and command are released here on success. The Finally block releases
            ' them again, and also on failure.
            adoDBConnset.Dispose()
            adoDBComset.Dispose()
#End Region

#Region "Tratamento de Erros"
        Catch Exp As Exception
            ' The catch only shows the message. Controls filled before the failure stay filled,
            ' and later lists stay empty.
            MsgBox(Exp.Message)
        Finally
            ' Each reader is closed only if it was created, so a failure early in the Try does not
            ' cause a second error here.
            If adoDBReaderCaption IsNot Nothing Then adoDBReaderCaption.Close()
            If adoDBReaderSens IsNot Nothing Then adoDBReaderSens.Close()
            If adoDBReaderPonto IsNot Nothing Then adoDBReaderPonto.Close()
            If adoDBReader IsNot Nothing Then adoDBReader.Close()
            If adoDBConnset IsNot Nothing Then adoDBConnset.Dispose()
            If adoDBComset IsNot Nothing Then adoDBComset.Dispose()
        End Try
#End Region

#End Region

        ' The two menu and toolbar adjustments on the main form run after the Try block, whether
        ' or not loading succeeded.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub
#End Region
#End Region
End Class
