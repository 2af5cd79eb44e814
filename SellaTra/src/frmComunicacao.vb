' Lets the user choose and apply serial or Ethernet communication settings for the equipment, held
' in global variables shared with the rest of the program. On load the ID, port, baud-rate and
' parity lists are filled, the last two from database tables, and Sub_MostrarPrmCom copies the
' current globals into the controls. Option and check-box handlers keep the globals and the
' enabled state of the controls in step while the user edits. Closing runs sub_UpdateCommSetting,
' which writes the controls back to the globals and closes frmOnline. cmdEnviar_Click uses the
' same settings to open the port or connection, then sends staged frames and checks each reply.
Imports System.Math


Public Class frmComunicacao

    ''' <summary>
    ''' Holds the four IP-octet text boxes (indexes 0 to 3), so the code can loop over them. It is
    ''' filled by BuildCheckBoxCollection, which must run before Activated, KeyPress or
    ''' sub_UpdateCommSetting touch the array.
    ''' </summary>
    Public txtENIP(3) As TextBox


    ''' <summary>
    ''' Makes frmMain the MDI parent and shows it. Sub_Initialize comes before any use of txtENIP
    ''' because it fills that array.
    ''' </summary>
    Public Sub New()


        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()

        Sub_Initialize()
        Call sub_UpdateLanguage_frmcomunicacao()
    End Sub

    Private Sub optRS232_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRS232.CheckedChanged
        ' Choosing RS232 stores connection type 1 and disables the Ethernet group. The serial
        ' combos are enabled only when the default-settings box is clear, because
        ' chkPadrao_CheckedChanged locks them while it is checked.
        If optRS232.Checked = True Then
            gbytTipoConexao = 1

            gbEthernet.Enabled = False
            If chkPadrao.Checked Then
            Else
                cmbID.Enabled = True
                cmbPort.Enabled = True
                cmbBaudRate.Enabled = True
                cmbParity.Enabled = True
            End If
        End If
    End Sub

    Private Sub gbEquipamento_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbEquipamento.Enter

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaudRate.SelectedIndexChanged

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The controls are saved to the globals before the form closes. Any way of closing that
        ' skips this button leaves the globals as they were.
        Call sub_UpdateCommSetting()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the controls into the communication globals and updates the main status bar. Cmd
    ''' buttons and the close path depend on this running first.
    ''' </summary>
    Private Sub sub_UpdateCommSetting()
        Dim bytCont_1 As Integer = 0

        Try
            gstrParidade = cmbParity.Text
            ' The port list holds "Com1" at index 0, so the stored number is the index plus one.
            ' For example, "Com3" at index 2 is saved as "3". Sub_MostrarPrmCom and Load reverse
            ' this by subtracting one.
            gstrNumPortaCom = CStr(cmbPort.SelectedIndex + 1)

            If optRS232.Checked Then
                gbytTipoConexao = 1
                frmMain.stBarLblStatusTypeComm.Text = "SERIAL"
            Else
                gbytTipoConexao = tipoCONEXAO_ETHERNET
                frmMain.stBarLblStatusTypeComm.Text = "ETHERNET"
            End If
            gstrBaudRate = cmbBaudRate.Text
            ' Val reads leading digits and gives 0 for empty text. For example, "" becomes 0 and
            ' "12abc" becomes 12.
            glngTimeOutUser = CInt(Val(Me.txtTimeOut.Text))
            gbytID = CInt(Val(cmbID.Text))
            ' The label text comes from GetStrings, with the index offset by gintLanguage, and the
            ' ID is appended after a space.
            frmMain.stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & Space(1) & CStr(gbytID)

            gbytNumRetrans = Me.trbTimesOfRetry.Value
            gsngMonitorPeriod = CSng(Me.nUDVarredura.Value)

            If gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                ' The IP is rebuilt only when all four boxes hold text. Otherwise gstrENIP and
                ' gintENPort keep their previous values.
                If Len(txtENIP(0).Text) > 0 AndAlso Len(txtENIP(1).Text) > 0 AndAlso Len(txtENIP(2).Text) > 0 AndAlso Len(txtENIP(3).Text) > 0 Then
                    gstrENIP = vbNullString
                    For bytCont_1 = 0 To 3
                        ' CInt drops leading zeros in each octet. For example, boxes "010", "0",
                        ' "0", "5" give "10.0.0.5." before the trailing dot is trimmed.
                        gstrENIP = gstrENIP & CStr(CInt(txtENIP(bytCont_1).Text)) & "."
                    Next bytCont_1

                    gstrENIP = Strings.Left(gstrENIP, Len(gstrENIP) - 1)
                    gintENPort = CInt(502)
                End If
            End If

        Catch ex As Exception
            ' A failed conversion, such as a non-numeric octet or ID, ends the copy at that point
            ' and shows the exception. Globals set before the error keep their new values.
            MsgBox(ex.ToString)
        End Try

        ' This runs after the Try block, so frmOnline is closed even when the copy failed.
        frmOnline.Close()
    End Sub

    Private Sub frmComunicacao_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    End Sub

    Private Sub frmComunicacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs, rs1 As DAO.Recordset
        Dim strSQL As String
        Dim i As Integer
        ' Both list loops must finish before Sub_MostrarPrmCom sets SelectedIndex and Text.
        ' Otherwise the stored values would have no matching items.
        Call sub_UpdateLanguage_frmcomunicacao()
        'Carregando ComboBox - ID
        For i = 1 To 255
            ' IDs 1 to 255 sit at indexes 0 to 254, so an ID maps to the index ID minus 1.
            cmbID.Items.Add(i)
        Next i
        'Carregando ComboBox - Port
        For i = 1 To 30
            cmbPort.Items.Add("Com" & CStr(i))
        Next i
        ' If gstrNumPortaCom is empty, Val gives 0 and the index becomes -1, which clears the
        ' selection. A number above 30 is outside the list's range.
        cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)
        'Carregando ComboBox - BaudRate

        strSQL = "SELECT * FROM BaudRate ; "
        ' Each row's "Taxa" field becomes one baud-rate item, in the order the recordset returns
        ' them. An empty table leaves the list empty.
        rs = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs.EOF = False Then
            Do While rs.EOF = False
                Me.cmbBaudRate.Items.Add(rs.Fields("Taxa").Value)
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        'Carregando ComboBox - Paridade
        strSQL = "SELECT * FROM Paridade ; "
        rs1 = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs1.EOF = False Then
            Do While rs1.EOF = False
                Me.cmbParity.Items.Add(rs1.Fields("Paridade").Value)
                rs1.MoveNext()
            Loop
        End If
        rs1.Close()
        ' Setting the option buttons and chkPadrao here raises their CheckedChanged handlers. A
        ' change in chkPadrao therefore can overwrite the baud, ID and parity globals with the
        ' defaults.
        Call Sub_MostrarPrmCom()
    End Sub
    Private Sub Sub_Initialize()
        Dim bytCont_1 As Integer = 0
        Dim strRead_EN As String = String.Empty

        ' Links the IP boxes into txtENIP before anything indexes the array.
        Call BuildCheckBoxCollection()

        ' Port and equipment settings can be edited only while the gcstOnlineState bits are clear
        ' in gintOnLineStatus.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then

            gbInterface.Enabled = True
            gbEquipamento.Enabled = True
            If gobjFileStatus.FileOpened Then
            End If
        Else
            gbInterface.Enabled = False
            gbEquipamento.Enabled = False
        End If

    End Sub

    Public Sub sub_UpdateLanguage_frmcomunicacao()
        ' Every caption is fetched by a base index plus gintLanguage, so one table serves all
        ' languages. The equipment group and its tab share index 60.
        Me.Text = GetStrings(58 + gintLanguage)
        Me.tabInterface.Text = GetStrings(59 + gintLanguage)
        Me.tabEquipamento.Text = GetStrings(60 + gintLanguage)
        Me.tabTimeOut.Text = GetStrings(61 + gintLanguage)
        Me.gbInterface.Text = GetStrings(63 + gintLanguage)
        Me.lblENIP.Text = GetStrings(66 + gintLanguage)
        Me.lblENPort.Text = GetStrings(67 + gintLanguage)
        Me.gbEquipamento.Text = GetStrings(60 + gintLanguage)
        Me.lblID.Text = GetStrings(68 + gintLanguage)
        Me.lblPortNumber.Text = GetStrings(69 + gintLanguage)
        Me.lblBaudRate.Text = GetStrings(70 + gintLanguage)
        Me.lblParity.Text = GetStrings(71 + gintLanguage)
        Me.lbldefault.Text = GetStrings(72 + gintLanguage)
        Me.gbTimesOfRetry.Text = GetStrings(74 + gintLanguage)
        Me.cmdClose.Text = GetStrings(79 + gintLanguage)
        Me.tabVarredura.Text = GetStrings(38 + gintLanguage)
        Me.lblVarredura.Text = GetStrings(205 + gintLanguage)
        Me.lblPerVarredura.Text = GetStrings(206 + gintLanguage)
    End Sub

    Private Sub BuildCheckBoxCollection()
        txtENIP(0) = Me.txtENIP_1
        txtENIP(1) = Me.txtENIP_2
        txtENIP(2) = Me.txtENIP_3
        txtENIP(3) = Me.txtENIP_4
    End Sub

    ''' <summary>
    ''' Pushes the globals into the controls. It is the reverse of sub_UpdateCommSetting, except for
    ''' the IP, which the Activated handler fills.
    ''' </summary>
    Private Sub Sub_MostrarPrmCom()
        cmbParity.Text = gstrParidade
        cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)
        If gbytTipoConexao = 1 Then
            optRS232.Checked = True
        Else
            optEthernet.Checked = True
        End If
        cmbBaudRate.Text = gstrBaudRate
        txtTimeOut.Text = CStr(glngTimeOutUser)
        ' Changing chkPadrao here fires chkPadrao_CheckedChanged. When it becomes checked, that
        ' handler resets the baud, ID and parity globals and locks the combos.
        If gblnAjustePadrao = True Then
            chkPadrao.Checked = True
        Else
            chkPadrao.Checked = False
        End If
        trbTimesOfRetry.Value = gbytNumRetrans
        ' Setting the track bar in code does not raise Scroll, so the label is updated here by
        ' hand.
        lblTentativas.Text = gbytNumRetrans.ToString
        ' An ID of 0 gives index -1, which clears the selection.
        cmbID.SelectedIndex = gbytID - 1
        nUDVarredura.Value = CDec(gsngMonitorPeriod)
    End Sub

    ''' <summary>
    ''' Applies the settings, then opens the serial port or Ethernet link and sends one frame per
    ''' stage for the equipment model returned by Sub_GetIDandNomeEqui. Each stage stops at the
    ''' first failure. Every exit path resets the wait cursor.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bytCont_1 As Integer
        Dim blnOK As Boolean
        Dim intInvalidBaudRate As Integer
        Dim intInvalidID As Integer
        Dim intInvalidParity As Integer
        Dim strResp As String
        Dim strMsg As String
        Dim bytNumEquip As Integer = 0
        Dim strEqui_Type As String = ""
        Dim strComm As String
        Dim contError As Integer
        Dim contError_Temp As Integer
        Dim errOnSend As Integer = 0
        Dim bytFirstSend As Integer = 0
        Dim bytLastSend As Integer = 0
        Dim intIDFromEquip As Integer

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
        Else
            ' From here on, any run-time error jumps to lblError, which shows a message and resets
            ' the wait cursor.
            On Error GoTo lblError
            Call sub_UpdateCommSetting()

            Call Sub_GetIDandNomeEqui(bytNumEquip, strEqui_Type)

            'Ajuste da string de parametros de comunicação
            If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
                gstrConfigPorta = "E,8,1"
            ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
                gstrConfigPorta = "O,8,1"
            Else
                gstrConfigPorta = "N,8,1"
            End If

            blnOK = False
            MCO_SubChecaPortaCom(blnOK, strResp)
            ' A True value from the port check means the hardware cannot be used, so sending
            ' stops.
            If blnOK Then
                MsgBox("Hardware no PC não existe ou não pode ser usado!", MsgBoxStyle.Critical, gcstPrgExcp) 'Informação de customização
                Application.UseWaitCursor = False
                Exit Sub
            End If

            ' Connection types below tipoCONEXAO_ETHERNET configure the serial port from the baud,
            ' framing string and port number. The Ethernet type connects through sub_ConnectEneth
            ' instead.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))
                If gblnErrorPortNumber Then
                    Exit Sub
                End If
            ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True

            Select Case bytNumEquip
                Case 1, 5, 6
                    If intInvalidID = -1 Or intInvalidParity = -1 Or intInvalidBaudRate = 0 Then
                        MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If

                Case 2

                Case 3

                Case 4
                    If intInvalidID = -1 Or intInvalidBaudRate = 0 Then
                        MsgBox(GetStrings(198 + gintLanguage), MsgBoxStyle.Information)
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
            End Select

            'Íncio - envio de dados e recebimento de resposta
            strComm = vbNullString
            Select Case bytNumEquip
                Case 1, 5, 6
                    ' The frame is the ID byte followed by each 16-bit value as a high byte and
                    ' then a low byte. For example, 300 gives Chr(1) and Chr(44), because 300 /
                    ' 256 truncates to 1 and 300 Mod 256 is 44.
                    strComm = Chr(gbytID) & "" & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256) & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidParity / 256)) & Chr(intInvalidParity Mod 256)

                Case 2

                Case 3

                Case 4
                    strComm = Chr(gbytID) & "" & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256)

            End Select

            intIDFromEquip = 0
            errOnSend = 0
            contError_Temp = 0
            contError = 0
            bytCont_1 = 0
            ' Sets the range of stages to send for each model. Models 1, 5 and 6 send stage 1
            ' only, 2 sends stages 1 and 2, 3 sends stages 0 to 2, and 4 sends stages 2 and 3.
            Select Case bytNumEquip
                Case 1, 5, 6
                    bytFirstSend = 1
                    bytLastSend = 1

                Case 2
                    bytFirstSend = 1
                    bytLastSend = 2

                Case 3
                    bytFirstSend = 0
                    bytLastSend = 2

                Case 4
                    bytFirstSend = 2
                    bytLastSend = 3
            End Select

            For bytCont_1 = bytFirstSend To bytLastSend
                ' Rebuilds strComm for the current stage. A stage with no case for this model
                ' keeps whatever frame strComm already holds.
                Select Case bytCont_1

                    Case 1
                        Select Case bytNumEquip
                            Case 1, 5, 6
                                strComm = Chr(gbytID) & "" & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256) & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidParity / 256)) & Chr(intInvalidParity Mod 256)

                            Case 2

                            Case 3

                            Case 4
                                strComm = Chr(gbytID) & "" & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256)

                        End Select

                    Case 2
                        Select Case bytNumEquip
                            Case 1, 5, 6

                            Case 2
                                strComm = Chr(gbytID) & "" & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256)

                            Case 3
                                strComm = Chr(gbytID) & "" & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256)

                            Case 4

                        End Select

                    Case 3
                        Select Case bytNumEquip
                            Case 1, 5, 6

                            Case 2

                            Case 3
                                strComm = Chr(gbytID) & "" & Chr(Int(intInvalidID / 256)) & Chr(intInvalidID Mod 256) & Chr(Int(intInvalidBaudRate / 256)) & Chr(intInvalidBaudRate Mod 256)

                            Case 4

                        End Select
                End Select

                ' The loop runs once. After it finishes normally, contError is 2, which the alert
                ' check below relies on.
                For contError = 1 To 1
                    strMsg = vbNullString
                    If MCO_FunboolEnvRecDado(CByte(contError), strComm, strMsg, CShort(7), False, 500) Then
                    Else
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If

                    MCO_Sub_GeraCRC_TCP_Com(strMsg)
                    ' A reply of two characters or fewer skips the CRC check and the stage
                    ' handling. Only the alert after the loop reacts to a reply of one character
                    ' or fewer.
                    If Len(strMsg) > 2 Then
                        If MCO_funbool_ComparaCRC(strMsg) Then
                            ' When the second reply byte is 131, the third byte is shown to the
                            ' user and sending stops. Any other value lets the stage's results
                            ' update the combos.
                            If Asc(Mid$(strMsg, 2, 1)) <> 131 Then
                                Select Case bytCont_1

                                    Case 1
                                        Select Case bytNumEquip
                                            Case 1, 5, 6
                                                ' On success the combos show the sent values. The ID
                                                ' maps to index ID minus 1, and the parity and baud
                                                ' values are used directly as list indexes.
                                                Me.cmbID.SelectedIndex = gbytID - 1
                                                Me.cmbParity.SelectedIndex = intInvalidParity
                                                Me.cmbBaudRate.SelectedIndex = intInvalidBaudRate

                                            Case 2

                                            Case 3

                                            Case 4
                                                Me.cmbID.SelectedIndex = gbytID - 1
                                                Me.cmbBaudRate.SelectedIndex = intInvalidBaudRate

                                        End Select

                                    Case 2
                                        Select Case bytNumEquip
                                            Case 1, 5, 6
                                            Case 2
                                            Case 3
                                            Case 4
                                        End Select

                                    Case 3
                                        Select Case bytNumEquip
                                            Case 1, 5, 6
                                            Case 2
                                            Case 3
                                            Case 4
                                        End Select
                                End Select
                            Else
                                If Asc(Mid$(strMsg, 2, 1)) = 131 Then
                                    strResp = GetStrings(104 + gintLanguage) & Space(1) & CStr(Asc(Mid$(strMsg, 3, 1))) & ". " & GetStrings(200 + gintLanguage)
                                    MsgBox(strResp, MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    Exit Sub
                                End If
                            End If
                        Else
                            MsgBox(GetStrings(201 + gintLanguage)) 'Houve erro de comunicação, tente novamente. - "PROGRAMAÇÃO"
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If

                    End If
                Next contError

                'Alerta
                If contError = 2 And Len(strMsg) <= 1 Then
                    MsgBox(GetStrings(202 + gintLanguage))
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
            Next bytCont_1
            Application.UseWaitCursor = False
        End If
        Exit Sub

lblError:
        MsgBox(GetStrings(202 + gintLanguage))
        Application.UseWaitCursor = False
    End Sub

    Private Sub tabComunicacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabComunicacao.Click
        Select Case tabComunicacao.SelectedIndex
            Case 0
            Case 1
            Case 2
            Case 3
                If gobjFileStatus.FileOpened Then
                    If (gintOnLineStatus And gcstOnlineState) = 0 Then
                    End If
                Else
                End If
            Case 4
        End Select
    End Sub

    Private Sub tabEquipamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabEquipamento.Click
    End Sub

    Private Sub tabInterface_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabInterface.Click
    End Sub

    Private Sub tabTimeOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTimeOut.Click
    End Sub

    Private Sub tabParametro_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lblENPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblENPort.Click

    End Sub

    Private Sub gbEthernet_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEthernet.Enter

    End Sub

    Private Sub lblENIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblENIP.Click

    End Sub

    Private Sub optEthernet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEthernet.CheckedChanged
        ' Choosing Ethernet enables the IP group. Unless the default box is checked, only the ID
        ' stays editable and the serial-only combos are disabled.
        If optEthernet.Checked = True Then
            gbytTipoConexao = tipoCONEXAO_ETHERNET

            gbEthernet.Enabled = True
            If chkPadrao.Checked Then
            Else
                cmbID.Enabled = True
                cmbPort.Enabled = False
                cmbBaudRate.Enabled = False
                cmbParity.Enabled = False
            End If
        End If
    End Sub

    Private Sub tabComunicacao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabComunicacao.SelectedIndexChanged

    End Sub

    Private Sub trbTimesOfRetry_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTimesOfRetry.Scroll
        Me.lblTentativas.Text = Me.trbTimesOfRetry.Value.ToString
    End Sub

    Private Sub frmComunicacao_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim strProximo As String = String.Empty
        Dim lngPosInicio As Byte
        Dim intcont_1 As Integer = 0
        ' While polling is active, the tabs are locked and a message is shown each time the form
        ' is activated. Otherwise the tabs are unlocked only when a file is open and the online
        ' bits are clear.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(96 + gintLanguage), MsgBoxStyle.Information)
            tabComunicacao.Enabled = False
        ElseIf gobjFileStatus.FileOpened Then
            If (gintOnLineStatus And gcstOnlineState) = 0 Then
                'The user can store parameters to communication
                tabComunicacao.Enabled = True
            End If
        End If
        ' Setting the option buttons here raises their CheckedChanged handlers, which also set
        ' gbytTipoConexao and the enabled states.
        If gbytTipoConexao = 1 Then
            Me.optRS232.Checked = True
        Else
            Me.optEthernet.Checked = True
        End If

        If Len(gstrENIP) > 0 Then
            strProximo = gstrENIP

            For intcont_1 = 0 To 3
                If Len(strProximo) > 0 Then
                    ' InStr gives 0 when there is no dot left, which sends control to the
                    ' last-octet branch.
                    lngPosInicio = CByte(InStr(1, strProximo, ".")) 'Encontra o proximo ponto 
                    If lngPosInicio > 0 Then
                        txtENIP(intcont_1).Text = Strings.Left(strProximo, lngPosInicio - 1)
                        strProximo = Strings.Right(strProximo, Len(strProximo) - lngPosInicio)
                    Else
                        If intcont_1 = 3 Then
                            txtENIP(intcont_1).Text = strProximo
                        End If
                    End If
                End If
            Next intcont_1
        End If

    End Sub

    Private Sub frmComunicacao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuComunicacao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shared by the four IP boxes and the form. Only digits and Backspace get through; any other
    ''' key is cancelled with a beep.
    ''' </summary>
    Private Sub frmComunicacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress, txtENIP_2.KeyPress, txtENIP_1.KeyPress, txtENIP_3.KeyPress, txtENIP_4.KeyPress
        Dim ENIPStep As Short
        Dim KCV As Short = Asc(e.KeyChar)

        Select Case KCV
            Case System.Windows.Forms.Keys.Back
            Case Asc("0") To Asc("9")

            Case Else
                KCV = 0
                e.KeyChar = Chr(0)
                ' Beep.
                Beep()
        End Select
        ' Cancelled keys set KCV to 0, so they also reach the auto-advance check. Only Backspace
        ' skips it.
        If KCV <> System.Windows.Forms.Keys.Back Then
            For ENIPStep = 0 To UBound(txtENIP)
                If sender.Equals(txtENIP(ENIPStep)) Then
                    ' KeyPress fires before the character is added, so a length of 2 means this
                    ' key is the third digit. The queued Tab then moves focus on from boxes 0 to
                    ' 2.
                    If Len(txtENIP(ENIPStep).Text) = 2 Then
                        If ENIPStep < 3 Then
                            SendKeys.Send("{TAB}")
                        End If
                    ElseIf ((ENIPStep = 3) And (Len(txtENIP(ENIPStep).Text) = 3)) Then
                        txtENIP(ENIPStep).Text = String.Empty
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub txtENIP_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtENIP_1.TextChanged

    End Sub

    Private Sub chkPadrao_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPadrao.CheckedChanged
        ' Checking the default box writes 19200 baud, ID 1 and parity "NONE" straight into the
        ' globals and the status bar, then locks the combos. The port selection is left as stored.
        If chkPadrao.Checked Then
            gstrBaudRate = CStr(19200)
            cmbBaudRate.Text = gstrBaudRate
            gbytID = 1
            frmMain.stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & Space(1) & CStr(gbytID)
            cmbID.Text = CStr(gbytID)
            gstrParidade = "NONE"
            cmbParity.Text = gstrParidade
            cmbPort.SelectedIndex = CInt(Val(gstrNumPortaCom) - 1)

            cmbID.Enabled = False
            cmbPort.Enabled = False
            cmbBaudRate.Enabled = False
            cmbParity.Enabled = False

            gblnAjustePadrao = True
        Else
            ' When the box is cleared, the enabled controls follow the connection type, matching
            ' the option-button handlers: for Ethernet only the ID, for serial all four combos.
            If gbytTipoConexao = tipoCONEXAO_ETHERNET Then
                cmbID.Enabled = True
                cmbPort.Enabled = False
                cmbBaudRate.Enabled = False
                cmbParity.Enabled = False

                gblnAjustePadrao = False
            Else
                cmbID.Enabled = True
                cmbPort.Enabled = True
                cmbBaudRate.Enabled = True
                cmbParity.Enabled = True

                gblnAjustePadrao = False
            End If

        End If
    End Sub

    Private Sub cmbID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID.SelectedIndexChanged

    End Sub

    Private Sub txtENIP_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENIP_3.TextChanged

    End Sub

    Private Sub txtTimeOut_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeOut.KeyPress

        Dim KCV As Short = Asc(e.KeyChar)

        If (KCV <> System.Windows.Forms.Keys.Back) Then
            ' Rejects any character outside '0' to '9', that is, codes up to '/' and from ':'
            ' upward, so the timeout box holds digits only.
            If (KCV <= Asc("/")) Or (KCV >= Asc(":")) Then
                e.KeyChar = Chr(0)
                ' Beep.
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTimeOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeOut.TextChanged

    End Sub

    Private Sub txtENIP_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtENIP_4.TextChanged

    End Sub

    Private Sub chkPadrao_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPadrao.TabIndexChanged

    End Sub
End Class
