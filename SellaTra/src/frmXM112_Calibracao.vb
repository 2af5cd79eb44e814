' Runs the calibration window for XM112 equipment. On load it disables saving and reset, puts the
' equipment name in the title, and shows an extra group only for equipment ID 25.
' FunBln_XM112_SendSenhaCalibrar sends the queued calibration-password command; on an accepted
' reply it sets the calibration bit in gintOnLineStatus and calls liberarCalibração. Closing the
' form clears that bit again. FunBln_XM112_Calibrar and FunBln_XM112_CalibrarFloat each send a
' caller-built frame once and decode the reply into two 16-bit readings or one float. All three
' exchanges show frmPrgBar and the status-bar gauge, call MCO_FunboolEnvRecDado, check the reply's
' length, CRC and &HC0 code, then hide the progress UI and wait cursor on every exit.
Option Explicit On
Partial Public Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Undoes what a successful password exchange set up: it turns the calibration menu entry back
    ''' on and masks the gcstOLCalibration bit out of gintOnLineStatus. Any other status bits are
    ''' left as they were.
    ''' </summary>
    Private Sub frmXM112_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration
    End Sub
    Private Sub frmXM112_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intEquiID As Integer
        Dim strEquiNome As String
        ' Save and reset stay off until a later step in the calibration flow turns them on; this
        ' form never enables them on load.
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(818, 613)
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
        intEquiID = 0
        strEquiNome = ""
        ' Both values are passed ByRef, so the zero and empty defaults remain only if
        ' Sub_GetIDandNomeEqui leaves them unchanged.
        Sub_GetIDandNomeEqui(intEquiID, strEquiNome)
        Me.Text = "Calibração " & strEquiNome
        ' The gbSA2 group is shown only for this one equipment ID; for every other ID it keeps its
        ' designer visibility.
        If intEquiID = 25 Then
            Me.gbSA2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Sends pstrBuffer in a single attempt and decodes bytes 5 to 8 of the reply into psngValue.
    ''' It returns True only when that reply arrives with a valid CRC and a second byte other than
    ''' &amp;HC0. On any other outcome it returns False, and psngValue is left untouched.
    ''' </summary>
    Public Function FunBln_XM112_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim bytBuffer() As Byte
        Dim intnumRetrans As Integer
        Dim bytTimeOut As Short
        Dim longindex As Long
        Dim strSend As String
        Dim strRead As String
        Dim strBuffer As String
        Dim strBufIn As String
        Dim bln_resConvert As Boolean
        Dim Rtn As Boolean = False
        intnumRetrans = 0
        ReDim bytBuffer(3)
        ' The result starts as False, so every early Exit Function, including the error handler,
        ' reports failure.
        FunBln_XM112_CalibrarFloat = False
        Application.UseWaitCursor = True
        On Error GoTo Err_Whatever
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        longindex = 0
        sub_RxTxImg(False)
        longindex = longindex + 1
        sub_UpdatePrgBar((longindex), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(longindex)
        bytTimeOut = 0
        longindex = 0
        bytTimeOut = 9
        strSend = ""
        ' The loop runs exactly once, so there is no retry. The counter is also passed as the
        ' attempt number, which is always 1.
        For intnumRetrans = 1 To 1
            If Not MCO_FunboolEnvRecDado(CByte(intnumRetrans), pstrBuffer, strSend, bytTimeOut, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            ' Messages are pumped only for connection types numerically below
            ' tipoCONEXAO_ETHERNET, which keeps the UI responsive while those links wait.
            If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()
            MCO_Sub_GeraCRC_TCP_Com(strSend)
            ' A reply of two characters or fewer skips decoding and falls through to the failure
            ' message below.
            If Len(strSend) > 2 Then
                If MCO_funbool_ComparaCRC(strSend) Then
                    ' A second byte of &HC0 marks a rejected command. That case exits without a
                    ' message and returns False.
                    If (Asc(Mid(strSend, 2, 1)) <> &HC0) Then
                        ' The received bytes are reversed into the array: character 5 goes to
                        ' index 3 and character 8 to index 0. For example, a reply carrying 41 20
                        ' 00 00 at positions 5 to 8 gives bytBuffer = {00, 00, 20, 41}.
                        bytBuffer(3) = CByte(Asc(Mid(strSend, 5, 1)))
                        bytBuffer(2) = CByte(Asc(Mid(strSend, 6, 1)))
                        bytBuffer(1) = CByte(Asc(Mid(strSend, 7, 1)))
                        bytBuffer(0) = CByte(Asc(Mid(strSend, 8, 1)))
                        bln_resConvert = FunBln_Convert_4BytesToFloat(bytBuffer, psngValue)
                        Exit For
                    ElseIf (Asc(Mid(strSend, 2, 1)) = &HC0) Then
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
            ' This is reached only when the reply was too short, because every other path has
            ' already exited the loop or the function. Since the counter is 1 here, the test is
            ' always true.
            If intnumRetrans > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        ' Reached only through Exit For after a successful decode.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_XM112_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function
Err_Whatever:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain, so creating this form also brings
    ''' the main window up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
#End Region

#Region " FUNÇÕES DO EQUIPAMENTO "

    ''' <summary>
    ''' Sends the buffer of each gAsyncCmmdSend entry whose CommandIndex is the XM112
    ''' calibration-password command. If no entry matches, nothing is sent and the function returns
    ''' False. The scan does not stop at a match, so every matching entry is processed in turn.
    ''' </summary>
    Public Function FunBln_XM112_SendSenhaCalibrar() As Boolean
        Dim bln_Rtn As Boolean = False
        Dim intnumRetrans As Integer = 0
        Dim bytindex1 As Integer
        Dim bytindex2 As Integer
        Dim longindex As Long
        Dim bytLensend As Integer
        Dim bytLenSB As Integer
        Dim bytLenBuf1 As Integer
        Dim bytcntBuf1 As Integer
        Dim strBuf1 As String
        Dim strBuf2 As String
        Dim strBufData As String
        Dim strSend As String
        Dim intResult As Integer
        Dim stp_sub As Boolean
        Dim bytTimeOut As Short

        FunBln_XM112_SendSenhaCalibrar = False

        bytcntBuf1 = 0
        bytLenBuf1 = 0
        bytLenSB = 0
        bytLensend = 0
        bytindex1 = 0
        bytindex2 = 0

        strBuf1 = ""
        strBuf2 = ""
        strSend = ""
        strBufData = ""

        On Error GoTo Err_Renamed

        For bytindex1 = 0 To gAsyncCmmdSend.Length - 1
            If (gAsyncCmmdSend(bytindex1).CommandIndex = gcstAsyncOLSendSenhaCalibXM112) Then
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                Application.UseWaitCursor = True
                ' The calibration group is hidden before the exchange. This method never shows it
                ' again itself.
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                ' The main form's online timer is stopped before the exchange, and none of this
                ' method's exit paths turn it back on.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True
                longindex = 0
                sub_RxTxImg(False)
                longindex = longindex + 1
                sub_UpdatePrgBar((longindex), False)
                frmMain.sbStatusBar_Panel3.Value = CInt(longindex)
                strSend = ""
                strSend = gAsyncCmmdSend(bytindex1).Buffer
                bytTimeOut = 0
                longindex = 0
                bytTimeOut = 9
                strBufData = ""
                ' Makes up to gbytNumRetrans + 1 attempts. For example, with gbytNumRetrans = 2,
                ' attempts 1, 2 and 3 are sent, and after a third bad reply 3 > 2 ends the
                ' function with False.
                For bytindex2 = 1 To gbytNumRetrans + 1
                    ' The timeout argument here is a fixed 10 instead of the 2000 default used by
                    ' the other exchanges. A send failure shows a critical message and ends at
                    ' once without retrying.
                    If Not MCO_FunboolEnvRecDado(CByte(bytindex2), strSend, strBufData, bytTimeOut, False, 10) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then Application.DoEvents()
                    MCO_Sub_GeraCRC_TCP_Com(strBufData)

                    If (Len(strBufData) > 2) Then
                        If MCO_funbool_ComparaCRC(strBufData) Then
                            ' A reply with a valid CRC and a second byte other than &HC0 is
                            ' accepted and stops the retries.
                            If (Asc(Mid(strBufData, 2, 1)) <> &HC0) Then
                                Exit For
                            ElseIf (Asc(Mid(strBufData, 2, 1)) = &HC0) Then
                                ' For a rejection, the third reply byte is shown after the message
                                ' as a decimal number.
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strBufData, 3, 1)) & "", MsgBoxStyle.Information)
                                Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    End If
                    ' Short replies and CRC mismatches fall through to here without a message and
                    ' are retried until the attempt count passes gbytNumRetrans.
                    If bytindex2 > gbytNumRetrans Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_XM112_SendSenhaCalibrar = True
                ' The calibration bit is set only after an accepted reply.
                ' frmXM112_Calibracao_FormClosed is what clears it.
                gintOnLineStatus = gintOnLineStatus Or gcstOLCalibration
                Call liberarCalibração()
                Application.UseWaitCursor = False
            End If
        Next
        Exit Function
Err_Renamed:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function

    End Function

    ''' <summary>
    ''' Sends pstrBuffer once and reads two big-endian 16-bit values from reply bytes 6-7 and 8-9
    ''' into pintBufferIn and pintBufferInAD. The failure handling is the same as in
    ''' FunBln_XM112_CalibrarFloat, but there is no message pumping during the exchange.
    ''' </summary>
    Public Function FunBln_XM112_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intnumRetrans As Integer
        Dim bytTimeOut As Short
        Dim longindex As Long
        Dim strSend As String
        Dim strRead As String
        Dim strBuffer As String
        Dim strBufIn As String
        Dim Rtn As Boolean = False

        intnumRetrans = 0
        strSend = ""
        strRead = ""
        strBuffer = ""
        strBufIn = ""

        FunBln_XM112_Calibrar = False

        Application.UseWaitCursor = True
        On Error GoTo Err_Whatever
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        longindex = 0
        sub_RxTxImg(False)
        longindex = longindex + 1
        sub_UpdatePrgBar((longindex), False)
        frmMain.sbStatusBar_Panel3.Value = CInt(longindex)
        bytTimeOut = 0
        longindex = 0
        bytTimeOut = 9
        strBuffer = ""
        ' There is a single attempt only; the loop exists so that Exit For can mark success.
        For intnumRetrans = 1 To 1
            If Not MCO_FunboolEnvRecDado(CByte(intnumRetrans), pstrBuffer, strBuffer, bytTimeOut, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            MCO_Sub_GeraCRC_TCP_Com(strBuffer)
            If Len(strBuffer) > 2 Then
                If MCO_funbool_ComparaCRC(strBuffer) Then
                    If (Asc(Mid(strBuffer, 2, 1)) <> &HC0) Then
                        ' The high byte comes first. For example, characters 6 and 7 holding 1 and
                        ' 44 give 1 * 256 + 44 = 300.
                        pintBufferIn = Asc(Mid(strBuffer, 6, 1)) * 256 + Asc(Mid(strBuffer, 7, 1))
                        pintBufferInAD = Asc(Mid(strBuffer, 8, 1)) * 256 + Asc(Mid(strBuffer, 9, 1))
                        Exit For
                    ElseIf (Asc(Mid(strBuffer, 2, 1)) = &HC0) Then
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
            ' This is reached only for replies of two characters or fewer, and the check is always
            ' true because the counter is 1.
            If intnumRetrans > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_XM112_Calibrar = True
        Application.UseWaitCursor = False
        ' The AD logger is fed only after a successful exchange and only when a log database path
        ' is set.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Exit Function
' A runtime error anywhere after On Error hides the progress UI and returns the initial False. The
' output parameters may already hold decoded values by then.
Err_Whatever:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

#End Region


End Class
