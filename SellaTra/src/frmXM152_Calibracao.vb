' Drives calibration of a device through request/reply exchanges. One routine unlocks calibration
' by resending the queued READ_Parameters command with retries. Two others send a caller-built
' request once and decode either a 4-byte float or two 16-bit readings from the reply. Each
' exchange shows frmPrgBar and a one-step status-bar progress, checks the reply CRC, treats &HC0
' in the second byte as a device error, and hides the progress UI on every exit. A successful
' unlock sets the gcstOLCalibration bit in gintOnLineStatus, which FormClosed clears again; after
' a float read, the twenty AD text boxes can go to frmADLogger.
Imports SellaTra.General
Imports SellaTra.Comm
Imports System.EventArgs
Imports System.IO.Ports

Partial Public Class frmXM152_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the menu and toolbar state for MnuCalibracao through frmMain when the form closes.
    ''' </summary>
    Private Sub frmXM152_Calibracao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'AJUSTA BARRA DE BOTÕES
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True)

        ' Clears only the gcstOLCalibration bit, which FunBln_XM152_SendSenhaCalibrar sets on a
        ' successful unlock; every other status bit is kept.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration

    End Sub

    ''' <summary>
    ''' Disables save and reset until calibration is unlocked, and titles the form with the device
    ''' name that Sub_GetIDandNomeEqui writes into its ByRef arguments.
    ''' </summary>
    Private Sub frmXM152_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False

        Dim intDevID As Integer = 0
        Dim strDevName As String = ""
        Sub_GetIDandNomeEqui(intDevID, strDevName)
        Me.Text = "Calibração " & strDevName
    End Sub

    ''' <summary>
    ''' Sends pstrBuffer once and, on a valid reply, returns the float carried in reply bytes 5 to 8
    ''' through psngValue. Returns False on send failure, device error (&amp;HC0), CRC mismatch or a
    ''' reply of two bytes or fewer. On success it also hands the form's AD values to
    ''' passDataADLogger when strADLogDBPath is set.
    ''' </summary>
    Function FunBln_XM152_CalibrarFloat(ByVal pstrBuffer As String, _
                                    ByRef psngValue As Single, _
                             Optional ByVal pintTimeOut As Integer = 2000) _
                             As Boolean
        Dim blnRetryCmdTx As Boolean = False
        Dim intRetryCmdTx As Integer = 0
        Const intMaxRetryCmdTx As Integer = 2
        Dim bytBuffer(3) As Byte
        Dim shtSize As Short
        Dim ByteCounter As Integer
        Dim lngTotalBytes As Long
        Dim strBufferIn As String = ""
        Dim strBufferIn2 As String = ""
        Dim strKey As String
        Dim strLogLine As String = ""
        Dim intCount As Integer
        Dim blnRet As Boolean
        Dim dblCalibrarAuto As Double

        strKey = ""
        ' Default result; every early Exit Function leaves it False.
        FunBln_XM152_CalibrarFloat = False

        Application.UseWaitCursor = True
        On Error GoTo ErroHandler
        'barra de espera
        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        ' Progress is a single step: range 0..1 with the value set to 1 at once, so the bar is
        ' full before the exchange starts.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngTotalBytes = 0
        sub_RxTxImg(False)
        lngTotalBytes += 1
        sub_UpdatePrgBar(lngTotalBytes, False)
        frmMain.sbStatusBar_Panel3.Value = lngTotalBytes

        'INICIALIZA
        shtSize = 0
        ByteCounter = 0

        ' Expected reply length passed to MCO_FunboolEnvRecDado.
        shtSize = 9
        '----------------------------------

        '********************************************************
        '*********************PARTE1 - LEITURA*******************
        '********************************************************
        strBufferIn = ""

        ' Runs exactly once, so there are no retries here; ByteCounter = 1 fills the position that
        ' FunBln_XM152_SendSenhaCalibrar fills with its retry counter.
        For ByteCounter = 1 To 1
            blnRet = MCO_FunboolEnvRecDado(ByteCounter, pstrBuffer, strBufferIn, shtSize, False, pintTimeOut)

            ' Send/receive failure closes the progress UI and returns False without a message.
            If Not (blnRet) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' Pumps the UI message queue only for connection types numbered below TCP_RTU_CLIENT.
            If gbytTipoConexao < TCP_RTU_CLIENT Then
                Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            ' A reply of two bytes or fewer skips all decoding and falls through to the
            ' ByteCounter check below.
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    ' Mid$ is 1-based, so this is the second reply byte; &HC0 there marks a device
                    ' error reply, which this routine drops with False and no message.
                    If Asc(Mid$(strBufferIn, 2, 1)) <> &HC0 Then
                        ' Reverses reply bytes 5..8 into bytBuffer, with byte 5 at index 3 and
                        ' byte 8 at index 0. For example, reply bytes &H3F,&H80,&H00,&H00 become
                        ' bytBuffer = {&H00,&H00,&H80,&H3F} before FunBln_Convert_4BytesToFloat
                        ' reads them.
                        bytBuffer(3) = Asc(Mid$(strBufferIn, 5, 1))
                        bytBuffer(2) = Asc(Mid$(strBufferIn, 6, 1))
                        bytBuffer(1) = Asc(Mid$(strBufferIn, 7, 1))
                        bytBuffer(0) = Asc(Mid$(strBufferIn, 8, 1))

                        blnRet = FunBln_Convert_4BytesToFloat(bytBuffer, psngValue)
                        Exit For
                    ElseIf Asc(Mid$(strBufferIn, 2, 1)) = &HC0 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' CRC mismatch shows message string 106, offset by gintLanguage for the UI
                    ' language, and returns False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only when the reply was two bytes or fewer, because every longer reply
            ' leaves the loop or the function above; ByteCounter is 1 here, so the test always
            ' holds and message 99 is shown.
            If ByteCounter > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        ' Set before passDataADLogger runs, so the result stays True whatever the logging step
        ' does; an error raised inside it lands in ErroHandler, which does not reset it.
        FunBln_XM152_CalibrarFloat = True

        Application.UseWaitCursor = False

        ' Logging is skipped when no AD log path is configured.
        If strADLogDBPath <> "" Then
            Call passDataADLogger()
        End If

        Exit Function

' Any runtime error during the exchange ends here; the progress form and status bar panel are
' hidden and the result keeps whatever value was last assigned.
ErroHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Offers the twenty AD values on the form (zero, PT100 span, mV zero and mV span, each for
    ''' channels C0 to C4) to frmADLogger.XM152_ADLog. It also passes the operator's verdict, a
    ''' colour status, the serial number and the firmware and software versions.
    ''' </summary>
    Private Sub passDataADLogger()

        Dim intErroSensorLevel As Integer
        Dim intZeroC0 As Integer
        Dim intZeroC1 As Integer
        Dim intZeroC2 As Integer
        Dim intZeroC3 As Integer
        Dim intZeroC4 As Integer
        Dim intSPANPT100C0 As Integer
        Dim intSPANPT100C1 As Integer
        Dim intSPANPT100C2 As Integer
        Dim intSPANPT100C3 As Integer
        Dim intSPANPT100C4 As Integer
        Dim intZeroMVC0 As Integer
        Dim intZeroMVC1 As Integer
        Dim intZeroMVC2 As Integer
        Dim intZeroMVC3 As Integer
        Dim intZeroMVC4 As Integer
        Dim intSPANMVC0 As Integer
        Dim intSPANMVC1 As Integer
        Dim intSPANMVC2 As Integer
        Dim intSPANMVC3 As Integer
        Dim intSPANMVC4 As Integer


        ' Nothing is logged unless all twenty boxes hold text; one empty box makes the sub return
        ' without prompting.
        If txtZeroC0.Text <> "" And txtZeroC1.Text <> "" And txtZeroC2.Text <> "" And _
        txtZeroC3.Text <> "" And txtZeroC4.Text <> "" And txtSpanPT100C0.Text <> "" And _
        txtSpanPT100C1.Text <> "" And txtSpanPT100C2.Text <> "" And txtSpanPT100C3.Text <> "" And _
        txtSpanPT100C4.Text <> "" And txtZeroMVC0.Text <> "" And txtZeroMVC1.Text <> "" And _
        txtZeroMVC2.Text <> "" And txtZeroMVC3.Text <> "" And txtZeroMVC4.Text <> "" And _
        txtSpanMVC0.Text <> "" And txtSpanMVC1.Text <> "" And txtSpanMVC2.Text <> "" And _
        txtSpanMVC3.Text <> "" And txtSpanMVC4.Text <> "" Then

            Dim strStatusTestes As String

            Dim MSGBOX_ As DialogResult = DialogResult.None
            MSGBOX_ = MessageBox.Show("A calibração foi concluída com sucesso?" & vbNewLine & vbNewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbNewLine & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbNewLine & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            ' Yes records intErroSensorLevel = 1 and No records 0; Cancel, which is also what
            ' closing the dialog returns, abandons logging.
            If (MSGBOX_ = DialogResult.Yes) Then
                intErroSensorLevel = 1
            ElseIf (MSGBOX_ = DialogResult.No) Then
                intErroSensorLevel = 0
            ElseIf (MSGBOX_ = DialogResult.Cancel) Then
                Exit Sub
            End If

            ' "VERDE" only when each of the twenty boxes has BackColor DefColorOK; a single box in
            ' any other colour gives "VERMELHO".
            If txtZeroC0.BackColor = DefColorOK And txtZeroC1.BackColor = DefColorOK And txtZeroC2.BackColor = DefColorOK And _
            txtZeroC3.BackColor = DefColorOK And txtZeroC4.BackColor = DefColorOK And txtSpanPT100C0.BackColor = DefColorOK And _
            txtSpanPT100C1.BackColor = DefColorOK And txtSpanPT100C2.BackColor = DefColorOK And txtSpanPT100C3.BackColor = DefColorOK And _
            txtSpanPT100C4.BackColor = DefColorOK And txtZeroMVC0.BackColor = DefColorOK And txtZeroMVC1.BackColor = DefColorOK And _
            txtZeroMVC2.BackColor = DefColorOK And txtZeroMVC3.BackColor = DefColorOK And txtZeroMVC4.BackColor = DefColorOK And _
            txtSpanMVC0.BackColor = DefColorOK And txtSpanMVC1.BackColor = DefColorOK And txtSpanMVC2.BackColor = DefColorOK And _
            txtSpanMVC3.BackColor = DefColorOK And txtSpanMVC4.BackColor = DefColorOK Then

                strStatusTestes = "VERDE"

            Else
                strStatusTestes = "VERMELHO"

            End If

            ' These are implicit String-to-Integer conversions, so each box must hold numeric
            ' text, e.g. "1234" becomes 1234. Text that cannot convert raises an error that
            ' propagates to the caller.
            intZeroC0 = txtZeroC0.Text
            intZeroC1 = txtZeroC1.Text
            intZeroC2 = txtZeroC2.Text
            intZeroC3 = txtZeroC3.Text
            intZeroC4 = txtZeroC4.Text

            intSPANPT100C0 = txtSpanPT100C0.Text
            intSPANPT100C1 = txtSpanPT100C1.Text
            intSPANPT100C2 = txtSpanPT100C2.Text
            intSPANPT100C3 = txtSpanPT100C3.Text
            intSPANPT100C4 = txtSpanPT100C4.Text

            intZeroMVC0 = txtZeroMVC0.Text
            intZeroMVC1 = txtZeroMVC1.Text
            intZeroMVC2 = txtZeroMVC2.Text
            intZeroMVC3 = txtZeroMVC3.Text
            intZeroMVC4 = txtZeroMVC4.Text

            intSPANMVC0 = txtSpanMVC0.Text
            intSPANMVC1 = txtSpanMVC1.Text
            intSPANMVC2 = txtSpanMVC2.Text
            intSPANMVC3 = txtSpanMVC3.Text
            intSPANMVC4 = txtSpanMVC4.Text

            Dim maj As Integer = 0
            Dim min As Integer = 0
            Dim bui As Integer = 0
            Dim strFirmware As String = ""

            ' The three ByRef parts are joined with dots, e.g. 2, 1, 7 gives "2.1.7", in the
            ' branch where FunGetFirmwareVersion returns False. The other branch logs an empty
            ' firmware string.
            If Not FunGetFirmwareVersion(maj, min, bui) Then
                strFirmware = maj & "." & min & "." & bui
            Else
                strFirmware = ""
            End If

            Dim strSoftwareVersion As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

            ' CInt rounds the NumericUpDown's Decimal value to the nearest integer with ties to
            ' even, e.g. 12.5 gives 12.
            frmADLogger.XM152_ADLog(CInt(nUDSerial.Value), intErroSensorLevel, strStatusTestes, _
                intZeroC0, intZeroC1, intZeroC2, intZeroC3, intZeroC4, intSPANPT100C0, intSPANPT100C1, _
                intSPANPT100C2, intSPANPT100C3, intSPANPT100C4, intZeroMVC0, intZeroMVC1, intZeroMVC2, intZeroMVC3, intZeroMVC4, _
                intSPANMVC0, intSPANMVC1, intSPANMVC2, intSPANMVC3, intSPANMVC4, strFirmware, strSoftwareVersion)
        Else
            ' Reached when any of the twenty boxes is empty.
            Exit Sub
        End If

    End Sub

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Makes the form an MDI child of the default frmMain instance and shows frmMain, so the child
    ''' has a visible container.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub



#End Region

    ''' <summary>
    ''' Unlocks calibration. It finds the first gAsyncCmmdSend entry whose CommandIndex is
    ''' READ_Parameters, sends that entry's Buffer with retries and, on an accepted reply, sets
    ''' gcstOLCalibration and calls liberarCalibração. Returns False when no such entry exists, on
    ''' send failure, on a device error or when retries run out.
    ''' </summary>
    Function FunBln_XM152_SendSenhaCalibrar() As Boolean

        Dim blnRetryCmdTx As Boolean = False
        Dim intRetryCmdTx As Integer = 0
        Const intMaxRetryCmdTx As Integer = 2
        Dim shtSize As Short
        Dim intCount As Integer
        Dim i As Integer
        Dim lngTotalBytes As Long
        Dim strDadoID As String
        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""
        Dim strErrorMsg As String = ""
        Dim strPassword As String = ""
        Dim blnRet As Boolean

        strBufferIn = ""
        strErrorMsg = ""
        strPassword = ""
        strDadoID = ""

        'troubleshooting

        On Error GoTo ErroHandler
        FunBln_XM152_SendSenhaCalibrar = False
        ' Only the first matching entry is used, because its branch always exits the function;
        ' with no match the loop ends and False is returned with nothing on screen changed.
        For i = 0 To UBound(gAsyncCmmdSend)
            With gAsyncCmmdSend(i)
                If .CommandIndex = READ_Parameters Then
                    ' Controls are locked before the exchange, and nothing in this function
                    ' restores them on failure paths; frmMain.tmrOnLineComm is also left disabled.
                    cmdSalvar.Enabled = False
                    cmdResetCalib.Enabled = False
                    Application.UseWaitCursor = True
                    gbCalibracao.Visible = False
                    Application.UseWaitCursor = True
                    frmMain.tmrOnLineComm.Enabled = False
                    'barra de espera
                    frmPrgBar.Show()

                    sub_EnableImg(True)
                    frmPrgBar.imgRXOff.BringToFront()

                    sub_SettingPartProg(1, 1)
                    frmMain.sbStatusBar_Panel3.Minimum = 0
                    frmMain.sbStatusBar_Panel3.Maximum = 1
                    frmMain.sbStatusBar_Panel3.Visible = True

                    lngTotalBytes = 0
                    sub_RxTxImg(False)
                    lngTotalBytes += 1
                    sub_UpdatePrgBar(lngTotalBytes, False)
                    frmMain.sbStatusBar_Panel3.Value = (lngTotalBytes)

                    shtSize = 0
                    intCount = 0

                    'initialize
                    strBufferOut = Nothing
                    ' Takes the queued command bytes of the matched entry; the reply is expected
                    ' to be 9 bytes (shtSize).
                    strBufferOut = .Buffer

                    '*********************INICIALIZA LEITURA*******************
                    shtSize = 9

                    '********************************************************
                    '*********************PARTE1 - LEITURA*******************
                    '********************************************************
                    strBufferIn = ""

                    'INICIA O RETRY DA CONEXÃO
                    For intCount = 1 To gbytNumRetrans + 1
                        ' Up to gbytNumRetrans + 1 attempts are made, e.g. gbytNumRetrans = 2
                        ' gives attempts 1, 2 and 3. The attempt number is passed as a Byte, so it
                        ' must stay within 0 to 255.
                        blnRet = MCO_FunboolEnvRecDado(CByte(intCount), strBufferOut, strBufferIn, shtSize)

                        ' A failed send/receive ends at once with the time-out message instead of
                        ' using the remaining attempts.
                        If Not (blnRet) Then
                            Call MsgBox(GetStrings(GetStringsIni.TIME_OUT_EQUIP + gintLanguage), MsgBoxStyle.Critical, GetStrings(GetStringsIni.INFO_TITLE + gintLanguage))
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                        If gbytTipoConexao < TCP_RTU_CLIENT Then
                            Application.DoEvents()
                        End If

                        Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                        ' Short replies and CRC mismatches are not reported here; they fall
                        ' through to the attempt check below and are retried.
                        If Len(strBufferIn) > 2 Then
                            If MCO_funbool_ComparaCRC(strBufferIn) Then
                                If Asc(Mid$(strBufferIn, 2, 1)) <> &HC0 Then
                                    '-------------------------------------------------------------
                                    'retorna sem erro
                                    '-------------------------------------------------------------
                                    Exit For
                                ElseIf Asc(Mid$(strBufferIn, 2, 1)) = &HC0 Then
                                    ' Device error reply shows the error code from the third reply
                                    ' byte, e.g. &H02 shows as "2", and stops without retrying.
                                    Call MsgBox(GetStrings(GetStringsIni.xA0_ERROR_CODE + gintLanguage) _
                                        & " " & Asc(Mid$(strBufferIn, 3, 1)), _
                                        MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If

                        ' True only on the last attempt (intCount = gbytNumRetrans + 1), which
                        ' then returns False silently; earlier attempts go round again.
                        If intCount > gbytNumRetrans Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If

                    Next

                    'desbloqueia

                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False

                    ' The result is set before liberarCalibração runs.
                    FunBln_XM152_SendSenhaCalibrar = True

                    ' Marks calibration as online; FormClosed clears this bit.
                    gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                    Call liberarCalibração()

                    Application.UseWaitCursor = False
                    Exit Function

                End If

            End With

        Next

        Exit Function

' Runtime errors end here with the result still False, since it is set True only just before the
' successful exit.
ErroHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Works like FunBln_XM152_CalibrarFloat, with one attempt and the same failure handling. It
    ''' decodes two unsigned 16-bit big-endian values from the reply instead, and it neither pumps
    ''' UI messages nor logs AD values.
    ''' </summary>
    Function FunBln_XM152_Calibrar(ByVal pstrBuffer As String, _
                                   ByRef pintBufferIn As Integer, _
                                   ByRef pintBufferInAD As Integer, _
                                   Optional ByVal pintTimeOut As Integer = 2000 _
                                   ) As Boolean


        Dim blnRetryCmdTx As Boolean = False
        Dim intRetryCmdTx As Integer = 0
        Const intMaxRetryCmdTx As Integer = 2
        Dim shtSize As Short
        Dim ByteCounter As Integer
        Dim lngTotalBytes As Long
        Dim strBufferIn As String = ""
        Dim strBufferIn2 As String = ""
        Dim strKey As String
        Dim strLogLine As String = ""
        Dim intCount As Integer
        Dim blnRet As Boolean
        Dim dblCalibrarAuto As Double

        strKey = ""
        FunBln_XM152_Calibrar = False

        Application.UseWaitCursor = True
        On Error GoTo ErroHandler
        'barra de espera
        frmPrgBar.Show()

        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lngTotalBytes = 0
        sub_RxTxImg(False)
        lngTotalBytes += 1
        sub_UpdatePrgBar(lngTotalBytes, False)
        frmMain.sbStatusBar_Panel3.Value = (lngTotalBytes)

        'INICIALIZA
        shtSize = 0
        ByteCounter = 0

        shtSize = 9
        '----------------------------------

        '********************************************************
        '*********************PARTE1 - LEITURA*******************
        '********************************************************
        strBufferIn = ""

        For ByteCounter = 1 To 1
            blnRet = MCO_FunboolEnvRecDado(ByteCounter, pstrBuffer, strBufferIn, shtSize, False, pintTimeOut)

            If Not (blnRet) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
            If Len(strBufferIn) > 2 Then
                If MCO_funbool_ComparaCRC(strBufferIn) Then
                    If Asc(Mid$(strBufferIn, 2, 1)) <> &HC0 Then
                        ' Bytes 6 and 7 give pintBufferIn and bytes 8 and 9 give pintBufferInAD,
                        ' high byte first. For example, &H01,&H2C gives 1*256 + 44 = 300; each
                        ' value ranges 0 to 65535. Reply byte 5 is not read.
                        pintBufferIn = Asc(Mid$(strBufferIn, 6, 1)) * 256 + Asc(Mid$(strBufferIn, 7, 1))
                        pintBufferInAD = Asc(Mid$(strBufferIn, 8, 1)) * 256 + Asc(Mid$(strBufferIn, 9, 1))
                        Exit For
                    ElseIf Asc(Mid$(strBufferIn, 2, 1)) = &HC0 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' As in the float routine, this is reached only for replies of two bytes or fewer, and
            ' the test always holds here.
            If ByteCounter > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If


        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM152_Calibrar = True

        Application.UseWaitCursor = False
        Exit Function

' Runtime errors hide the progress UI and return False, because the True assignment comes only
' after the exchange succeeds.
ErroHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

End Class
