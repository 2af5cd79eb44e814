' Fills the SD3000 configuration form's selection lists and captions, and shapes its layout to the
' equipment and firmware in use. Sub_InicializaSD3000 first reads the working equipment's id and
' name from the Equipamento table of Trab.mdb. It then points the same connection and command at
' Constante.mdb, where it may copy the equipment's Modbus table and reads the decimal-point and
' alarm-condition lists. Most captions and list entries come from GetStrings, with gintLanguage
' added to a fixed base index. After the database work it refreshes the alarm grid and adjusts the
' main form's menus and toolbar, even when an exception ended the database part early.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Exceptions inside the Try are caught and ignored, so a failure part way leaves the remaining
    ''' lists and captions unfilled, while the grid refresh and menu adjustment at the end still
    ''' run.
    ''' </summary>
    Public Sub Sub_InicializaSD3000()

        ' These are declared outside the Try so the Finally block can release whichever of them
        ' were created before an error.
        Dim objCmd As OleDb.OleDbCommand = Nothing
        Dim objDB As OleDb.OleDbConnection = Nothing
        Dim Readerr As OleDb.OleDbDataReader = Nothing
        Dim Reader2 As OleDb.OleDbDataReader = Nothing
        Dim Reader4 As OleDb.OleDbDataReader = Nothing

        Try

            Dim varConnectionState As ConnectionState
            Dim varEquipamento_id As Integer
            Dim varTabela_Modbus As String
            Dim varEquipamento_Nome As String
            Dim varAux1 As String
            Dim varAux2 As String
            Dim varAux3 As String
            Dim varsql As String
            Dim vintVersao1, vintVersao2, vintVersao3 As Integer

            ' The localized string becomes a column-name suffix: if GetStrings returns X here, the
            ' alarm conditions are read from column "CondAlarmeX" of SD3000_CAlarme.
            varTabela_Modbus = GetStrings(392 + gintLanguage)
            varsql = vbNullString
            objDB = New OleDb.OleDbConnection
            objCmd = New OleDb.OleDbCommand

            ' gstrAppPathDB is concatenated directly with the file name, so it must already end
            ' with a path separator.
            objDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            varConnectionState = objDB.State
            If objDB.State = ConnectionState.Closed Then
                objDB.Open()
            End If

            objCmd.Connection = objDB

            'Recupera Informações da tabela Equipamento
            varEquipamento_id = 0
            varAux2 = ""
            Sub_GetIDandNomeEqui(varEquipamento_id, varAux2)

            varsql = "SELECT * FROM Equipamento ; "
            objCmd.CommandText = varsql
            Readerr = objCmd.ExecuteReader

            ' The result of Read is not checked; if Equipamento has no rows, the Item reads below
            ' throw and control jumps to the Catch, skipping all list filling.
            Readerr.Read()

            'Obtem informação do Nome e do ID do equipamento trabalhado
            varEquipamento_id = CInt(Readerr.Item("EqId"))
            varEquipamento_Nome = CStr(Readerr.Item("Nome"))
            ' Builds "name/Vversion" from the first row, e.g. Nome "ABC" and Versao 2 give
            ' "ABC/V2".
            gstrEquip = Readerr.Item("Nome") & "/V" & CInt(Readerr.Item("Versao"))

            Readerr.Close()
            ' The connection is closed before its ConnectionString changes, because an open
            ' OleDbConnection does not accept a new connection string.
            objDB.Close()

            objDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            varConnectionState = objDB.State
            If objDB.State = ConnectionState.Closed Then
                objDB.Open()
            End If
            objCmd.Connection = objDB

            varAux3 = ""

            ' The table named "<equipment name>_Modbus" is the copy's source and target name; the
            ' copy only runs when the monitoring toolbar button is unchecked and gintOnLineStatus
            ' is 0.
            varAux3 = varEquipamento_Nome & "_Modbus"

            ' comentado em 231108 para nao copiar novamente a tabela Modbus caso esteja online.
            If Not frmMain._tbToolBar_Monitoracao.Checked And gintOnLineStatus = 0 Then
                'Copia tabela de Modbus
                ModSub_CopiaTabela(varAux3, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", varAux3)
            End If

            'Atualiza valores de Seleção de Ponto Decimal
            varAux1 = ""
            cmbPontoDecimal.Items.Clear()
            varsql = "SELECT * FROM Ponto_Decimal ; "
            objCmd.CommandText = varsql
            Reader4 = objCmd.ExecuteReader
            While Reader4.Read()
                ' Rows with a null Formato are skipped, so combo positions need not match table
                ' row positions.
                If Not IsDBNull(Reader4.Item("Formato")) Then
                    cmbPontoDecimal.Items.Add(Reader4.Item("Formato"))
                End If
            End While
            Reader4.Close()

            'Atualiza valores de Seleção de Condição de Alarme
            varsql = "SELECT * FROM SD3000_CAlarme ; "

            objCmd.CommandText = varsql
            ' Both alarm-condition combos are cleared and then get identical entries from the same
            ' reader.
            fcmbCondAlarme(1).Items.Clear()
            fcmbCondAlarme(2).Items.Clear()

            Reader2 = objCmd.ExecuteReader
            While Reader2.Read()
                If Not IsDBNull(Reader2.Item("CondAlarme" & varTabela_Modbus)) Then
                    fcmbCondAlarme(1).Items.Add(Reader2.Item("CondAlarme" & varTabela_Modbus))
                    fcmbCondAlarme(2).Items.Add(Reader2.Item("CondAlarme" & varTabela_Modbus))
                End If
            End While

            Reader2.Close()

            'Atualiza valores de Seleção de Alarme 1 e Alarme 2
            cmbVarAlarm1.Items.Add(GetStrings(487 + gintLanguage))
            ' cmbVarAlarm1, cmbVarAlarm2, the relay lists and both retransmission variable lists
            ' are appended to without a Clear, so each call of this method adds another full set.
            cmbVarAlarm1.Items.Add(GetStrings(488 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(489 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(490 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(491 + gintLanguage))
            cmbVarAlarm1.Items.Add(GetStrings(492 + gintLanguage))

            cmbVarAlarm2.Items.Add(GetStrings(494 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(495 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(496 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(497 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(498 + gintLanguage))
            cmbVarAlarm2.Items.Add(GetStrings(499 + gintLanguage))

            ' Each relay combo takes three consecutive strings: 501 to 503 for alarm 1 and 504 to
            ' 506 for alarm 2.
            cmbAl1Rele.Items.Add(GetStrings(501 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(502 + gintLanguage))
            cmbAl1Rele.Items.Add(GetStrings(503 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(504 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(505 + gintLanguage))
            cmbAl2Rele.Items.Add(GetStrings(506 + gintLanguage))

            'Atualiza valores de Retransmissão Faixa 1
            cmbTRFaixa1.Items.Clear()
            ' The range texts are fixed and not localized; the same two ranges are offered for
            ' output 2.
            cmbTRFaixa1.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa1.Items.Add("4-20 mA/2-10 V")

            'Atualiza valores de Retransmissão Referência 1
            cmbTRReferencia1.Items.Clear()
            cmbTRReferencia1.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia1.Items.Add(GetStrings(19 + gintLanguage))
            ' The low and high limits of output 1 start disabled here.
            nUDLowR1.Enabled = False
            nUDHighR1.Enabled = False

            'Atualiza valores de Retransmissão Valor Referência 1
            cmbVarRetr1.Items.Add(GetStrings(507 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(508 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(509 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(510 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(511 + gintLanguage))
            cmbVarRetr1.Items.Add(GetStrings(512 + gintLanguage))
            ' This seventh entry, at index 6, is the one removed below when the connected firmware
            ' is too old; cmbVarRetr2 ends with the same string.
            cmbVarRetr1.Items.Add(GetStrings(648 + gintLanguage))

            'Atualiza valores de Retransmissão Faixa 2
            cmbTRFaixa2.Items.Clear()
            cmbTRFaixa2.Items.Add("0-20 mA/0-10 V")
            cmbTRFaixa2.Items.Add("4-20 mA/2-10 V")

            'Atualiza valores de Retransmissão Referência 2
            cmbTRReferencia2.Items.Clear()
            cmbTRReferencia2.Items.Add(GetStrings(18 + gintLanguage))
            cmbTRReferencia2.Items.Add(GetStrings(19 + gintLanguage))


            'Atualiza valores de Retransmissão Valor Referência 2
            cmbVarRetr2.Items.Add(GetStrings(514 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(515 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(516 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(517 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(518 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(519 + gintLanguage))
            cmbVarRetr2.Items.Add(GetStrings(648 + gintLanguage))

            ' The value group starts visible and is hidden again below only when an old firmware
            ' version is detected.
            gbRetVal.Visible = True
            gbRetVal.Text = GetStrings(649 + gintLanguage)

            gbLimp.Text = GetStrings(634 + gintLanguage)
            lbIntervalo.Text = GetStrings(635 + gintLanguage)
            lbInje.Text = GetStrings(636 + gintLanguage)
            cmbAutoManual.Items.Clear()
            cmbAutoManual.Items.Add("OFF")
            cmbAutoManual.Items.Add("Auto")
            cmbAutoManual.Items.Add("Manual")
            btnLiga.Text = GetStrings(637 + gintLanguage)
            btnDesliga.Text = GetStrings(638 + gintLanguage)
            gbBrixLimp.Text = GetStrings(641 + gintLanguage)
            lbTempDescongelar.Text = GetStrings(642 + gintLanguage)
            lbRele1.Text = GetStrings(643 + gintLanguage)
            lbRele2.Text = GetStrings(644 + gintLanguage)
            ' Strings 635 and 636 are shared with the interval and injection labels of gbLimp
            ' above.
            lbTempIntervalo.Text = GetStrings(635 + gintLanguage)
            lbTempInj.Text = GetStrings(636 + gintLanguage)
            lbTempDesc.Text = GetStrings(646 + gintLanguage)
            gbTempLimpeza.Text = GetStrings(645 + gintLanguage)

            ' Equipment id 34 and id 19 each get their own layout; any other id keeps the
            ' visibility these controls already had.
            If varEquipamento_id = 34 Then
                gbAlarme2.Visible = False
                gbLimp.Visible = True
                gbBrixLimp.Visible = True
                gbTempLimpeza.Visible = True
                cmbAl1Rele.Visible = False
                lblAl1Rele.Visible = False
                lbRele1.Visible = True
                lbRele2.Visible = True
                ' This is a bitwise And of the two values, and any nonzero result counts as True.
                If gintOnLineStatus And gcstOnlineState Then
                    'Recupera versão do Software do equipamento conectado para tratar limitação de funções de saída retransmitida. 
                    vintVersao1 = 0
                    vintVersao2 = 0
                    vintVersao3 = 0
                    FunGetFirmwareVersion(vintVersao1, vintVersao2, vintVersao3)
                    ' Because And binds tighter than Or, this keeps the extra option for version
                    ' 1.1 or later: 1.0.9 removes it, while 1.1.0 and 2.0.0 keep it.
                    If Not (vintVersao1 > 1 Or vintVersao1 = 1 And vintVersao2 >= 1) Then
                        ' A selection on index 6 is moved to 0 first so the combo keeps a valid
                        ' choice once that item is gone.
                        If cmbVarRetr1.SelectedIndex = 6 Then
                            cmbVarRetr1.SelectedIndex = 0
                        End If
                        If cmbVarRetr2.SelectedIndex = 6 Then
                            cmbVarRetr2.SelectedIndex = 0
                        End If
                        ' Index 6 exists because seven entries were added earlier in this call.
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If
            ElseIf varEquipamento_id = 19 Then
                gbAlarme2.Visible = True
                gbLimp.Visible = False
                gbBrixLimp.Visible = False
                gbTempLimpeza.Visible = False
                cmbAl1Rele.Visible = True
                lblAl1Rele.Visible = True
                lbRele1.Visible = False
                lbRele2.Visible = False
                If gintOnLineStatus And gcstOnlineState Then
                    'Recupera versão do Software do equipamento conectado para tratar limitação de funções de saída retransmitida. 
                    vintVersao1 = 0
                    vintVersao2 = 0
                    vintVersao3 = 0
                    FunGetFirmwareVersion(vintVersao1, vintVersao2, vintVersao3)
                    ' For id 19 the cutoff is 1.0.24: 1.0.23 removes the option, while 1.0.24 and
                    ' 1.1.0 keep it.
                    If Not (vintVersao1 > 1 Or vintVersao1 = 1 And vintVersao2 > 0 Or vintVersao1 = 1 And vintVersao2 = 0 And vintVersao3 >= 24) Then
                        If cmbVarRetr1.SelectedIndex = 6 Then
                            cmbVarRetr1.SelectedIndex = 0
                        End If
                        If cmbVarRetr2.SelectedIndex = 6 Then
                            cmbVarRetr2.SelectedIndex = 0
                        End If
                        cmbVarRetr1.Items.RemoveAt(6)
                        cmbVarRetr2.Items.RemoveAt(6)
                        gbRetVal.Visible = False
                    End If
                End If
            End If

            ' On success the objects are released here, and the Finally block closes and disposes
            ' them again.
            objDB.Close()
            objDB.Dispose()
            objCmd.Dispose()

        Catch ex As Exception

        Finally
            ' Readers are closed before the connection is disposed, on both the success and the
            ' error path.
            If Readerr IsNot Nothing Then Readerr.Close()
            If Reader2 IsNot Nothing Then Reader2.Close()
            If Reader4 IsNot Nothing Then Reader4.Close()
            If objDB IsNot Nothing Then objDB.Dispose()
            If objCmd IsNot Nothing Then objCmd.Dispose()
        End Try

        ' This runs after the Try whether or not the database work completed.
        Sub_AtualizaGridAlarmeSD3000()

        ' The configuration menu and toolbar button, and then the alarm-monitoring menu item, are
        ' passed to frmMain.sub_AjustaMenuToolBar each time the form is initialized.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuMonitAlarms, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

    End Sub


End Class
