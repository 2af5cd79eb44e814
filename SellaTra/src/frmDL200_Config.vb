' Edits the stored configuration of one logging rule ("Regra") of the current equipment, which is
' kept as a row in the table named by Sub_GetIDandNomeEqui plus "_Config". When the form loads,
' FunBlnGetBDDadosCanal reads the row for rule 1 into the controls and records the rule in
' fintCanal; when the form closes, FunBlnSalvarBDDadosCanal writes the controls back into that
' same row. While the form is open, the change handlers keep the settings consistent: the Modbus
' address range must be in order, a statistic allows at most 40 registers, the first two read
' functions allow no statistic, the end date/time must not come before the start, and the file
' size estimate is recomputed. Three public flags let the loader set controls without those
' handlers reacting to half-loaded values.
Option Strict Off
Option Explicit On
Friend Class frmDL200_Config
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Rule currently shown. It is set by FunBlnGetBDDadosCanal and used by the save on close and
	''' by the duplicate file name check.
	''' </summary>
	Public fintCanal As Integer = 0
    ''' <summary>
    ''' True while the loader sets the function, statistic and average controls, so that their
    ''' handlers skip the coil/discrete warning and do not reset each other.
    ''' </summary>
    Public fblnFlagCtrlAtualizar As Boolean = False
    ''' <summary>
    ''' True while the four date/time pickers are loaded one by one, so that a mix of the new start
    ''' and the old end does not raise a warning or overwrite a value.
    ''' </summary>
    Public fblnFlagNaoChecarDataHora As Boolean = False
    ''' <summary>
    ''' True while start address, end address and interval are loaded. Without it, loading a start
    ''' of 50 while the end still reads 9 would trigger the reset to 0..9.
    ''' </summary>
    Public fblnFlagNaoChecarRegistros As Boolean = False

	''' <summary>
	''' Runs the designer setup first, then makes this form a child of frmMain and shows frmMain, so
	''' the form opens inside the main window.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Form_Initialize_Renamed()
		Me.MdiParent = frmMain
		frmMain.Show()
	End Sub

    ''' <summary>
    ''' Writes every setting into the existing row whose Regra equals pintCanal. If no such row
    ''' exists, nothing is written and the function still returns True. There is no error handler
    ''' here, so a database error reaches the caller. The loader reads the same fields and encodings
    ''' back.
    ''' </summary>
    Public Function FunBlnSalvarBDDadosCanal(ByVal pintCanal As Short) As Boolean

        FunBlnSalvarBDDadosCanal = False

        Dim lngTableId As Integer = 0
        Dim lvarBaud As DAO.Recordset
        Dim lstrTableName As String = ""
        ' Fills lstrTableName (and lngTableId) by reference; the queried table is that name
        ' followed by "_Config".
        Sub_GetIDandNomeEqui(lngTableId, lstrTableName)

        Dim lstrSQL As String = String.Empty
        Dim lintFormEncript As Integer = 0
        Dim lintFifoFilaCircular As Integer = 0
        lstrSQL = "SELECT * FROM " & lstrTableName & "_Config WHERE Regra = " & pintCanal & " ;"
        lvarBaud = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Only an existing row is edited; no new row is ever added for a missing rule.
        If lvarBaud.EOF = False Then
            lvarBaud.Edit()
            lvarBaud.Fields("Regra").Value = pintCanal
            lvarBaud.Fields("ID").Value = Me.nUDRID.Value

            'posicao da opcao cmbFuncao
            lvarBaud.Fields("Funcao").Value = cmbFuncao.SelectedIndex + 1

            ' Funcao is stored 1-based, so combo index 2 is saved as 3 and the loader subtracts 1.
            ' Formatacao is saved as 0 for normal and 1 otherwise, and Fifo as 0 to stop at end of
            ' file and 1 for circular.
            If optFormNormal.Checked Then
                lintFormEncript = 0
            Else
                lintFormEncript = 1
            End If
            lvarBaud.Fields("Formatacao").Value = lintFormEncript
            If optFifoPararTermArq.Checked Then
                lintFifoFilaCircular = 0
            Else
                lintFifoFilaCircular = 1
            End If
            lvarBaud.Fields("Fifo").Value = lintFifoFilaCircular

            ' Media 0 means sampling, and any other value is the averaging count. An average with
            ' a count of 0 is therefore saved as 0 and reloads as sampling.
            If optAmostragem.Checked Then
                lvarBaud.Fields("Media").Value = 0 'amostragem
            Else
                lvarBaud.Fields("Media").Value = Me.nUDQtdeMedia.Value
            End If

            'Sem opções estatísticas 0
            'Máx/Min 1
            lvarBaud.Fields("Math").Value = cmbMaxMin.SelectedIndex

            lvarBaud.Fields("EndInicial").Value = Me.nUDREndIni.Value
            lvarBaud.Fields("EndFinal").Value = Me.nUDREndFinal.Value

            lvarBaud.Fields("Intervalo").Value = Me.nUDRIntervalo.Value

            ' Date and time are kept in separate fields, each taking the whole DateTime value of
            ' its own picker.
            lvarBaud.Fields("Data_Inicial").Value = Me.dtpRDataInicio.Value
            lvarBaud.Fields("Hora_Inicial").Value = Me.dtpRTimeInicio.Value

            lvarBaud.Fields("Data_Final").Value = Me.dtpRDataTermino.Value
            lvarBaud.Fields("Hora_Final").Value = Me.dtpRTimeTermino.Value


            lvarBaud.Fields("NomeArquivo").Value = Me.txtRNomeArquivo.Text

            ' Commits the edit begun by Edit; without it the changes are discarded when the
            ' recordset closes.
            lvarBaud.Update()
        End If
        lvarBaud.Close()

        FunBlnSalvarBDDadosCanal = True
        ' The main form is told about a change only when the status object reports an opened or
        ' saved file.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Function

    ''' <summary>
    ''' Loads rule pintCanal into the controls and returns True, even when no row exists; in that
    ''' case the controls are left as they were. Null fields fall back to 0, to today, to now, or to
    ''' now plus five hours. Any exception, such as a control refusing a stored value, makes it
    ''' return False with the controls partly set.
    ''' </summary>
    Public Function FunBlnGetBDDadosCanal(ByVal pintCanal As Short) As Boolean
        Try

            FunBlnGetBDDadosCanal = False

            ' Stored before the query so that the later save on close targets this rule even if
            ' the row is missing.
            fintCanal = pintCanal

            Dim lngTableId As Integer = 0
            Dim lstrTableName As String = ""

            Sub_GetIDandNomeEqui(lngTableId, lstrTableName)

            Dim lintBaudCnt, lintFuncao, lintFormat, lintFifo, lintEndInicial, lintEndFinal, lintIntervalo As Integer
            Dim lintID As Integer = 0
            Dim lintMedia As Integer = 0
            Dim lintMax_Min As Integer = 0

            Dim ldtmDataIni As Date
            Dim ldtmTimeIni As Date
            Dim ldtmDataFinal As Date
            Dim ldtmTimeFinal As Date
            Dim tmpspan As TimeSpan

            Dim lstrNomeArquivo As String = ""

            Dim rs As DAO.Recordset
            Dim lstrSQL As String
            lstrSQL = "SELECT * FROM " & lstrTableName & "_Config WHERE Regra = " & pintCanal & " ;"
            rs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)


            If rs.EOF = False Then

                ' Each null numeric field keeps its default of 0. For Funcao that later becomes
                ' combo index -1, which clears the selection.
                If rs.Fields("ID").Value IsNot DBNull.Value Then
                    lintID = rs.Fields("ID").Value
                End If
                If rs.Fields("Funcao").Value IsNot DBNull.Value Then
                    lintFuncao = rs.Fields("Funcao").Value
                End If

                If rs.Fields("Formatacao").Value IsNot DBNull.Value Then

                    lintFormat = rs.Fields("Formatacao").Value
                End If

                If rs.Fields("Fifo").Value IsNot DBNull.Value Then
                    lintFifo = rs.Fields("Fifo").Value
                End If

                If rs.Fields("EndInicial").Value IsNot DBNull.Value Then
                    lintEndInicial = rs.Fields("EndInicial").Value
                End If

                If rs.Fields("EndFinal").Value IsNot DBNull.Value Then
                    lintEndFinal = rs.Fields("EndFinal").Value
                End If

                If rs.Fields("Intervalo").Value IsNot DBNull.Value Then
                    lintIntervalo = rs.Fields("Intervalo").Value
                End If

                If rs.Fields("Media").Value IsNot DBNull.Value Then
                    lintMedia = rs.Fields("Media").Value
                End If

                If rs.Fields("Math").Value IsNot DBNull.Value Then
                    lintMax_Min = rs.Fields("Math").Value
                End If

                ' Missing start date and start time default to today and to the current moment.
                If rs.Fields("Data_Inicial").Value IsNot DBNull.Value Then
                    ldtmDataIni = rs.Fields("Data_Inicial").Value
                Else
                    ldtmDataIni = Date.Today
                End If

                If rs.Fields("Hora_Inicial").Value IsNot DBNull.Value Then
                    ldtmTimeIni = rs.Fields("Hora_Inicial").Value
                Else
                    ldtmTimeIni = Now
                End If

                ' Default end time is five hours after now; a load at 10:00 with no stored end
                ' time shows 15:00.
                tmpspan = New TimeSpan(5, 0, 0)

                If rs.Fields("Data_Final").Value IsNot DBNull.Value Then
                    ldtmDataFinal = rs.Fields("Data_Final").Value
                Else
                    ldtmDataFinal = Date.Today
                End If

                If rs.Fields("Hora_Final").Value IsNot DBNull.Value Then
                    ldtmTimeFinal = rs.Fields("Hora_Final").Value
                Else
                    ldtmTimeFinal = Now + tmpspan
                End If


                If rs.Fields("NomeArquivo").Value IsNot DBNull.Value Then
                    lstrNomeArquivo = rs.Fields("NomeArquivo").Value
                End If

                'Deve ser setada pois numericupdown filtra apenas numero inteiros dentro do intervalo
                'estabelecido
                Me.fblnFlagNaoChecarRegistros = True
                ' A NumericUpDown raises ArgumentOutOfRangeException for a value outside its
                ' Minimum..Maximum, which the Catch turns into a False result.
                Me.nUDREndIni.Value = lintEndInicial
                Me.nUDREndFinal.Value = lintEndFinal
                Me.nUDRIntervalo.Value = lintIntervalo
                Me.fblnFlagNaoChecarRegistros = False

                ' Setting the radio buttons and combos below would otherwise fire their handlers,
                ' which could show the coil/discrete warning and force sampling before the stored
                ' values are all in place.
                fblnFlagCtrlAtualizar = True

                ' Media 0 selects sampling and disables the count; any other value selects
                ' averaging and restores the count.
                If lintMedia = 0 Then
                    Me.optAmostragem.Checked = True

                    Me.nUDQtdeMedia.Value = 0


                    Me.nUDQtdeMedia.Enabled = False

                Else
                    Me.optMedia.Checked = True

                    Me.nUDQtdeMedia.Value = lintMedia

                    Me.nUDQtdeMedia.Enabled = True
                End If
                'posicao da opcao cmbFuncao
                cmbFuncao.SelectedIndex = lintFuncao - 1

                cmbMaxMin.SelectedIndex = lintMax_Min

                fblnFlagCtrlAtualizar = False

                ' Set after the statistic flag is cleared because no handler for this control is
                ' shown.
                Me.nUDRID.Value = lintID

                ' All four pickers are set under the flag; the order checks run again only when
                ' the user next changes one of them.
                Me.fblnFlagNaoChecarDataHora = True
                Me.dtpRDataInicio.Value = ldtmDataIni
                Me.dtpRTimeInicio.Value = ldtmTimeIni

                Me.dtpRDataTermino.Value = ldtmDataFinal
                Me.dtpRTimeTermino.Value = ldtmTimeFinal
                Me.fblnFlagNaoChecarDataHora = False

                Me.txtRNomeArquivo.Text = lstrNomeArquivo

                ' Formatacao and Fifo select the first option only for 0; any other stored value
                ' selects the second option.
                If lintFormat = 0 Then
                    Me.optFormNormal.Checked = True
                Else
                    Me.optFormEncript.Checked = True
                End If

                If lintFifo = 0 Then
                    Me.optFifoPararTermArq.Checked = True
                Else
                    Me.optFifoFilaCircular.Checked = True
                End If

            End If
            rs.Close()

            FunBlnGetBDDadosCanal = True

        Catch ex As Exception
            ' Any failure while reading the row or setting a control ends here and reports False.
            FunBlnGetBDDadosCanal = False
        End Try

    End Function

    ''' <summary>
    ''' Returns True and puts the owning rule into pintRegra when the first row using this file name
    ''' belongs to a rule other than pintCanal. Only the first matching row is examined. No match,
    ''' or a match with the same rule, returns False.
    ''' </summary>
    Public Function FunBlnCheckRepNomeArquivo(ByVal pstrNomeArquivo As String, ByVal pintCanal As Short, ByRef pintRegra As Short) As Boolean
        Dim lngTableId As Integer = 0
        Dim lstrTableName As String = ""

        Sub_GetIDandNomeEqui(lngTableId, lstrTableName)

        ' Single quotes are doubled so that a name such as a'b stays one SQL string literal.
        Dim lstrSQL As String = "SELECT * FROM " & lstrTableName & "_Config WHERE NomeArquivo = '" & Replace(pstrNomeArquivo, "'", "''") & "' ;"

        Dim lrstNomeArq As DAO.Recordset = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The Finally block closes the recordset on every Return path.
        Try

        If lrstNomeArq.EOF = False Then
            If lrstNomeArq.Fields("Regra").Value <> pintCanal Then
                pintRegra = lrstNomeArq.Fields("Regra").Value
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
        Finally
            lrstNomeArq.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the stored file name of rule pintRegra through pstrNomeRegra, or False with the
    ''' argument untouched when that rule has no row.
    ''' </summary>
    Public Function FunBlnGetNomeArquivo(ByVal pintRegra As Short, ByRef pstrNomeRegra As String) As Boolean
        Dim lngTableId As Integer = 0
        Dim lstrTableName As String = ""

        Sub_GetIDandNomeEqui(lngTableId, lstrTableName)

        Dim lstrSQL As String = "SELECT * FROM " & lstrTableName & "_Config WHERE Regra = " & pintRegra & " ;"

        Dim lrstNomeArq As DAO.Recordset = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Try

        If lrstNomeArq.EOF = False Then
            pstrNomeRegra = lrstNomeArq.Fields("NomeArquivo").Value

            Return True
        Else
            Return False
        End If
        Finally
            lrstNomeArq.Close()
        End Try

    End Function

    ''' <summary>
    ''' Tests Mac against six two-digit hex groups joined by any single character, because the dot
    ''' in the pattern is unescaped. The test ignores case, and the Boolean result is returned boxed
    ''' as Object. For example, "00:1a:2B:3c:4D:5e" and "00-1A-2B-3C-4D-5E" match, while
    ''' "001A2B3C4D5E" is too short to match.
    ''' </summary>
    Public Function IsMAC(ByVal Mac) As Object
        Dim RegularExpressionScript As Object = New VBScript_RegExp_55.RegExpClass
        Const macPattern As String = "^(([0-9a-f]{2}).){5}([0-9a-f]{2})$"
        With RegularExpressionScript
            .Pattern = macPattern
            .IgnoreCase = True
            .Global = True
            IsMAC = CBool(.Test(Mac))
        End With
        RegularExpressionScript = Nothing
    End Function

    Private Sub Form_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' The controls are still readable while FormClosed runs, so the current settings are saved
    ''' here for fintCanal; the result is ignored, and a failure is not reported to the user. Before
    ''' that, the main form's configuration menu and toolbar button are adjusted through
    ''' sub_AjustaMenuToolBar.
    ''' </summary>
    Private Sub frmDL200_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        Dim lblnRet As Boolean

        lblnRet = FunBlnSalvarBDDadosCanal(fintCanal)
    End Sub

    Private Sub frmWork_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The form always opens on rule 1; other rules are reached only through callers of
        ' FunBlnGetBDDadosCanal.
        Dim lblnRet As Boolean = FunBlnGetBDDadosCanal(1)

    End Sub

    Private Sub MultiPage1_Change()

    End Sub

    Private Sub MMControl1_Done(ByRef NotifyCode As Short)

    End Sub

    Private Sub Frame3_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)

    End Sub

    Private Sub Picture2_Click()

    End Sub

    Private Sub frmDL200_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    Private Sub frmWork_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

    Public Function IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean
        On Error GoTo ValidIPAddress_Err
        Dim inti As Integer
        Dim intCount As Integer
        Dim intOct As Object
        Dim intByte As Object

        intOct = Split(strIPAddress, ".")

        If IsArray(intOct) Then

            'Deve Verificar o MAC Address
            If pintMac = 0 Then
                If intOct(UBound(intOct)) = 0 Then
                    IsValidIPAddress = False
                    Exit Function
                End If
                For inti = LBound(intOct) To UBound(intOct)
                    intCount = intCount + 1
                    ' CByte raises an error for a part outside 0..255 or one that is not numeric,
                    ' which jumps to the handler below.
                    intByte = CByte(intOct(inti))

                Next inti
                IsValidIPAddress = (intCount = 4)
            Else
                IsValidIPAddress = False
            End If
        Else
            IsValidIPAddress = False
        End If
        Exit Function
' Reached on any runtime error; the function then ends with its default result of False.
ValidIPAddress_Err:
    End Function

    ''' <summary>
    ''' Lets through only dot, backspace and digits. Any other key is replaced by Chr(0) and marked
    ''' Handled, so the character never reaches the box; for example, "-" (45) is dropped.
    ''' </summary>
    Private Sub txtMask_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 46 Or KeyAscii = 8 Then
            'Avança
        ElseIf KeyAscii > 47 And KeyAscii < 58 Then
            'sai
        Else
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Digits only. Backspace (8) is not in the allowed range, so it is dropped as well.
    ''' </summary>
    Private Sub txtTimeOut_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii > 47 And KeyAscii < 58 Then
            'sai
        Else
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub _stbGeral_Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdOk_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdEnviar_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdCancel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub stbGeral_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub gbFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' And binds tighter than Or, so the test reads as backspace or 0-9 or A-Z or a-z. Spaces, dots
    ''' and underscores are all rejected, which keeps typed names alphanumeric.
    ''' </summary>
    Private Sub txtRNomeArquivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRNomeArquivo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        'Aceito apenas caracteres válidos
        If KeyAscii = 8 Or KeyAscii >= 48 And KeyAscii <= 57 Or KeyAscii >= 65 And KeyAscii <= 90 Or KeyAscii >= 97 And KeyAscii <= 122 Then
            'Avança
        Else
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When the typed name already belongs to another rule, it warns with that rule's number, puts
    ''' back this rule's name as stored in the database, and returns focus to the box. Because
    ''' saving happens only on close, that stored name is the one from the last saved session.
    ''' </summary>
    Private Sub txtRNomeArquivo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.LostFocus

        Dim lblnRepete As Boolean
        Dim lintRegra As Integer = 0
        Dim lstrNomeRegra As String = ""

        lblnRepete = FunBlnCheckRepNomeArquivo(txtRNomeArquivo.Text, fintCanal, lintRegra)
        If lblnRepete Then
            MsgBox("Este nome de arquivo ja esta associado a regra: " & lintRegra & ". Por favor escolha outro nome para esta regra!", MsgBoxStyle.Critical)
            FunBlnGetNomeArquivo(fintCanal, lstrNomeRegra)
            txtRNomeArquivo.Text = lstrNomeRegra
            txtRNomeArquivo.Focus()
        End If
    End Sub

    Private Sub txtRNomeArquivo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRNomeArquivo.TextChanged


    End Sub

    ''' <summary>
    ''' Unless loading, runs four steps when the start address changes. It first drops max/min when
    ''' the span exceeds 40 with a statistic active; for example, start 10 and end 51 give a span of
    ''' 41. It then resets the range to 0..9 if the end is below the start, recomputes the size, and
    ''' relabels both addresses. The end-address handler below repeats the same steps, so the two
    ''' must stay in step.
    ''' </summary>
    Private Sub nUDREndIni_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDREndIni.ValueChanged
        If Me.fblnFlagNaoChecarRegistros = False Then
            'Modbus limita a 40 registros paras funcoes media e MaxMin
            If ((Math.Abs(Me.nUDREndIni.Value - Me.nUDREndFinal.Value) > 40) And ((Me.cmbMaxMin.SelectedIndex = 1) Or (Me.optMedia.Checked = True))) Then
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", vbExclamation)
                Me.cmbMaxMin.SelectedIndex = 0
            End If
            ' Each assignment in the reset raises ValueChanged again. Once the start is 0, the
            ' check passes for any non-negative end, so the reset does not repeat.
            If (Me.nUDREndFinal.Value - Me.nUDREndIni.Value) < 0 Then
                MsgBox("O endereço final deve ser maior que o endereço inicial.", vbInformation)
                Me.nUDREndIni.Value = 0
                Me.nUDREndFinal.Value = 9
            End If
            funbln_CalcTamanhoArquivo()
            'posicao da opcao cmbFuncao
            Select Case Me.cmbFuncao.SelectedIndex

                ' Labels show the Modbus reference number as area base plus offset. Index 0 uses
                ' base 1, index 1 uses 10001, index 2 uses 40001 and index 3 uses 30001; for
                ' example, index 2 with start 0 shows "Área 4X: 40001".
                Case 0
                    Me.lblEndIni.Text = ("Área 0X: " & (1 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 0X: " & (1 + Me.nUDREndFinal.Value))
                Case 1
                    Me.lblEndIni.Text = ("Área 1X: " & (10001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 1X: " & (10001 + Me.nUDREndFinal.Value))
                Case 2
                    Me.lblEndIni.Text = ("Área 4X: " & (40001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 4X: " & (40001 + Me.nUDREndFinal.Value))
                Case 3
                    Me.lblEndIni.Text = ("Área 3X: " & (30001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 3X: " & (30001 + Me.nUDREndFinal.Value))

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Estimates the size of one hour of logging and shows it in kilobytes, rounded to one decimal,
    ''' in txtTamArq. Each register takes 7 bytes with max/min and 21 otherwise. The header is twice
    ''' the register bytes plus 2, and each record is 41 bytes plus the register bytes, repeated
    ''' 3600 / interval times.
    ''' </summary>
    Public Function funbln_CalcTamanhoArquivo() As Boolean
        Dim lintTmnRep As Integer = 0
        Dim lintTmnreg As Integer
        Dim tmnRegConstante As Integer
        Dim lintQtdeRegistros As Integer
        Dim lintTmnCabec As Integer
        Dim lintTmnDetalhes As Integer
        Dim lintEvHora As Integer
        Dim lintIntervaloSeg As Integer
        Dim lintStat As Integer

        tmnRegConstante = 304
        ' Counts the difference of the two addresses, not the number of addresses; a range of 0..9
        ' counts as 9.
        lintQtdeRegistros = Math.Abs((Me.nUDREndFinal.Value - Me.nUDREndIni.Value))
        lintTmnCabec = 2
        lintTmnDetalhes = 41
        lintEvHora = (60 * 60)
        lintIntervaloSeg = CInt(Me.nUDRIntervalo.Value)
        lintStat = 0
        If Me.cmbMaxMin.SelectedIndex = 1 Then      'Verifica se max-min foi selecionado
            'ou está em modo amostragem
            lintStat = 7
        Else
            lintStat = 21
        End If


        'kbytes, com arredondamento
        lintTmnRep = (((2 * (lintStat * lintQtdeRegistros)) + lintTmnCabec) + ((lintTmnDetalhes + (lintStat * lintQtdeRegistros)) * (lintEvHora / lintIntervaloSeg)))
        ' Worked example with range 0..9, no max/min and an interval of 60: the header is 2*189+2
        ' = 380 and the records are (41+189)*60 = 13800, for 14180 bytes, shown as 13.8. The
        ' division is floating point, so an interval of 0 gives infinity and the Integer
        ' assignment raises OverflowException.
        Me.txtTamArq.Text = Math.Round(lintTmnRep / 1024, 1)

    End Function

    ''' <summary>
    ''' Same four steps as the start-address handler, run when the end address changes.
    ''' </summary>
    Private Sub nUDREndFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDREndFinal.ValueChanged
        If Me.fblnFlagNaoChecarRegistros = False Then
            'Modbus limita a 40 registros paras funcoes media e MaxMin
            If ((Math.Abs(Me.nUDREndIni.Value - Me.nUDREndFinal.Value) > 40) And ((Me.cmbMaxMin.SelectedIndex = 1) Or (Me.optMedia.Checked = True))) Then


                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", vbExclamation)
                Me.cmbMaxMin.SelectedIndex = 0
            End If

            If (Me.nUDREndFinal.Value - Me.nUDREndIni.Value) < 0 Then

                MsgBox("O endereço final deve ser maior que o endereço inicial.", vbInformation)
                Me.nUDREndIni.Value = 0
                Me.nUDREndFinal.Value = 9
            End If
            funbln_CalcTamanhoArquivo()
            'posicao da opcao cmbFuncao
            Select Case Me.cmbFuncao.SelectedIndex

                Case 0
                    Me.lblEndIni.Text = ("Área 0X: " & (1 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 0X: " & (1 + Me.nUDREndFinal.Value))
                Case 1
                    Me.lblEndIni.Text = ("Área 1X: " & (10001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 1X: " & (10001 + Me.nUDREndFinal.Value))
                Case 2
                    Me.lblEndIni.Text = ("Área 4X: " & (40001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 4X: " & (40001 + Me.nUDREndFinal.Value))
                Case 3

                    Me.lblEndIni.Text = ("Área 3X: " & (30001 + Me.nUDREndIni.Value))
                    Me.lblEndFinal.Text = ("Área 3X: " & (30001 + Me.nUDREndFinal.Value))

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only the interval enters the size formula here; no range check is needed.
    ''' </summary>
    Private Sub nUDRIntervalo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDRIntervalo.ValueChanged
        funbln_CalcTamanhoArquivo()
    End Sub

    ''' <summary>
    ''' Selecting average outside of loading is refused for functions 0 and 1: the form returns to
    ''' sampling and clears max/min. Otherwise the count is enabled and the 40-register limit is
    ''' checked even during loading. Any span above 40 switches back to sampling; unchecking average
    ''' disables the count.
    ''' </summary>
    Private Sub optMedia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMedia.CheckedChanged
        If optMedia.Checked Then



            If Me.fblnFlagCtrlAtualizar = False Then


                'posicao da opcao cmbFuncao

                If (Me.cmbFuncao.SelectedIndex = 0 Or Me.cmbFuncao.SelectedIndex = 1) Then
                    'aviso
                    MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", vbInformation)
                    Me.optAmostragem.Checked = True
                    Me.nUDQtdeMedia.Enabled = False
                    Me.cmbMaxMin.SelectedIndex = 0

                    Exit Sub

                End If
            End If
            Me.nUDQtdeMedia.Enabled = True
            'Modbus limita a 40 registros paras funcoes media e MaxMin
            If (Math.Abs(Me.nUDREndIni.Value - Me.nUDREndFinal.Value) > 40) Then

                'Modbus limita a 40 registros paras funcoes media e MaxMin
                MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", vbExclamation)
                Me.optAmostragem.Checked = True

            End If
        Else
            Me.nUDQtdeMedia.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The four date/time handlers share one check. If the end date is before the start date, the
    ''' end date is set to the start. If the dates are equal and the end time is earlier, the end
    ''' time is set to the start time; for example, 10:00 to 09:00 on one day becomes 10:00 to
    ''' 10:00. Equality compares the pickers' whole DateTime values. The corrected picker fires its
    ''' handler again, and that second run passes.
    ''' </summary>
    Private Sub dtpRDataTermino_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRDataTermino.ValueChanged
        If Me.fblnFlagNaoChecarDataHora = False Then
            'Checa se data/hora final é maior que a inicial

            If Me.dtpRDataTermino.Value < Me.dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value
            Else

                If (Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value) And (Me.dtpRTimeTermino.Value < Me.dtpRTimeInicio.Value) Then
                    MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)
                    Me.dtpRTimeTermino.Value = Me.dtpRTimeInicio.Value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as the end-date handler, run when the start date changes.
    ''' </summary>
    Private Sub dtpRDataInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRDataInicio.ValueChanged
        If Me.fblnFlagNaoChecarDataHora = False Then
            'Checa se data/hora final é maior que a inicial
            If Me.dtpRDataTermino.Value < Me.dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value
            Else
                If (Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value) And (Me.dtpRTimeTermino.Value < Me.dtpRTimeInicio.Value) Then
                    MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                    Me.dtpRTimeTermino.Value = Me.dtpRTimeInicio.Value
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same check, run when the start time changes.
    ''' </summary>
    Private Sub dtpRTimeInicio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRTimeInicio.ValueChanged
        If Me.fblnFlagNaoChecarDataHora = False Then


            'Checa se data/hora final é maior que a inicial
            If Me.dtpRDataTermino.Value < Me.dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value
            Else
                If (Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value) And (Me.dtpRTimeTermino.Value < Me.dtpRTimeInicio.Value) Then
                    MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                    Me.dtpRTimeTermino.Value = Me.dtpRTimeInicio.Value
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same check, run when the end time changes.
    ''' </summary>
    Private Sub dtpRTimeTermino_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRTimeTermino.ValueChanged


        If Me.fblnFlagNaoChecarDataHora = False Then
            'Checa se data/hora final é maior que a inicial
            If Me.dtpRDataTermino.Value < Me.dtpRDataInicio.Value Then
                MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value
            Else
                If (Me.dtpRDataTermino.Value = Me.dtpRDataInicio.Value) And (Me.dtpRTimeTermino.Value < Me.dtpRTimeInicio.Value) Then

                    MsgBox("A data/hora final deve ser maior ou igual a data inicial.", vbExclamation)

                    Me.dtpRTimeTermino.Value = Me.dtpRTimeInicio.Value
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Outside of loading, choosing max/min (index 1) with function 0 or 1 is refused: it forces
    ''' sampling and sets max/min back to 0. That assignment re-enters this handler with index 0,
    ''' which shows no warning. The 40-register check below runs even during loading.
    ''' </summary>
    Private Sub cmbMaxMin_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaxMin.SelectedIndexChanged
        If sender Is Nothing Then
            Throw New ArgumentNullException("sender", "sender is nothing.")
        End If
        If e Is Nothing Then
            Throw New ArgumentNullException("e", "e is nothing.")
        End If

        With Me.cmbFuncao
            If Me.fblnFlagCtrlAtualizar = False Then
                'posicao da opcao cmbFuncao

                If (.SelectedIndex = 0 Or .SelectedIndex = 1) And (Me.cmbMaxMin.SelectedIndex = 1) Then
                    'aviso
                    MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", vbInformation)
                    Me.optAmostragem.Checked = True
                    Me.nUDQtdeMedia.Enabled = False
                    Me.cmbMaxMin.SelectedIndex = 0

                    Exit Sub

                End If

            End If
        End With
        'Modbus limita a 40 registros paras funcoes media e MaxMin
        If ((Math.Abs(Me.nUDREndIni.Value - Me.nUDREndFinal.Value) > 40) And (Me.cmbMaxMin.SelectedIndex = 1)) Then
            MsgBox("As funções Média e/ou Max Min permitem no máximo 40 registros modbus.", vbExclamation)
            Me.cmbMaxMin.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets the start to today and then to the current time. Each assignment runs the date/time
    ''' check, so an end that is now earlier is pulled up to the start.
    ''' </summary>
    Private Sub cmdAgoraIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraIni.Click
        If sender Is Nothing Then
            Exit Sub
        End If
        If e Is Nothing Then
            Exit Sub
        End If

        Me.dtpRDataInicio.Value = Date.Today
        Me.dtpRTimeInicio.Value = Now

    End Sub

    ''' <summary>
    ''' Sets the end to today and the current time; the date/time checks run on each assignment as
    ''' above.
    ''' </summary>
    Private Sub cmdAgoraFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgoraFin.Click
        If sender Is Nothing Then
            Exit Sub
        End If
        If e Is Nothing Then
            Exit Sub
        End If

        Me.dtpRDataTermino.Value = Date.Today
        Me.dtpRTimeTermino.Value = Now

    End Sub

    ''' <summary>
    ''' Relabels both addresses with the area base of the chosen function; indexes 2 and 3 map to
    ''' areas 4X and 3X in that order. Outside of loading, switching to function 0 or 1 while
    ''' max/min or average is active warns the user and restores sampling with no statistic.
    ''' </summary>
    Private Sub cmbFuncao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFuncao.SelectedIndexChanged

        'posicao da opcao cmbFuncao
        Select Case Me.cmbFuncao.SelectedIndex

            Case 0
                Me.lblEndIni.Text = ("Área 0X: " & (1 + Me.nUDREndIni.Value))
                Me.lblEndFinal.Text = ("Área 0X: " & (1 + Me.nUDREndFinal.Value))
                If (Me.fblnFlagCtrlAtualizar = False) Then
                    If ((Me.cmbMaxMin.SelectedIndex > 0) Or (Me.optAmostragem.Checked = False)) Then
                        'aviso
                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", vbInformation)
                        Me.cmbMaxMin.SelectedIndex = 0
                        Me.optAmostragem.Checked = True
                    End If
                End If
            Case 1
                Me.lblEndIni.Text = ("Área 1X: " & (10001 + Me.nUDREndIni.Value))
                Me.lblEndFinal.Text = ("Área 1X: " & (10001 + Me.nUDREndFinal.Value))
                If (Me.fblnFlagCtrlAtualizar = False) Then
                    If ((Me.cmbMaxMin.SelectedIndex > 0) Or (Me.optAmostragem.Checked = False)) Then
                        'aviso
                        MsgBox("Não é possível habilitar a função estatística para as opções: Read Coil e Read Discrete Inputs.", vbInformation)
                        Me.cmbMaxMin.SelectedIndex = 0
                        Me.optAmostragem.Checked = True
                    End If
                End If
            Case 2
                Me.lblEndIni.Text = ("Área 4X: " & (40001 + Me.nUDREndIni.Value))
                Me.lblEndFinal.Text = ("Área 4X: " & (40001 + Me.nUDREndFinal.Value))
            Case 3
                Me.lblEndIni.Text = ("Área 3X: " & (30001 + Me.nUDREndIni.Value))
                Me.lblEndFinal.Text = ("Área 3X: " & (30001 + Me.nUDREndFinal.Value))

        End Select

    End Sub


End Class
