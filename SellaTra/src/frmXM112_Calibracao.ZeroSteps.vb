' Reads the zero-point calibration values from the connected device, grades them, and records the
' results for this form. The two FunBln_XM112_CalibrarZero functions send framed sub-commands one
' at a time through FunBln_XM112_CalibrarFloat. They write each returned reading into a text box
' and colour it DefColorOK or DefColorError against a fixed range. passDataADLogger must run after
' those boxes (and the span boxes) are filled, because it converts their text back to integers and
' turns their colours into one VERDE/VERMELHO verdict before handing everything to frmADLogger.
' The two button handlers only append commands to the shared gAsyncCmmdSend queue while the online
' bit is set.
Imports System.Threading


Partial Public Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Variáveis"

#End Region

#Region "Funções"

    ''' <summary>
    ''' Collects every zero, span and PT100 reading shown on the form and logs them once the
    ''' operator confirms the outcome. The equipment ID from Mod_Comm.Sub_GetIDandNomeEqui picks the
    ''' logger method: 24 goes to XM102_ADLog and 25 goes to XM112_ADLog. Any other ID, or any empty
    ''' field, makes the method return without showing the dialog or logging.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim intIDEqui As Integer = 0
        Dim strEquip As String = ""


        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strEquip)

        Dim intZero10V As Integer
        Dim intZero5V As Integer
        Dim intZero100mV As Integer
        Dim intZeroCurr0mA As Integer
        Dim intZeroCurr4mA As Integer
        Dim intSpan44mV As Integer
        Dim intSpan10V As Integer
        Dim intSpan5V As Integer
        Dim intSpanCorrente As Integer
        Dim intSpanSettingsADSA1 As Integer
        Dim intSpanSettingsADSA2 As Integer
        Dim intZeroPt100 As Integer
        Dim intSpanPt100 As Integer

        Dim StrVerdeFinal As String
        Dim intStatusADLogger As Integer
        Dim DRA As DialogResult

        Dim strVersaoSoft As String


        ' Case 25 differs from case 24 only in also requiring, grading and passing txtSpanADSA2.
        ' In case 24 intSpanSettingsADSA2 stays unassigned and is not sent.
        Select Case intIDEqui

            Case 24

                ' Every field must be non-empty before the operator is asked anything. A reading
                ' that failed to arrive leaves its box cleared, so a partial calibration is never
                ' offered for logging.
                If txtZero10V.Text <> "" And
                   txtZero5V.Text <> "" And
                   txtZero100mV.Text <> "" And
                   txtZeroCurr0mA.Text <> "" And
                   txtZeroCurr4mA.Text <> "" And
                   txtSpanAD10V.Text <> "" And
                   txtSpanAD5V.Text <> "" And
                   txtSpanAD44mV.Text <> "" And
                   txtSpanCorrenteAD_20mA_C1.Text <> "" And
                   txtSpanADSA1.Text <> "" And
                   txtZeroPT100AD_C1.Text <> "" And
                   txtSpanPT100_AD700mV.Text <> "" Then

                    'define se a Calibração foi concluida ou não
                    DRA = New DialogResult
                    ' A YesNoCancel box can return only these three results. Yes logs status 1, No
                    ' logs status 0, and Cancel leaves before any value is read or logged.
                    DRA = MessageBox.Show("A calibração foi concluída com sucesso?" & ControlChars.NewLine _
                                        & ControlChars.NewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & ControlChars.NewLine _
                                        & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & ControlChars.NewLine _
                                        & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & ControlChars.NewLine _
                                        & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If DRA = Windows.Forms.DialogResult.Yes Then
                        intStatusADLogger = 1
                    ElseIf DRA = Windows.Forms.DialogResult.No Then
                        intStatusADLogger = 0
                    ElseIf DRA = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If

                    ' The verdict depends only on the colours set by the range checks, not on the
                    ' Yes/No answer. One box outside its range gives VERMELHO even if the operator
                    ' answered Yes, and both are logged separately.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And
                       txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And
                       txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And
                       txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And
                       txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And
                       txtSpanADSA1.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And
                       txtSpanPT100_AD700mV.BackColor = DefColorOK Then

                        StrVerdeFinal = "VERDE"
                    Else
                        StrVerdeFinal = "VERMELHO"
                    End If

                    ' CInt rounds the displayed Single text to the nearest integer, with halves
                    ' going to the even neighbour, so "85.5" becomes 86. Text that is not numeric
                    ' in the current culture raises an exception here, which this method does not
                    ' catch.
                    intZero10V = CInt(txtZero10V.Text)
                    intZero5V = CInt(txtZero5V.Text)
                    intZero100mV = CInt(txtZero100mV.Text)
                    intZeroCurr0mA = CInt(txtZeroCurr0mA.Text)
                    intZeroCurr4mA = CInt(txtZeroCurr4mA.Text)
                    intSpan10V = CInt(txtSpanAD10V.Text)
                    intSpan5V = CInt(txtSpanAD5V.Text)
                    intSpan44mV = CInt(txtSpanAD44mV.Text)
                    intSpanCorrente = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                    intSpanSettingsADSA1 = CInt(txtSpanADSA1.Text)
                    intZeroPt100 = CInt(txtZeroPT100AD_C1.Text)
                    intSpanPt100 = CInt(txtSpanPT100_AD700mV.Text)

                    Dim strFirmVersion As String
                    Dim lngFirmMajorVersion As Integer
                    Dim lngFirmMinorVersion As Integer
                    Dim lngFirmRevisionVersion As Integer

                    lngFirmMajorVersion = 0
                    lngFirmMinorVersion = 0
                    lngFirmRevisionVersion = 0

                    strFirmVersion = ""

                    ' The three ByRef values are joined only when FunGetFirmwareVersion returns
                    ' False. For example, 2, 1 and 0 give "2.1.0"; otherwise an empty firmware
                    ' string is logged.
                    If Not (Mod_Comm.FunGetFirmwareVersion(lngFirmMajorVersion, lngFirmMinorVersion, lngFirmRevisionVersion)) Then
                        strFirmVersion = CStr(lngFirmMajorVersion) & "." & CStr(lngFirmMinorVersion) & "." & CStr(lngFirmRevisionVersion)
                    Else
                        strFirmVersion = ""
                    End If

                    strVersaoSoft = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

                    ' The serial comes from nUDSerial at logging time, which is why the dialog
                    ' offers Cancel for a wrong serial.
                    frmADLogger.XM102_ADLog(CInt(nUDSerial.Value), intStatusADLogger, StrVerdeFinal, intZero10V, intZero5V, intZero100mV, intZeroCurr0mA, intZeroCurr4mA, intSpan10V, intSpan5V, intSpan44mV, intSpanCorrente, intSpanSettingsADSA1, intZeroPt100, intSpanPt100, strFirmVersion, strVersaoSoft)

                End If

            Case 25

                If txtZero10V.Text <> "" And
                   txtZero5V.Text <> "" And
                   txtZero100mV.Text <> "" And
                   txtZeroCurr0mA.Text <> "" And
                   txtZeroCurr4mA.Text <> "" And
                   txtSpanAD10V.Text <> "" And
                   txtSpanAD5V.Text <> "" And
                   txtSpanAD44mV.Text <> "" And
                   txtSpanCorrenteAD_20mA_C1.Text <> "" And
                   txtSpanADSA1.Text <> "" And
                   txtSpanADSA2.Text <> "" And
                   txtZeroPT100AD_C1.Text <> "" And
                   txtSpanPT100_AD700mV.Text <> "" Then

                    'define se a Calibração foi concluida ou não
                    DRA = New DialogResult
                    DRA = MessageBox.Show("A calibração foi concluída com sucesso?" & ControlChars.NewLine _
                                        & ControlChars.NewLine & "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & ControlChars.NewLine _
                                        & "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & ControlChars.NewLine _
                                        & "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & ControlChars.NewLine _
                                        & "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If DRA = Windows.Forms.DialogResult.Yes Then
                        intStatusADLogger = 1
                    ElseIf DRA = Windows.Forms.DialogResult.No Then
                        intStatusADLogger = 0
                    ElseIf DRA = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And
                       txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And
                       txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And
                       txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And
                       txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And
                       txtSpanADSA1.BackColor = DefColorOK And txtSpanADSA2.BackColor = DefColorOK And
                       txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then

                        StrVerdeFinal = "VERDE"
                    Else
                        StrVerdeFinal = "VERMELHO"
                    End If

                    intZero10V = CInt(txtZero10V.Text)
                    intZero5V = CInt(txtZero5V.Text)
                    intZero100mV = CInt(txtZero100mV.Text)
                    intZeroCurr0mA = CInt(txtZeroCurr0mA.Text)
                    intZeroCurr4mA = CInt(txtZeroCurr4mA.Text)
                    intSpan10V = CInt(txtSpanAD10V.Text)
                    intSpan5V = CInt(txtSpanAD5V.Text)
                    intSpan44mV = CInt(txtSpanAD44mV.Text)
                    intSpanCorrente = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                    intSpanSettingsADSA1 = CInt(txtSpanADSA1.Text)
                    intSpanSettingsADSA2 = CInt(txtSpanADSA2.Text)
                    intZeroPt100 = CInt(txtZeroPT100AD_C1.Text)
                    intSpanPt100 = CInt(txtSpanPT100_AD700mV.Text)


                    Dim strFirmVersion As String
                    Dim lngFirmMajorVersion As Integer
                    Dim lngFirmMinorVersion As Integer
                    Dim lngFirmRevisionVersion As Integer

                    lngFirmMajorVersion = 0
                    lngFirmMinorVersion = 0
                    lngFirmRevisionVersion = 0

                    strFirmVersion = ""

                    If Not (Mod_Comm.FunGetFirmwareVersion(lngFirmMajorVersion, lngFirmMinorVersion, lngFirmRevisionVersion)) Then
                        strFirmVersion = CStr(lngFirmMajorVersion) & "." & CStr(lngFirmMinorVersion) & "." & CStr(lngFirmRevisionVersion)
                    Else
                        strFirmVersion = ""
                    End If

                    strVersaoSoft = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision


                    frmADLogger.XM112_ADLog(CInt(nUDSerial.Value), intStatusADLogger, StrVerdeFinal, intZero10V, intZero5V, intZero100mV, intZeroCurr0mA, intZeroCurr4mA, intSpan10V, intSpan5V, intSpan44mV, intSpanCorrente, intSpanSettingsADSA1, intSpanSettingsADSA2, intZeroPt100, intSpanPt100, strFirmVersion, strVersaoSoft)

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs sub-commands 1 to 4 in order and fills the 10 V, 5 V, 100 mV and 0 mA zero boxes. It
    ''' returns True once the loop completes, even if some readings did not arrive, and False only
    ''' when a runtime error reaches L1. pintTimeOut is passed unchanged to every
    ''' FunBln_XM112_CalibrarFloat call.
    ''' </summary>
    Function FunBln_XM112_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intW As Integer
        Dim bLnByte As Boolean

        Dim strCmd As String
        Dim strNewCommand As String

        Dim strL As String
        Dim strFirmwareVersion As String

        Dim strM As String

        Dim lngCount As Long

        Dim bytOK As Boolean

        bLnByte = False
        intW = 0

        strCmd = ""
        strNewCommand = ""

        strFirmwareVersion = ""

        strM = ""

        lngCount = 0

        ' The result starts as False so that the error path at L1 returns False without setting it
        ' again.
        FunBln_XM112_CalibrarZero = False


        Application.UseWaitCursor = True
        ' From here on, any runtime error jumps to L1, which closes the progress form and restores
        ' the cursor.
        On Error GoTo L1

        frmPrgBar.Show()
        Mod_Comm.sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        'BarraProgresso
        Mod_Comm.sub_SettingPartProg(1, 1)

        ' The status bar range is 0 to 1 and its value is set to 1 once, before any command is
        ' sent. It shows activity, not per-step progress.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim i_FVM As Integer
        Dim i_FVMin As Integer
        Dim i_FVR As Integer

        i_FVM = 0
        i_FVMin = 0
        i_FVR = 0
        bytOK = FunGetFirmwareVersion(i_FVM, i_FVMin, i_FVR)

        frmMain.sbStatusBar_Panel3.Visible = True

        lngCount = 0

        sub_RxTxImg(False)
        lngCount += 1
        Mod_Comm.sub_UpdatePrgBar(CInt(lngCount), False)

        frmMain.sbStatusBar_Panel3.Value = CInt(lngCount)

        Dim bytFailsCount As Short
        Dim sngAD As Integer
        Dim intSubCommandIndex As Integer

        Dim sngVoltage As Single

        bytFailsCount = 0
        sngAD = 0
        intSubCommandIndex = 0
        strL = ""

        ' Only the four boxes this loop fills are cleared. txtZeroCurr4mA belongs to
        ' FunBln_XM112_CalibrarZero4mA and keeps its previous value.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        For intSubCommandIndex = 1 To 4

            ' The 100 ms pause between consecutive commands keeps the requests from arriving back
            ' to back.
            System.Threading.Thread.Sleep(100)

            Select Case intSubCommandIndex


                Case 1

                    ' Frame layout: device ID byte, "@", calibration password split into high byte
                    ' (integer division by 256) and low byte (Mod 256), sub-command byte, then two
                    ' zero bytes. For example, a password of 300 gives bytes 1 and 44.
                    strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H1) & Chr(0) & Chr(0)

                Case 2

                    strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H2) & Chr(0) & Chr(0)

                    ' Sub-commands 2 and 3 wait 3 seconds before sending, while 1 and 4 go out
                    ' after only the 100 ms pause.
                    MCO_Sub_Pausa(3, Nothing) 'esperar o tempo especificado (em segundos)

                Case 3

                    strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H3) & Chr(0) & Chr(0)

                    MCO_Sub_Pausa(3, Nothing) 'esperar o tempo especificado (em segundos)

                Case 4

                    strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H4) & Chr(0) & Chr(0)

            End Select


            sngVoltage = 0.0
            ' sngVoltage is reset to 0 before each call and receives the reading ByRef. When the
            ' call returns False, the matching box keeps its cleared text and old colour, and the
            ' loop moves on to the next sub-command.
            bLnByte = FunBln_XM112_CalibrarFloat(strL, sngVoltage, pintTimeOut)

            If bLnByte Then


                Select Case intSubCommandIndex

                    Case 1

                        ' Ranges are inclusive. A reading of 82 or 97 is accepted, while 81.9 or
                        ' 97.1 turns the box to DefColorError. The reading is still displayed
                        ' either way, so passDataADLogger can log out-of-range values.
                        If sngVoltage < 82 Or sngVoltage > 97 Then
                            txtZero10V.BackColor = DefColorError
                        Else
                            txtZero10V.BackColor = DefColorOK
                        End If

                        txtZero10V.Text = sngVoltage.ToString

                    Case 2

                        ' Accepted window for the 5 V zero is 162 to 189 inclusive. For example,
                        ' 175 passes and 190 fails.
                        If sngVoltage < 162 Or sngVoltage > 189 Then
                            txtZero5V.BackColor = DefColorError
                        Else
                            txtZero5V.BackColor = DefColorOK
                        End If

                        txtZero5V.Text = sngVoltage.ToString

                    Case 3

                        ' Accepted window for the 100 mV zero is 660 to 757 inclusive, the widest
                        ' of the four voltage ranges here.
                        If sngVoltage < 660 Or sngVoltage > 757 Then
                            txtZero100mV.BackColor = DefColorError
                        Else
                            txtZero100mV.BackColor = DefColorOK
                        End If

                        txtZero100mV.Text = sngVoltage.ToString

                    Case 4

                        ' Accepted window for the 0 mA zero is 27 to 32 inclusive. For example, 30
                        ' passes and 26 fails.
                        If sngVoltage < 27 Or sngVoltage > 32 Then
                            txtZeroCurr0mA.BackColor = DefColorError
                        Else
                            txtZeroCurr0mA.BackColor = DefColorOK
                        End If

                        txtZeroCurr0mA.Text = sngVoltage.ToString

                    ' With the loop bounded at 4, this branch is never selected inside this
                    ' function. The 4 mA reading is graded in FunBln_XM112_CalibrarZero4mA.
                    Case 5

                        If sngVoltage < 24667 Or sngVoltage > 28633 Then
                            txtZeroCurr4mA.BackColor = DefColorError
                        Else
                            txtZeroCurr4mA.BackColor = DefColorOK
                        End If

                End Select

            End If

        Next intSubCommandIndex

        ' The success path closes the progress form and hides the status bar itself before Exit
        ' Function, so L1 runs only after an error.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM112_CalibrarZero = True
        Application.UseWaitCursor = False

        Exit Function

L1:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Sends sub-command 5 once and fills txtZeroCurr4mA. Unlike FunBln_XM112_CalibrarZero, a
    ''' failed reading ends the function at once with False, closing the progress form and leaving
    ''' the box empty. A runtime error also returns False through L0.
    ''' </summary>
    Function FunBln_XM112_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intW As Integer
        Dim bLnByte As Boolean

        Dim strCmd As String
        Dim strNewCommand As String

        Dim strL As String
        Dim strFirmwareVersion As String

        Dim strM As String

        Dim lngCount As Long

        Dim bytOK As Boolean

        bLnByte = False
        intW = 0

        strCmd = ""
        strNewCommand = ""

        strFirmwareVersion = ""

        strM = ""

        lngCount = 0

        FunBln_XM112_CalibrarZero4mA = False


        Application.UseWaitCursor = True
        On Error GoTo L0

        frmPrgBar.Show()
        Mod_Comm.sub_EnableImg(True)

        frmPrgBar.imgRXOff.BringToFront()

        'BarraProgresso
        Mod_Comm.sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim i_FVM As Integer
        Dim i_FVMin As Integer
        Dim i_FVR As Integer

        i_FVM = 0
        i_FVMin = 0
        i_FVR = 0
        bytOK = FunGetFirmwareVersion(i_FVM, i_FVMin, i_FVR)

        frmMain.sbStatusBar_Panel3.Visible = True

        lngCount = 0

        sub_RxTxImg(False)
        lngCount += 1
        Mod_Comm.sub_UpdatePrgBar(CInt(lngCount), False)

        frmMain.sbStatusBar_Panel3.Value = CInt(lngCount)

        Dim bytFailsCount As Short
        Dim sngAD As Integer
        Dim intSubCommandIndex As Integer

        Dim sngVoltage As Single

        bytFailsCount = 0
        sngAD = 0
        intSubCommandIndex = 0
        strL = ""

        ' Clearing first means a failed or erroring read leaves the box empty. passDataADLogger
        ' then refuses to log until this step succeeds.
        txtZeroCurr4mA.Text = String.Empty

        For intSubCommandIndex = 1 To 1

            System.Threading.Thread.Sleep(100)


            ' Uses the same frame layout as the other zero steps, with sub-command byte 5.
            strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H5) & Chr(0) & Chr(0)

            sngVoltage = 0

            If Not FunBln_XM112_CalibrarFloat(strL, sngVoltage, pintTimeOut) Then

                ' The early exit must undo everything the success path undoes, cursor, progress
                ' form and status bar, because it skips the normal cleanup below.
                Application.UseWaitCursor = False

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If


            ' Accepted window for the 4 mA zero is 24667 to 28633 inclusive. For example, 26000
            ' passes and 28634 fails. The text is written in both cases.
            If sngVoltage < 24667 Or sngVoltage > 28633 Then
                txtZeroCurr4mA.BackColor = DefColorError
            Else
                txtZeroCurr4mA.BackColor = DefColorOK
            End If

            txtZeroCurr4mA.Text = sngVoltage.ToString

        Next intSubCommandIndex

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_XM112_CalibrarZero4mA = True
        Application.UseWaitCursor = False

        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function


#End Region


    ''' <summary>
    ''' Queues sub-command &amp;HF with a 1000 ms timeout and the Salvar command index. It only adds
    ''' an entry to gAsyncCmmdSend and sends nothing directly. When the online bit in
    ''' gintOnLineStatus is clear, the click does nothing.
    ''' </summary>
    Private Sub cmdSalvar_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalvar.Click
        Dim lngItem As Long
        Dim strL As String

        lngItem = 0
        strL = ""

        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            ' Grows the shared queue by one slot. ReDim Preserve keeps entries already waiting,
            ' and the new entry goes at index UBound + 1.
            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngItem))

            'comando
            strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&HF) & Chr(0) & Chr(0)

            'armazena comando
            gAsyncCmmdSend(CInt(lngItem)).Buffer = strL
            gAsyncCmmdSend(CInt(lngItem)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngItem)).CommandIndex = gcstAsyncOLSendCalibXM112Salvar

        End If

    End Sub

    ''' <summary>
    ''' Queues sub-command 1 through the same async array as cmdSalvar. Its frame carries three
    ''' trailing zero bytes rather than the two used by the synchronous zero steps, so it is one
    ''' byte longer.
    ''' </summary>
    Private Sub cmdZero_Click(sender As System.Object, e As System.EventArgs) Handles cmdZero.Click


        Dim lngItem As Long
        Dim strL As String

        lngItem = 0
        strL = ""

        ' The bitwise And tests only the gcstOnlineState bit, so other status bits in
        ' gintOnLineStatus do not affect whether the command is queued.
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            lngItem = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(lngItem))

            'comando
            strL = Chr(gbytID) & "@" & Chr(gintSenhaCalibXM112 \ 256) & Chr(gintSenhaCalibXM112 Mod 256) & Chr(&H1) & Chr(0) & Chr(0) & Chr(0)

            'armazena comando
            gAsyncCmmdSend(CInt(lngItem)).Buffer = strL
            ' Timeout and command index are set on the same slot just added. Whatever reads the
            ' queue uses CommandIndex to tell this zero request apart from the save request.
            gAsyncCmmdSend(CInt(lngItem)).TimeOut = 1000
            gAsyncCmmdSend(CInt(lngItem)).CommandIndex = gcstAsyncOLSendCalibXM112Zero

        End If

    End Sub

End Class
