''' <summary>
''' Lets the user pick serial or Ethernet link settings, scan a range of device addresses, and then
''' upload from, download to, or edit the communication parameters of one device that was found. The
''' constructor fills the combos from the constant database unless the global online bit is set. The
''' radio buttons feed SubSetPrmComm, which writes the chosen port, baud rate and parity into shared
''' globals. cmdProcurar_Click polls each address, decodes each valid reply into a row of dgViewScan
''' and tallies device types into dgTotalEquip. Upload, Download and Com Prm each copy the selected
''' row into gArrayScan and gtypCmdLook before handing control to other forms, while cmdParar_Click
''' only raises flags that the scan loop polls.
''' </summary>
Public Class frmOnline
    ''' <summary>
    ''' Set by cmdParar_Click and polled by the scan loop after each successful exchange; the loop
    ''' clears it again when it acts on it.
    ''' </summary>
    Dim fblnStopScan As Boolean
    ''' <summary>
    ''' First and last address of the scan, inclusive. cmdProcurar_Click recomputes both from the
    ''' up-down controls before polling, so values set elsewhere only matter until the next scan.
    ''' </summary>
    Dim fbytIDInicial As Byte
    ''' <summary>
    ''' Equals fbytIDInicial in single-address mode, so the scan loop makes exactly one pass.
    ''' </summary>
    Dim fbytIDFinal As Byte
    ''' <summary>
    ''' Status byte taken from character 13 of a reply by only some device-type branches. Because it
    ''' is a field, it carries its last value into rows whose branch does not set it.
    ''' </summary>
    Dim fintStatus As Integer

    ''' <summary>
    ''' The field defaults give a single-address scan of address 1 with no stop request pending.
    ''' </summary>
    Public Sub New()
        fblnStopScan = False
        fbytIDInicial = 1
        fbytIDFinal = 1
        fintStatus = 0

        InitializeComponent()
        frmMain.Show()

        ' Combos and control visibility are set up only while the online bit of gintOnLineStatus
        ' is clear; when the bit is set, the combos are left unfilled. The language captions are
        ' applied in both cases.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Sub_InicializeFrmOnline()

        ' Add any initialization after the InitializeComponent() call.
        Sub_UpdateLanguage_frmOnline()


    End Sub

    ''' <summary>
    ''' Fills the port, baud-rate and parity choices, picks the default-or-specific radio button
    ''' from gblnAjustePadrao, and shows either the serial or the Ethernet controls according to
    ''' gbytTipoConexao.
    ''' </summary>
    Private Sub Sub_InicializeFrmOnline()
        Dim intInter As Integer = 0
        Dim rstLocal As DAO.Recordset
        Dim strSQL As String = ""

        ' Preenchendo lista ComboBox de numeros de portas com comunicacao serial
        For intInter = 1 To 30
            ' Thirty entries, "Com1" to "Com30", so port number n sits at index n - 1. The
            ' selection below converts gstrNumPortaCom "5" to index 4, and cmdProcurar_Click does
            ' the reverse with SelectedIndex + 1.
            cmbPort.Items.Add("Com" & intInter)
        Next
        'Selecao padrao inicial de porta de comunicacão (prioridade no persistente)
        cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)

        ' Preenchimento das baudrates
        strSQL = "SELECT * FROM BaudRate ; "
        ' Each row's Taxa value becomes one baud-rate item, in recordset order; an empty table
        ' leaves the combo empty and skips the loop.
        rstLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstLocal.EOF Then
            Do Until rstLocal.EOF
                With Me.cmbBaudRate
                    .Items.Add(rstLocal.Fields("Taxa").Value)
                End With

                rstLocal.MoveNext()
            Loop
        End If

        rstLocal.Close()

        ' Preenchimento das opções de parideade
        strSQL = "SELECT * FROM Paridade ; "

        ' Same pattern for the Paridade column. cmdProcurar_Click later maps these strings to a
        ' port configuration, matching EVEN and ODD without regard to case.
        rstLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstLocal.EOF Then
            Do Until rstLocal.EOF
                With Me.cmbParity
                    .Items.Add(rstLocal.Fields("Paridade").Value)
                End With

                rstLocal.MoveNext()
            Loop
        End If

        ' Both combos must be filled before the radio button below is checked. Checking it raises
        ' CheckedChanged, which runs SubSetPrmComm and writes text and selections into these
        ' combos.
        rstLocal.Close()

        'Selecao padrao inicial de ajuste de comunicacão (prioridade no persistente)
        If gblnAjustePadrao Then optPadrao.Checked = True Else optEspecificar.Checked = True

        ' The Ethernet port is fixed here on every initialization and shown beside the address
        ' held in gstrENIP; neither is editable on this form.
        gintENPort = 502
        Me.lblIPAddress.Text = gstrENIP
        Me.lblPortaE.Text = gintENPort.ToString

        ' A connection type of 1 shows the serial port, baud-rate and parity controls. Any other
        ' value shows the IP address and port labels instead, and the group title names the chosen
        ' kind.
        If gbytTipoConexao = 1 Then
            cmbParity.Visible = True
            lblParity.Visible = True
            cmbPort.Visible = True
            lblPortNumber.Visible = True
            cmbBaudRate.Visible = True
            lblBaudRate.Visible = True
            lblIP.Visible = False
            lblIPAddress.Visible = False
            lblPorta.Visible = False
            lblPortaE.Visible = False
            gbSettPorta.Text = "Serial"
        Else
            cmbParity.Visible = False
            lblParity.Visible = False
            cmbPort.Visible = False
            lblPortNumber.Visible = False
            cmbBaudRate.Visible = False
            lblBaudRate.Visible = False
            lblIP.Visible = True
            lblIPAddress.Visible = True
            lblPorta.Visible = True
            lblPortaE.Visible = True
            gbSettPorta.Text = "Ethernet"
        End If

        'Pintando os botões de acordo com o status da comunicação
        cmdDwl.Enabled = False
        ' Upload, Download, Stop and Com Prm stay disabled until a scan puts rows into dgViewScan.
        cmdUpl.Enabled = False
        cmdParar.Enabled = False
        cmdCommPrm.Enabled = False

    End Sub

    ''' <summary>
    ''' Each caption is looked up as a base index plus the offset in gintLanguage; with an offset of
    ''' 2, the form title reads entry 281. The title and the scan button share base 279.
    ''' </summary>
    Public Sub Sub_UpdateLanguage_frmOnline()
        Me.Text = GetStrings(279 + gintLanguage)
        Me.lblPortNumber.Text = GetStrings(69 + gintLanguage)
        Me.lblBaudRate.Text = GetStrings(70 + gintLanguage)
        Me.lblParity.Text = GetStrings(71 + gintLanguage)
        Me.optEndereco.Text = GetStrings(280 + gintLanguage)
        Me.optPadrao.Text = GetStrings(281 + gintLanguage)
        Me.optEspecificar.Text = GetStrings(282 + gintLanguage)
        Me.cmdProcurar.Text = GetStrings(279 + gintLanguage)
        Me.cmdParar.Text = GetStrings(127 + gintLanguage)
        Me.cmdDwl.Text = GetStrings(85 + gintLanguage)
        Me.cmdUpl.Text = GetStrings(86 + gintLanguage)
        Me.cmdSair.Text = GetStrings(9 + gintLanguage)
        Me.optChecarde.Text = GetStrings(361 + gintLanguage)
        Me.lbla.Text = GetStrings(362 + gintLanguage)

        ' Headers are addressed by position, so the designer's column order must match the order
        ' in which cmdProcurar_Click adds the row values.
        Me.dgViewScan.Columns(0).HeaderText = GetStrings(283 + gintLanguage)
        Me.dgViewScan.Columns(1).HeaderText = GetStrings(284 + gintLanguage)
        Me.dgViewScan.Columns(2).HeaderText = GetStrings(285 + gintLanguage)
        Me.dgViewScan.Columns(3).HeaderText = GetStrings(286 + gintLanguage)
        Me.dgViewScan.Columns(4).HeaderText = GetStrings(287 + gintLanguage)
        Me.dgViewScan.Columns(5).HeaderText = GetStrings(7 + gintLanguage)
        Me.dgViewScan.Columns(6).HeaderText = GetStrings(288 + gintLanguage)
    End Sub

    Private Sub frmOnline_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        If Me.Modal Then Me.Enabled = True ' Mono's ShowDialog disables every open form, this one too when it was shown before (Com Prm Fechar)
    End Sub
    Private Sub frmOnline_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmLook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub gbIDs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbIDs.Enter

    End Sub

    ''' <summary>
    ''' Closing also takes the application offline. It resets the menu and toolbar online items,
    ''' clears the cyclic-read flags and gintOnLineStatus, hides the Rx/Tx indicators and sets the
    ''' status text to Offline.
    ''' </summary>
    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        Me.Close()
        With frmMain
            .sub_AjustaMenuToolBar(.MnuGoOnline, Nothing, Nothing, False, ._tbToolBar_Online, Nothing, Nothing, False)
        End With
        gblnIsCyclic = False
        gblnStopCyclicRead = False
        gintOnLineStatus = 0
        frmMain.sbarLbl_Rx.Visible = False
        frmMain.sbarLbl_Tx.Visible = False
        frmMain.stBarLblOnOff.Text = "Offline"

        ' Called after the flags and status are reset, with both arguments False, the opposite of
        ' the call that opens the Ethernet link in cmdProcurar_Click.
        MCO_FunBool_AbrirConexao(False, False)

        ' Cleared last; cmdProcurar_Click refuses to scan while this polling flag is set.
        gblnIsCommPolling.IsCommPoll = False
    End Sub

    ''' <summary>
    ''' Both radio buttons route to SubSetPrmComm, so it also runs for the button being unchecked.
    ''' Because SubSetPrmComm reads only optPadrao.Checked, either call applies the same new state.
    ''' </summary>
    Private Sub optPadrao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPadrao.CheckedChanged
        SubSetPrmComm()
    End Sub

    ''' <summary>
    ''' Switches between single-address mode, where only nUpDownEndereco is editable, and range
    ''' mode, where only the start and end controls are. Both directions reset the values to address
    ''' 1.
    ''' </summary>
    Private Sub optEndereco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEndereco.CheckedChanged
        If Me.optEndereco.Checked = True Then
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False
            nUpDownEndereco.Enabled = True

            Me.nUpDownEndereco.Value = 1
            Me.nUpDownStartID.Value = 1
            Me.nUpDownEndID.Value = 1
            fbytIDInicial = 1
            fbytIDFinal = 1
        Else
            ' Range mode disables the single-address control and starts the range at 1 to 1. The
            ' fields are not touched here, since the scan rereads the controls.
            nUpDownStartID.Enabled = True
            nUpDownEndID.Enabled = True

            Me.nUpDownStartID.Value = 1
            Me.nUpDownEndID.Value = 1
            nUpDownEndereco.Enabled = False
        End If
    End Sub

    Private Sub optPadrao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPadrao.Click

    End Sub

    ''' <summary>
    ''' Scans addresses fbytIDInicial to fbytIDFinal. It opens or configures the link, sends one
    ''' request per address, validates and decodes each reply, and adds one dgViewScan row per
    ''' recognised device, counting each type in aryDevices for the dgTotalEquip summary. Every exit
    ''' path, including errors and a stop request, re-enables Procurar and Sair and disables Parar.
    ''' Upload and Com Prm come back only when rows exist, and Download also needs an open file.
    ''' </summary>
    Public Sub cmdProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcurar.Click

        Dim intInter As Integer = 0
        Dim intTemp As Integer = 0
        Dim intToProb As Integer = 0
        Dim datStart As DateTime
        Dim datDiff As TimeSpan
        Dim intID As Integer = 0
        Dim intIDMaster As Integer = 0
        Dim strRXBuffer As String = String.Empty

        Dim bytByte As Integer
        Dim shtNumByteMsg As Integer
        Dim strDevice As String = String.Empty
        Dim strFirmwareVersion As String
        Dim strNumSerie As String
        Dim strNomeEquipamento As String = String.Empty     'Nome padrão do equipamento
        Dim intIDvers As Integer
        Dim strQuery As String = String.Empty
        Dim rtbTemp As DAO.Recordset

        Dim blnResp As Boolean = False
        Dim strPortaSerial As String = String.Empty
        Dim aryDevices() As Integer
        Dim bytSendToID As Byte
        Dim strData As String = String.Empty
        Dim strSQL As String
        Dim rstLocal As DAO.Recordset
        Dim strArray() As String
        Dim strTempData As String
        Dim intTempRow As Integer

        Dim FWVer As Integer
        Dim UserFWVer As Integer

        ' Buttons are locked for the duration so no second scan, upload or exit can start while
        ' DoEvents pumps messages; only Parar stays clickable.
        fblnStopScan = False
        cmdParar.Enabled = True
        cmdUpl.Enabled = False
        cmdProcurar.Enabled = False
        cmdCommPrm.Enabled = False
        cmdDwl.Enabled = False
        cmdSair.Enabled = False

        Try
            gblnComeFromFindId = False

            ' No scan starts while another communication poll is active; the buttons are restored
            ' to their pre-scan state and the method returns.
            If gblnIsCommPolling.IsCommPoll Then
                MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
                If dgViewScan.Rows.Count > 0 Then
                    cmdUpl.Enabled = True
                    cmdCommPrm.Enabled = True

                    If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                End If
                cmdParar.Enabled = False
                cmdSair.Enabled = True
                cmdProcurar.Enabled = True
                Exit Sub
            End If
            lblInformation.Text = ""
            gblnStopLooking = False

            ' Serial types are those below tipoCONEXAO_ETHERNET. The chosen parity becomes a
            ' configuration string: "odd" compares equal to "ODD" under CompareMethod.Text and
            ' gives "O,8,1", while any unmatched text, such as "None", falls to "N,8,1".
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                ' With no parity selected, SelectedItem is Nothing and ToString throws, so the
                ' Catch below reports a generic error.
                gstrParidade = cmbParity.SelectedItem.ToString

                If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
                    gstrConfigPorta = "E,8,1"
                ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
                    gstrConfigPorta = "O,8,1"
                Else
                    gstrConfigPorta = "N,8,1"
                End If

                ' Combo index 0 is "Com1", so index 4 stores "5".
                gstrNumPortaCom = (cmbPort.SelectedIndex + 1).ToString
                gstrBaudRate = cmbBaudRate.SelectedItem.ToString
                blnResp = False
                strPortaSerial = Nothing

                ' MCO_SubChecaPortaCom reports a problem by setting blnResp to True and placing
                ' the message in strPortaSerial. That message is shown and the scan ends before
                ' the port is configured.
                MCO_SubChecaPortaCom(blnResp, strPortaSerial)

                If blnResp = True Then
                    MsgBox(strPortaSerial, MsgBoxStyle.Critical, gcstPrgExcp)
                    If dgViewScan.Rows.Count > 0 Then
                        cmdUpl.Enabled = True
                        cmdCommPrm.Enabled = True

                        If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                    End If

                    cmdParar.Enabled = False
                    cmdSair.Enabled = True
                    cmdProcurar.Enabled = True

                    Exit Sub
                End If

                ' Applies baud rate, configuration string and port number; a failure is signalled
                ' through gblnErrorPortNumber rather than a return value.
                MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber Then
                    If dgViewScan.Rows.Count > 0 Then
                        cmdUpl.Enabled = True
                        cmdCommPrm.Enabled = True

                        If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                    End If
                    cmdParar.Enabled = False
                    cmdSair.Enabled = True
                    cmdProcurar.Enabled = True
                    Exit Sub
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then 'ETH
                ' On Ethernet the connection is opened here. A failure also clears the rows of an
                ' earlier scan, unlike the serial failure paths, which keep them.
                If Not MCO_FunBool_AbrirConexao(True, True) Then
                    cmdParar.Enabled = False
                    cmdSair.Enabled = True
                    cmdProcurar.Enabled = True
                    dgViewScan.Rows.Clear()
                    Exit Sub
                End If
            End If

            ' Earlier results are cleared only after the link is ready, so they survive a failed
            ' serial setup.
            Application.UseWaitCursor = True
            dgViewScan.Rows.Clear()
            dgTotalEquip.Rows.Clear()
            strData = Nothing

            ' In single-address mode both ends equal nUpDownEndereco. In range mode, reversed
            ' bounds are first swapped in the controls: start 10 and end 3 become start 3 and end
            ' 10, and the loop then polls 3 through 10.
            If optEndereco.Checked Then
                fbytIDInicial = CByte(Me.nUpDownEndereco.Value)
                fbytIDFinal = CByte(Me.nUpDownEndereco.Value)
            Else
                If nUpDownStartID.Value > nUpDownEndID.Value Then
                    intTempRow = CInt(nUpDownEndID.Value)
                    nUpDownEndID.Value = nUpDownStartID.Value
                    nUpDownStartID.Value = intTempRow
                End If
                fbytIDInicial = CByte(Me.nUpDownStartID.Value)
                fbytIDFinal = CByte(Me.nUpDownEndID.Value)
            End If

            frmMain.sbarLbl_Rx.Visible = True
            frmMain.sbarLbl_Tx.Visible = True
            datStart = Date.Now
            ' ReDim 40 gives indices 0 to 40. Every device ID this method accepts lies between 1
            ' and 34, so aryDevices(intID) stays in range.
            ReDim aryDevices(40)

            For intTempRow = 0 To aryDevices.Length - 1
                aryDevices(intTempRow) = 0
            Next

            ' One pass per address; the request sent is the address byte followed by the byte 17.
            For intInter = fbytIDInicial To fbytIDFinal
                ' Progress text names the address being polled; Refresh repaints the label before
                ' the blocking exchange.
                lblInformation.Text = GetStrings(413 + gintLanguage) & " " & GetStrings(414 + gintLanguage) & " " & intInter
                gblnComeFromFindId = True
                Me.Refresh()

                strData = Chr(intInter) & Chr(17)
                ' The inner loop runs exactly once, with bytSendToID fixed at 1 while the polled
                ' address travels inside strData. An Exit For inside it leaves only this pass, and
                ' the scan continues with the next address.
                For intTemp = 1 To 1
                    strRXBuffer = Nothing
                    bytSendToID = CByte(intTemp)
                    ' A failed exchange aborts the whole scan rather than skipping the address,
                    ' and the summary grid is not rebuilt on this path.
                    If Not MCO_FunboolEnvRecDado(bytSendToID, strData, strRXBuffer, 18, False, 10000) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        If dgViewScan.Rows.Count > 0 Then
                            cmdUpl.Enabled = True
                            cmdCommPrm.Enabled = True
                            If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                        End If

                        cmdParar.Enabled = False
                        cmdSair.Enabled = True
                        cmdProcurar.Enabled = True

                        ' Status text on abort; rows gathered before the failure stay in the grid.
                        lblInformation.Text = GetStrings(289 + gintLanguage)
                        frmMain.sbarLbl_Rx.Visible = False
                        frmMain.sbarLbl_Tx.Visible = False

                        Application.UseWaitCursor = False

                        Exit Sub
                    Else
                        ' On serial links, DoEvents lets a click on Parar run cmdParar_Click
                        ' during the scan, and the flag it sets is seen just below.
                        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()

                        ' A stop keeps the rows found so far and rebuilds the per-type summary
                        ' from aryDevices before returning.
                        If fblnStopScan Then
                            fblnStopScan = False
                            MsgBox(GetStrings(168 + gintLanguage), MsgBoxStyle.Information, GetStrings(103 + gintLanguage))

                            If dgViewScan.Rows.Count > 0 Then
                                cmdUpl.Enabled = True
                                cmdCommPrm.Enabled = True

                                If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                            End If
                            cmdParar.Enabled = False
                            cmdSair.Enabled = True
                            cmdProcurar.Enabled = True
                            lblInformation.Text = GetStrings(290 + gintLanguage)
                            Application.UseWaitCursor = False

                            frmMain.sbarLbl_Rx.Visible = False
                            frmMain.sbarLbl_Tx.Visible = False

                            ' Same summary build as after a complete scan. Each nonzero counter
                            ' gives one row, named from Equipamento as Nome, "/V" and Versao, with
                            ' the count beside it; an ID that has no table row is skipped.
                            dgTotalEquip.Rows.Clear()
                            For intTempRow = 0 To aryDevices.Length - 1
                                If aryDevices(intTempRow) <> 0 Then
                                    strSQL = "SELECT * FROM Equipamento WHERE Id = " & intTempRow & " ;"
                                    rstLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                    If Not rstLocal.EOF Then
                                        strTempData = rstLocal.Fields("Nome").Value.ToString & "/V" & rstLocal.Fields("Versao").Value.ToString
                                        strArray = New String() {strTempData, CStr(aryDevices(intTempRow))}
                                        dgTotalEquip.Rows.Add(strArray)
                                        dgTotalEquip.Refresh()
                                    End If
                                    rstLocal.Close()
                                End If
                            Next
                            Exit Sub
                        End If

                        ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before
                        ' MCO_funbool_ComparaCRC checks it. A reply of two characters or fewer is
                        ' ignored, and a failed check skips this address.
                        MCO_Sub_GeraCRC_TCP_Com(strRXBuffer)
                        If Len(strRXBuffer) > 2 Then
                            If Not MCO_funbool_ComparaCRC(strRXBuffer) Then
                                Exit For
                            End If

                            'eliminando *NAK*
                            If Asc(Mid(strRXBuffer, 2, 1)) = &H91 Then Exit For

                            ' Per-address values are reset so nothing from the previous reply
                            ' leaks into this row, apart from fintStatus, which is a field.
                            intIDMaster = 0
                            intID = 0
                            strNomeEquipamento = ""
                            FWVer = 0
                            UserFWVer = 0
                            intToProb = 0
                            strFirmwareVersion = ""
                            intIDvers = 0
                            strDevice = ""
                            strNumSerie = ""
                            blnResp = False
                            strQuery = String.Empty

                            ' Reply layout, 1-based: character 3 holds a count that must be at
                            ' least 8, and character 4 must equal 222. Character 5 goes to
                            ' intIDMaster, 6 and 7 form the device ID high byte first, 8 and 9 are
                            ' the first two version parts, 10 and 11 form intIDvers, 12 is the
                            ' third version part and 13 the status. Any other reply ends the pass
                            ' with no row.
                            bytByte = Asc(Mid(strRXBuffer, 4, 1))
                            If bytByte = 222 Then
                                shtNumByteMsg = Asc(Mid(strRXBuffer, 3, 1))
                                If shtNumByteMsg >= 8 Then
                                    intIDMaster = Asc(Mid(strRXBuffer, 5, 1)) ' identifica se é super-slave
                                    ' A two-byte, high-first ID: characters 0 and 26 give 0 * 256
                                    ' + 26 = 26. Characters 1 and 2 would give 258, which matches
                                    ' no branch below and skips the address.
                                    intID = (Asc(Mid(strRXBuffer, 6, 1)) * 256) + Asc(Mid(strRXBuffer, 7, 1))
                                    FWVer = Asc(Mid(strRXBuffer, 8, 1))
                                    UserFWVer = Asc(Mid(strRXBuffer, 9, 1))

                                    ' O número de versão do boot não é usado.

                                    If intID = 1 Or _
                                       intID = 4 Or _
                                       intID = 5 Or _
                                       intID = 6 Then

                                        ' -1 marks the third version part as absent. It is read
                                        ' only when the first two parts are high enough: at least
                                        ' 3 and 1 for ID 4, or at least 2 and 1 for IDs 1, 5 and
                                        ' 6.
                                        intToProb = -1
                                        If intID = 4 Then
                                            If FWVer >= 3 And UserFWVer >= 1 Then intToProb = Asc(Mid(strRXBuffer, 12, 1))
                                        Else
                                            If FWVer >= 2 And UserFWVer >= 1 Then intToProb = Asc(Mid(strRXBuffer, 12, 1))
                                        End If

                                        ' Each part is zero-padded to two digits and the parts are
                                        ' joined with dots. Parts 3, 12 and 5 give "03.12.05",
                                        ' while a missing third part gives a two-part string such
                                        ' as "02.00".
                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString

                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb <> -1 Then
                                            If intToProb < 10 Then
                                                strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                            Else
                                                strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                            End If
                                        End If

                                    ElseIf intID = 2 Or _
                                           intID = 26 Then

                                        ' From here on, each branch always reads character 12 as
                                        ' the third version part. Every branch except the one for
                                        ' IDs 10 and 12 to 15 also reads the status from character
                                        ' 13.
                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))
                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))

                                    ElseIf intID = 11 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))

                                    ElseIf intID = 12 Or _
                                           intID = 13 Or _
                                           intID = 14 Or _
                                           intID = 15 Or intID = 10 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                    ElseIf intID = 19 Or _
                                           intID = 34 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))

                                    ElseIf intID = 22 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))
                                    ElseIf intID = 24 Or _
                                           intID = 25 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))
                                    ElseIf intID = 27 Then

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))
                                    ElseIf intID = 30 Then  ' XJ102

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))
                                    ElseIf intID = 31 Then  ' XM152

                                        intToProb = Asc(Mid(strRXBuffer, 12, 1))

                                        If FWVer < 10 Then
                                            strFirmwareVersion = "0" & FWVer.ToString
                                        Else
                                            strFirmwareVersion = FWVer.ToString
                                        End If

                                        If UserFWVer < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & UserFWVer.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & UserFWVer.ToString
                                        End If

                                        If intToProb < 10 Then
                                            strFirmwareVersion = strFirmwareVersion & ".0" & intToProb.ToString
                                        Else
                                            strFirmwareVersion = strFirmwareVersion & "." & intToProb.ToString
                                        End If

                                        fintStatus = Asc(Mid(strRXBuffer, 13, 1))
                                    Else
                                        ' An unlisted ID ends this pass with neither a row nor a
                                        ' count.
                                        Exit For    ' não é um dos equipamentos suportados
                                    End If
                                    ' The display name is Nome, "/V" and Versao from Equipamento;
                                    ' when no row matches, strNomeEquipamento stays empty. The
                                    ' Upload, Download and Com Prm handlers later parse this name
                                    ' back.
                                    strQuery = "SELECT * FROM Equipamento WHERE Id = " & intID & " ;"
                                    rtbTemp = gdbConst.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                    If Not rtbTemp.EOF Then
                                        strNomeEquipamento = rtbTemp.Fields("Nome").Value.ToString & "/V" & _
                                                             rtbTemp.Fields("Versao").Value.ToString
                                    End If

                                    rtbTemp.Close()
                                    ' Counted before SubReadComd51 runs, so a device whose
                                    ' follow-up read sets blnResp is tallied in the summary even
                                    ' though it gets no dgViewScan row.
                                    aryDevices(intID) = aryDevices(intID) + 1

                                    ' Also high byte first: characters 1 and 44 give 1 * 256 + 44
                                    ' = 300.
                                    intIDvers = Asc(Mid(strRXBuffer, 10, 1)) * 256 + Asc(Mid(strRXBuffer, 11, 1))
                                    ' Fills strDevice and strNumSerie for the row; a True blnResp
                                    ' drops this address from the grid.
                                    SubReadComd51(intInter, strDevice, strNumSerie, intID, blnResp, strFirmwareVersion, CShort(bytByte))

                                    If blnResp Then Exit For

                                    ' The other handlers read this column order back by index: 0
                                    ' address, 1 name, 3 version, 4 intIDvers, 5 device, 6 serial
                                    ' number and 7 status.
                                    dgViewScan.Rows.Add(New String() {intInter.ToString, strNomeEquipamento, _
                                                        "LANNETOR", strFirmwareVersion, intIDvers.ToString, strDevice, strNumSerie, CStr(fintStatus)})
                                    ' The newest row is scrolled to and selected, so CurrentRow,
                                    ' which Upload, Download and Com Prm act on, defaults to the
                                    ' last device found.
                                    ' Mono's GetLastRow(None) matches no row (-1); the last row is Count - 1.
                                    dgViewScan.FirstDisplayedScrollingRowIndex = (dgViewScan.Rows.Count - 1)
                                    dgViewScan.Rows((dgViewScan.Rows.Count - 1)).Selected = True
                                    dgViewScan.Rows((dgViewScan.Rows.Count - 1)).Cells(1).Selected = True
                                    dgViewScan.Refresh()
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            Next

            ' An empty grid after the loop means no device answered usefully, and that is reported
            ' as an error. Otherwise the summary is rebuilt and the buttons are re-enabled.
            If dgViewScan.Rows.Count > 0 Then
                dgTotalEquip.Rows.Clear()

                For intTempRow = 0 To aryDevices.Length - 1
                    If aryDevices(intTempRow) <> 0 Then
                        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intTempRow & " ;"
                        rstLocal = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If Not rstLocal.EOF Then
                            strTempData = rstLocal.Fields("Nome").Value.ToString & "/V" & rstLocal.Fields("Versao").Value.ToString
                            strArray = New String() {strTempData, CStr(aryDevices(intTempRow))}
                            dgTotalEquip.Rows.Add(strArray)
                            dgTotalEquip.Refresh()
                        End If
                        rstLocal.Close()
                    End If
                Next

                cmdUpl.Enabled = True
                cmdCommPrm.Enabled = True
                If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
                cmdParar.Enabled = False
                cmdSair.Enabled = True
                cmdProcurar.Enabled = True
                Application.UseWaitCursor = False

                ' Only the minutes and seconds of the elapsed span are shown: 1 minute 5 seconds
                ' appears as 65 s.
                datDiff = Date.Now - datStart 'calculando o tempo de busca

                lblInformation.Text = GetStrings(415 + gintLanguage) & " " & GetStrings(416 + gintLanguage) & " " & _
                                      CStr(datDiff.Minutes * 60 + datDiff.Seconds) & " s"

                ' The status bar reads Offline after a scan; going online happens only after an
                ' upload or download succeeds.
                frmMain.stBarLblOnOff.Text = "Offline"
                frmMain.sbarLbl_Rx.Visible = False
                frmMain.sbarLbl_Tx.Visible = False
            Else
                MsgBox(GetStrings(292 + gintLanguage), MsgBoxStyle.Critical)
                Application.UseWaitCursor = False
                cmdParar.Enabled = False
                cmdSair.Enabled = True
                cmdProcurar.Enabled = True
                lblInformation.Text = GetStrings(289 + gintLanguage)
                frmMain.sbarLbl_Rx.Visible = False
                frmMain.sbarLbl_Tx.Visible = False
            End If

            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Any exception, including a missing combo selection, shows a generic message and
            ' restores the buttons and indicators.
            MsgBox(GetStrings(99 + gintLanguage))
            Application.UseWaitCursor = False

            If dgViewScan.Rows.Count > 0 Then
                cmdUpl.Enabled = True
                cmdCommPrm.Enabled = True
                If gobjFileStatus.FileOpened Then cmdDwl.Enabled = True
            End If
            cmdParar.Enabled = False
            cmdSair.Enabled = True
            cmdProcurar.Enabled = True
            lblInformation.Text = GetStrings(289 + gintLanguage)

            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Only raises flags. The scan loop in cmdProcurar_Click reads fblnStopScan after each
    ''' exchange, and gblnStopLooking is set back to False at the start of each scan, upload and
    ''' download.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        fblnStopScan = True
        gblnStopLooking = True
    End Sub

    ''' <summary>
    ''' Uploads from the selected device. It snapshots the current row into gArrayScan and
    ''' gtypCmdLook, derives the device type from the name column and starts a new configuration. It
    ''' then runs MCO_FunBoolUpload and opens the editor form that matches the type reported by
    ''' Sub_GetIDandNomeEqui.
    ''' </summary>
    Private Sub cmdUpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpl.Click
        Dim intInter As Integer = 0
        Dim blnCorrectData As Boolean
        Dim intApteID As Integer = 0
        Dim strCommand As String = ""
        Dim row As Integer
        Dim intDevice As Integer
        Dim strTempData As String
        Dim srtTempData2() As String
        Dim shtTempParam As Short

        row = dgViewScan.CurrentRow.Index
        ' ReDim n gives n + 1 slots, so gArrayScan holds every cell plus one extra slot at the end
        ' that records the requested operation.
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)
        Application.UseWaitCursor = True
        For intInter = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            Application.DoEvents()
            gArrayScan(intInter) = dgViewScan.CurrentRow.Cells(intInter).Value.ToString
        Next

        'preenchendo estrutura que carrega infos do comando look
        gtypCmdLook.intID = gArrayScan(0)
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)
        gtypCmdLook.strLANNETOR = gArrayScan(2)
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)
        gtypCmdLook.intSerialNumber = gArrayScan(4)
        gtypCmdLook.strConfiguration = gArrayScan(5)
        gtypCmdLook.strDataHora = gArrayScan(6)
        gtypCmdLook.intStatus = gArrayScan(7)

        ' The name column has the form Nome, "/V", Versao, so the last "/" piece starts with V and
        ' its second character is the version digit: "ABC/V3" yields 3. Only one digit is taken,
        ' so "V12" yields 1.
        strTempData = gArrayScan(1)
        srtTempData2 = strTempData.Split("/"c)
        strTempData = srtTempData2(srtTempData2.GetUpperBound(0))
        strTempData = strTempData.Substring(1, 1)
        shtTempParam = CShort(strTempData)
        ' The name and version digit are mapped back to a device type number for gtypCmdLook.
        intDevice = MDB_FunIntGetIDDevice(srtTempData2(0), shtTempParam)
        gtypCmdLook.intTipoEquipamento = intDevice

        gblnStopLooking = False
        ' Operation marker 1 in the extra slot; the Select below reads it back through
        ' gArrayScan.Length - 1.
        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 1

        ' Depois de recuperar a informação do equipamento, deve-se atribuir para a variavel gbytID o número do ID 
        ' para que possa-se trabalhar com o equipamento selecionado(sub-sequentes chamada a funcao 
        gbytID = CInt(gArrayScan(0))
        ' gbytID, set from column 0 just above, is the address every later call works with.
        frmMain.stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & " " & gbytID

        blnCorrectData = False
        ' A True result from Sub_VerificarSeConfigAberta ends the upload before any communication
        ' takes place.
        Call Sub_VerificarSeConfigAberta(blnCorrectData)

        If blnCorrectData Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True
        ' Runs before the upload so the transfer fills a fresh configuration; gstrEquip, used in
        ' the window title, is read after it.
        Call Sub_IniciaNovaConfiguracao()
        frmMain.Text = "SellaTra [" & gstrEquip & "]"

        ' The default flag survives only for address 1 at 19200 baud with parity None, exactly the
        ' values SubSetPrmComm forces in default mode.
        If Not gbytID = 1 Or Not gstrBaudRate = "19200" Or Not StrComp(gstrParidade, "None", CompareMethod.Text) = 0 Then gblnAjustePadrao = False

        gblnUploading = True

        ' Only markers 1 and 5 run an upload, and 2 does nothing; this handler always stores 1.
        Select Case gArrayScan(gArrayScan.Length - 1)
            Case 1, 5 ' DMON com Wizard
                Me.Visible = False
                Application.DoEvents()
                frmMain.Visible = True
                Application.DoEvents()
                ' This form is hidden before the transfer so the main window is in front.
                ' Sub_GetIDandNomeEqui then supplies the type number and table prefix used by both
                ' result paths.
                blnCorrectData = MCO_FunBoolUpload()
                Call Sub_GetIDandNomeEqui(intApteID, strCommand)

                ' A False result takes the path that goes online and opens the editor; a True
                ' result takes the path that discards the uploaded tables.
                If Not blnCorrectData Then
                    gblnUpload = True
                    frmMain.Enabled = True
                    ' Mono re-enables the other windows only when a dialog ends through DialogResult, not Hide.
                    If Me.Modal Then Me.DialogResult = DialogResult.OK Else Me.Hide()
                    Application.DoEvents()
                    ' Marks the uploaded data as an open file, which also lets a later scan enable
                    ' Download.
                    gobjFileStatus.FileOpened = True
                    gobjFileStatus.FileSaved = False
                    gobjFileStatus.Modified = False
                    frmMain.Sub_IndicarMudanca(True)
                    frmMain.Sub_GoOnline()
                    ' The online bit set here is what makes a new frmOnline skip
                    ' Sub_InicializeFrmOnline.
                    gintOnLineStatus = gintOnLineStatus Or gcstOnlineState

                    Select Case intApteID
                        Case 1, 5, 6   ' Parte do arquivo de config um conjunto de registros que serão utilizados para popular o DBtrab
                            frmConfigDM310.Show()
                            frmConfigDM310.Enabled = True
                            Mod_Sub_AtualizarArrayConfigAlarm()
                        Case 2 ' XM210
                            frmXM210Explorer.Show()
                        Case 3 ' Reservado para M200
                        Case 4 ' PSM750
                            frmPSM750.Close()
                            frmPSM750.Show()
                        Case 10 ' I200
                            frmI200_Explorer.Show()
                        Case 11 ' KM710
                            frmKM710_Explorer.Show()
                        Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                            frmXM101_Explorer.Show()
                        Case 19, 34 ' SD3000-SD3500
                            frmSD3000_Explorer.Show()
                        Case 22 ' IM111
                            frmIM111_Explorer.Show()
                        Case 24, 25 ' XM112
                            frmXM112_Explorer.Show()
                        Case 26 ' XM210ETH
                            frmXM210ETHExplorer.Show()
                        Case 27 ' I210
                            frmI210_Explorer.Show()
                        Case 30 ' XJ102
                            frmXJ102_Explorer.Show()
                        Case 31 ' XM152
                            frmXM152_Explorer.Show()
                    End Select

                    With frmMain
                        .sub_AjustaMenuToolBar(.mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    End With
                    gblnUpload = False
                Else
                    gblnUploading = False

                    Select Case intApteID
                        ' Types 1, 5 and 6 keep their tables as uploaded.
                        Case 1, 5, 6    ' Caso alguma conf não tenha subido corretamente
                        Case Else
                            Try
                                MsgBox("Os dados de upload serão descartados. O SellaTra irá usar a configuração inicial como referência.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                                ' The replacement runs in a fixed order: drop prefix_Config, copy
                                ' prefix_Config_Atual into its place in Trab.mdb, then drop
                                ' prefix_Config_Atual. Any exception, such as a table that does
                                ' not exist, is ignored and leaves the later steps undone.
                                Mod_DataBase.ModSub_DeletaTabela(gdbTrab, strCommand & "_Config")
                                ModSub_CopiaTabela(strCommand & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strCommand & "_Config")
                                Mod_DataBase.ModSub_DeletaTabela(gdbTrab, strCommand & "_Config_Atual")
                            Catch ex As Exception
                                ' ainda não existe
                            End Try
                    End Select

                    Select Case intApteID
                        Case 1, 5, 6   ' Parte do arquivo de config um conjunto de registros que serão utilizados para popular o DBtrab
                            frmConfigDM310.Show()
                        Case 2
                            frmXm210AlarmeConfig.Show()
                        Case 3 ' Reservado para M200
                        Case 4 ' PSM750
                            frmPSM750.Close()
                            frmPSM750.Show()
                        Case 10 ' I200
                            frmI200_Explorer.Show()
                        Case 11 ' KM710
                            frmKM710_Explorer.Show()
                        Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                            frmXM101_Explorer.Show()
                        Case 22 ' IM111
                            frmIM111_Explorer.Show()
                        Case 24, 25 ' XM112
                            frmXM112_Explorer.Show()
                        Case 27 ' I210
                            frmI210_Explorer.Show()
                        Case 30 ' XJ102
                            frmXJ102_Explorer.Show()
                        Case 31 ' XM152
                            frmXM152_Explorer.Show()
                    End Select
                    ' The form comes back for another attempt, and the application returns to
                    ' offline.
                    Me.Visible = True
                    Application.DoEvents()
                    lblInformation.Text = GetStrings(294 + gintLanguage)
                    gintOnLineStatus = 0
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    frmMain.stBarLblOnOff.Text = "Offline"
                End If
            Case 2 ' DMON sem Wizard
        End Select
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Downloads the open configuration file to the selected device. It snapshots the row and
    ''' checks that the row's device type matches the file's type, checking firmware where needed.
    ''' It offers to save unsaved changes, then calls the type's download routine and opens its
    ''' editor on success.
    ''' </summary>
    Private Sub cmdDwl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDwl.Click
        Dim intInter As Integer = 0
        Dim blnCorrectData As Boolean
        Dim row As Integer
        Dim intDevice As Integer
        Dim shtEquip As Short = 0
        Dim intSelEqType As Integer
        Dim strMsgForUser As String
        Dim strDevice As String = ""
        Dim strTempData As String = String.Empty
        Dim srtTempData2() As String
        Dim shtTempParam As Short = 0
        Dim intWMajor, intWMinor, intWMaintenance As Integer
        Dim Flg As Boolean

        row = dgViewScan.CurrentRow.Index

        ' Same layout as in cmdUpl_Click; cells are copied here as raw values, not as strings.
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)

        For intInter = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            gArrayScan(intInter) = dgViewScan.CurrentRow.Cells(intInter).Value
        Next

        'preenchendo estrutura que carrega infos do comando look
        gtypCmdLook.intID = gArrayScan(0)
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)
        gtypCmdLook.strLANNETOR = gArrayScan(2)
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)
        gtypCmdLook.intSerialNumber = gArrayScan(4)
        gtypCmdLook.strConfiguration = gArrayScan(5)
        gtypCmdLook.strDataHora = gArrayScan(6)
        gtypCmdLook.intStatus = gArrayScan(7)

        ' Marker 3 distinguishes a download from the marker 1 stored by Upload and Com Prm.
        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 3

        ' Depois de recupear a informação do equipamento, deve-se atribuir para a variavel gbytID o número do ID 
        ' para que possa-se trabalhar com o equipamento selecionado(sub-sequentes chamada a funcao 
        gbytID = Val(gArrayScan(0))
        frmMain.stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & " " & gbytID
        gstrEquip = gArrayScan(1)

        ' Version digit parsed as in cmdUpl_Click; gstrEquip was taken from the same name just
        ' above, for the window title.
        strTempData = gArrayScan(1)
        srtTempData2 = strTempData.Split("/"c)
        strTempData = srtTempData2(srtTempData2.GetUpperBound(0))
        strTempData = strTempData.Substring(1, 1)
        shtTempParam = CShort(strTempData)

        gblnStopLooking = False
        intSelEqType = 0

        strMsgForUser = String.Empty

        ' intSelEqType is the type of the loaded configuration, while intDevice below is the type
        ' of the selected row.
        Call Sub_GetIDandNomeEqui(intSelEqType, strMsgForUser)

        intDevice = MDB_FunIntGetIDDevice(srtTempData2(0), shtTempParam)
        gtypCmdLook.intTipoEquipamento = intDevice

        ' A mismatch between the two shows the same message, hides the Rx/Tx indicators, keeps
        ' this form visible and ends the download. Type 3 and any unlisted type pass without a
        ' check, and for 19 and 34 either value on the row is accepted.
        Select Case intSelEqType
            Case 1, 5, 6
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                Else
                    intWMajor = 0
                    intWMinor = 0
                    intWMaintenance = 0
                    ' For types 1, 5 and 6 the device firmware is read; when sensorSignal is 1,
                    ' versions below 2.9 stop the download. For example, 2.8 stops, while 2.9 and
                    ' 3.0 proceed.
                    Flg = FunGetFirmwareVersion(intWMajor, intWMinor, intWMaintenance)

                    ' Não é suportado antes da versão 2.9 do firmware DM310!!
                    If ((intWMajor < 2) Or (intWMajor = 2 And intWMinor < 9)) And sensorSignal = 1 Then
                        MsgBox(GetStrings(633 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            Case 2
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If

            Case 3
            Case 4
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 10 ' I200
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 11 ' KM710
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 19, 34 ' SD3000-SD3500
                If Not (intDevice = 19 Or intDevice = 34) Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 22 ' IM111
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case 24, 25
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case Is = 27        '(I210)
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case Is = 30        '(XJ102)
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
            Case Is = 31        '(XM152)
                If Not intDevice = intSelEqType Then
                    Call MsgBox(GetStrings(295 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                    frmMain.sbarLbl_Rx.Visible = False
                    frmMain.sbarLbl_Tx.Visible = False
                    Me.Visible = True
                    Exit Sub
                End If
        End Select

        ' Asked when an opened file was never saved, or was saved and then modified.
        If (gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved) Or _
           (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
            ' OkCancel (1) Or YesNoCancel (3) is 3, so the box shows Yes, No and Cancel. Yes saves
            ' first, No downloads without saving, and Cancel returns.
            Select Case MsgBox(GetStrings(296 + gintLanguage), MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, GetStrings(195 + gintLanguage))
                Case MsgBoxResult.Yes
                    frmMain.cmdFileSave()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        frmMain.Text = "SellaTra [" & gstrEquip & "]"

        ' Same rule as in cmdUpl_Click.
        If Not gbytID = 1 Or Not gstrBaudRate = "19200" Or Not StrComp(gstrParidade, "None", CompareMethod.Text) = 0 Then gblnAjustePadrao = False
        Me.Visible = False
        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True
        Dim FWVer, UserFWVer, SerialNumber As Integer
        blnCorrectData = False

        ' Each type has its own download routine, and most first run a matching
        ' Mod_AtualizaDBCanal step. Type 3 sets nothing, leaving blnCorrectData False.
        Select Case intSelEqType
            ' Para a versão Majeure, o Wizard dever usado para fazer o MAP do equipamento
            Case 1, 5, 6 ' DM-310
                FWVer = 0
                UserFWVer = 0
                SerialNumber = 0
                blnCorrectData = FunGetFirmwareVersion(FWVer, UserFWVer, SerialNumber)
                ' A warning only, not an abort: at version 2.8, the third part must be at least 8.
                ' So 2.8.7 warns, while 2.8.8 and 2.9 do not.
                If (FWVer > 2) Or (FWVer = 2 And UserFWVer > 8) Or (FWVer = 2 And UserFWVer = 8 And SerialNumber >= 8) Then
                Else
                    MsgBox("A versão atual de firmware " & gtypCmdLook.strFirmwareVersion & " não suporta a configuração do 'MODO RELE'. Estes parametros não serão enviados para a DM-310", MsgBoxStyle.Exclamation)
                End If
                ' The FunGetFirmwareVersion result is overwritten here; the download runs whether
                ' or not the warning was shown.
                blnCorrectData = MCM_FunBool_Download()
            Case 2 ' XM210
                Mod_AtualizaDBCanalXM210()
                blnCorrectData = MCM_FunBool_Download_XM210()
            Case 3 ' Reservado para M200
            Case 4 ' PSM750
                blnCorrectData = FunBln_DownConfigPSM750A()
            Case 10 ' I200
                blnCorrectData = FunBln_DownConfigI200()
            Case 11 ' KM710
                blnCorrectData = FunBln_DownConfigKM710()
            Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                Mod_AtualizaDBCanalXM101()
                blnCorrectData = FunBln_DownConfigXM101()
            Case 19, 34 ' SD3000-SD3500
                frmSD3000_Config.disableSRETDwl()
                frmMain.Enabled = True : frmSD3000_Explorer.Enabled = True ' Mono's ShowDialog disabled every open form, and Mono's Close ignores a disabled form
                frmSD3000_Explorer.Close() ' Segurança... SRet não pode acessar outros TOA enquanto upando/descarregando
                Mod_AtualizaDBCanalSD3000()
                blnCorrectData = MCM_FunBool_Download_SD3000()
            Case 22 ' IM111
                Mod_AtualizaDBCanalIM111()
                blnCorrectData = FunBln_DownConfigIM111()
            Case 24, 25
                Mod_AtualizaDBCanalXM112()
                blnCorrectData = FunBln_DownConfigXM112()
            Case Is = 26 'xm210 eth
                Mod_AtualizaDBCanalXM210ETH()
                blnCorrectData = MCM_FunBool_Download_XM210()
            Case 27 ' I210
                Mod_AtualizaDBCanalI210()
                blnCorrectData = FunBln_DownConfigI210()
            Case 30
                Mod_AtualizaDBCanalXJ102()
                blnCorrectData = FunBln_DownConfigXJ102()
            Case 31
                Mod_AtualizaDBCanalXM152()
                blnCorrectData = FunBln_DownConfigXM152()
        End Select

        ' Success shows the type's editor and closes or hides this form. It then cuts
        ' gAsyncCmmdSend back to one element, goes online, and asks any open transfer window to
        ' reread its communication parameters.
        If blnCorrectData Then
            Application.DoEvents()

            gintOnLineStatus = gintOnLineStatus Or gcstOnlineState
            Select Case intSelEqType
                Case 1, 5, 6   ' Parte do arquivo de config um conjunto de registros que serão utilizados para popular o DBtrab
                    frmConfigDM310.Show()
                Case 2 ' XM210
                    frmXM210Explorer.Show()
                Case 3 ' Reservado para M200
                Case 4 ' PSM750
                    frmPSM750.Close()
                    frmPSM750.Show()
                Case 10 ' I200
                    frmI200_Explorer.Show()
                Case 11 ' KM710
                    frmKM710_Explorer.Show()
                Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                    frmXM101_Explorer.Show()
                Case 19, 34 ' SD3000-SD3500
                    frmSD3000_Explorer.Show()
                Case 22 ' IM111
                    frmIM111_Explorer.Show()
                Case 24, 25 ' XM112
                    frmXM112_Explorer.Show()
                Case 26 ' XM210ETH 
                    frmXM210ETHExplorer.Show()
                Case 27 ' I210
                    frmI210_Explorer.Show()
                Case 30 ' XJ102
                    frmXJ102_Explorer.Show()
                Case 31 ' XM152
                    frmXM152_Explorer.Show()
            End Select
            frmMain.Enabled = True
            If Me.Modal Then Me.DialogResult = DialogResult.OK Else Me.Hide()
            gintOnLineStatus = gintOnLineStatus Or gcstOnlineState

            ReDim gAsyncCmmdSend(0)

            frmMain.Sub_GoOnline()
            ' The windows are found by name, and at most one of the two is notified.
            If MGE_CheckIsFormOpened("frmXM210_Dwl_Up") Then
                frmXM210_Dwl_Up.SubCmdAssynLerPrmComm()
            ElseIf MGE_CheckIsFormOpened("frmSD3000_Dwl_Up") Then
                frmSD3000_Dwl_Up.SubCmdAssynLerPrmComm()
            End If
            Application.UseWaitCursor = False
        Else    ' Troca tela apenas em caso de erro
            ' On failure, most types reopen their editor so work can continue, while types 1, 5, 6
            ' and 4 close theirs.
            Select Case intSelEqType
                Case 1, 5, 6   ' Parte do arquivo de config um conjunto de registros que serão utilizados para popular o DBtrab
                    frmConfigDM310.Close()
                Case 2
                    frmXM210Explorer.Show()
                Case 3 ' Reservado para M200
                Case 4 ' PSM750
                    frmPSM750.Close()
                Case 10 ' I200
                    frmI200_Explorer.Show()
                Case 11 ' KM710
                    frmKM710_Explorer.Show()
                Case 12, 13, 14, 15 ' I250, XM102A, XM102B, XM102C
                    frmXM101_Explorer.Show()
                Case 19, 34 ' SD3000-SD3500
                    frmSD3000_Explorer.Show()
                Case 22 ' IM111
                    frmIM111_Explorer.Show()
                Case 24, 25 ' XM112
                    frmXM112_Explorer.Show()
                Case 26 ' XM210ETH 
                    frmXM210ETHExplorer.Show()
                Case 27
                    frmI210_Explorer.Show()
                Case 30
                    frmXJ102_Explorer.Show()
                Case 31 ' XM152
                    frmXM152_Explorer.Show()
            End Select
            frmMain.sbarLbl_Rx.Visible = False
            frmMain.sbarLbl_Tx.Visible = False
            Me.Visible = True
            ' Clearing the online bit lets the next new frmOnline run Sub_InicializeFrmOnline
            ' again.
            gintOnLineStatus = 0
        End If
    End Sub

    Private Sub cmbPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPort.KeyPress
        ' Replacing the typed character with Chr(0) discards keyboard input, so the port can only
        ' be chosen from the list.
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPort.SelectedIndexChanged
        ' Keeps gstrNumPortaCom in step as soon as a port is picked: index 2 stores "3".
        gstrNumPortaCom = (cmbPort.SelectedIndex + 1).ToString
    End Sub
    Private Sub cmbBaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged
        ' Writes the chosen rate straight into the global that cmdProcurar_Click passes to
        ' MCO_AjustaPorta.
        gstrBaudRate = cmbBaudRate.SelectedItem.ToString
    End Sub

    Private Sub cmbParity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbParity.KeyPress
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmbParity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbParity.SelectedIndexChanged
        ' cmdProcurar_Click rereads the combo anyway before building the port configuration.
        gstrParidade = cmbParity.SelectedItem.ToString
    End Sub

    Private Sub dgViewScan_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewScan.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the communication-parameter editor for the selected device. It fills gArrayScan,
    ''' gtypCmdLook and gbytID from the current row as cmdUpl_Click does, then shows frmCommPrm and
    ''' has it read the device before this form closes or hides.
    ''' </summary>
    Private Sub cmdCommPrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCommPrm.Click
        Dim intInter As Integer = 0
        Dim strTempData As String
        Dim srtTempData2() As String
        Dim shtTempParam As Short
        Dim intDevice As Integer
        ReDim gArrayScan(dgViewScan.CurrentRow.Cells.Count)

        For intInter = 0 To dgViewScan.CurrentRow.Cells.Count - 1
            Application.DoEvents()
            gArrayScan(intInter) = dgViewScan.CurrentRow.Cells(intInter).Value.ToString
        Next

        gtypCmdLook.intID = gArrayScan(0)
        gtypCmdLook.strTipoEquipamento = gArrayScan(1)
        gtypCmdLook.strLANNETOR = gArrayScan(2)
        gtypCmdLook.strFirmwareVersion = gArrayScan(3)
        gtypCmdLook.intSerialNumber = gArrayScan(4)
        gtypCmdLook.strConfiguration = gArrayScan(5)
        gtypCmdLook.strDataHora = gArrayScan(6)
        gtypCmdLook.intStatus = gArrayScan(7)

        strTempData = gArrayScan(1)
        srtTempData2 = strTempData.Split("/"c)
        strTempData = srtTempData2(srtTempData2.GetUpperBound(0))
        strTempData = strTempData.Substring(1, 1)
        shtTempParam = CShort(strTempData)

        intDevice = MDB_FunIntGetIDDevice(srtTempData2(0), shtTempParam)
        gtypCmdLook.intTipoEquipamento = intDevice

        ' Marker 1, the same value the upload handler stores.
        gArrayScan(dgViewScan.CurrentRow.Cells.Count) = 1
        gbytID = gArrayScan(0)
        ' ReadDevice is called right after Show, so frmCommPrm works on the gbytID and gtypCmdLook
        ' values set above.
        frmCommPrm.Show()
        frmCommPrm.ReadDevice()
        If Me.Modal Then Me.DialogResult = DialogResult.OK Else Me.Hide() ' (Mono re-enables the other windows only when a dialog closes)
    End Sub

    Private Sub optEspecificar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEspecificar.CheckedChanged
        SubSetPrmComm()
    End Sub

    ''' <summary>
    ''' Applies the default-or-specific choice. Default fixes parity None, 19200 baud and single
    ''' address 1, disables the range and address controls and sets gblnAjustePadrao. Specific
    ''' re-enables the controls, reloads the combos from the globals and sets the single address to
    ''' gbytID.
    ''' </summary>
    Private Sub SubSetPrmComm()
        If optPadrao.Checked = True Then
            gstrParidade = "None"
            cmbParity.Text = gstrParidade   'padrao da aplicacao

            gstrBaudRate = "19200"
            cmbBaudRate.Text = gstrBaudRate    'padrao da aplicacao, do equipamento com ID=1

            cmbBaudRate.Enabled = False
            cmbParity.Enabled = False

            ' Checking optEndereco raises its CheckedChanged handler when the value changes, which
            ' enables nUpDownEndereco; the disable further down must come after this line.
            optEndereco.Checked = True
            optChecarde.Enabled = False
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False

            nUpDownStartID.Value = 1
            nUpDownEndID.Value = 1
            nUpDownEndereco.Value = 1
            nUpDownEndereco.Enabled = False
            fbytIDInicial = 1
            fbytIDFinal = 1
            gblnAjustePadrao = True ' Se está selecionado o ajuste padrao ENTAO o equipamento sendo manuseado é o de ID=1
        Else
            'Sincronizacao das configuracoes feitas nos combos via Form (antes do DropDown ser fechado), e as variaveis
            'que guardam a selecao feita na direcao oposta
            cmbBaudRate.Enabled = True
            ' The combos are written back from the globals below, so a choice made in the open
            ' dropdown and the stored value agree.
            cmbParity.Enabled = True

            optChecarde.Enabled = True
            optEndereco.Enabled = True
            optEspecificar.Enabled = True
            optPadrao.Enabled = True

            nUpDownEndereco.Enabled = True
            nUpDownEndID.Enabled = True
            nUpDownStartID.Enabled = True

            cmbParity.Text = gstrParidade
            cmbBaudRate.Text = gstrBaudRate
            ' The CheckedChanged handler may reset nUpDownEndereco to 1 here, so the assignment of
            ' gbytID below must follow this line.
            optEndereco.Checked = True
            nUpDownStartID.Enabled = False
            nUpDownEndID.Enabled = False
            ' This also raises cmbPort_SelectedIndexChanged, which writes the same number back:
            ' "5" gives index 4, which stores "5" again.
            cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)

            nUpDownEndereco.Value = gbytID
            ' Taken from the range controls even though single-address mode is on;
            ' cmdProcurar_Click recomputes both before scanning.
            fbytIDInicial = CByte(Me.nUpDownStartID.Value)
            fbytIDFinal = CByte(Me.nUpDownEndID.Value)
            gblnAjustePadrao = False
        End If
    End Sub
End Class
