' Partial form code that writes single holding registers on a device over Modbus function 6 and,
' after a calibration write, can record the calibration readings in an AD logger. The three
' FunBln_ functions share one pattern: show frmPrgBar and the main status-bar panel, look up a row
' in the PSM750A_Config table of gdbTrab, build a six-byte request from gbytID, the register
' number and a value, then send it through MCO_FunboolEnvRecDado in a retry loop bounded by
' gbytNumRetrans. Each reply goes through MCO_Sub_GeraCRC_TCP_Com and MCO_funbool_ComparaCRC, and
' a reply whose second byte is &H86 is treated as an exception. Every exit path hides the progress
' form and status panel and clears the wait cursor. FunBln_PSM_Calibrar calls
' passDataADLoggerPSM750A only when strADLogDBPath is set.
Imports System.IO.Ports
Imports System.Xml.XPath

Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form


#Region "Comunicação com Dispositivo"

    ''' <summary>
    ''' Writes the Valor stored for register 3 in PSM750A_Config to the device. Returns True only
    ''' after a CRC-valid, non-exception reply. After that it enables gbReles, refreshes the fields
    ''' and, if a file is open or saved, marks the document changed and updates the table. Returns
    ''' False if the row is missing, if sending fails, if the reply has a bad CRC or is an
    ''' exception, if retries run out or if an error is raised.
    ''' </summary>
    Public Function FunBln_ChangeAutManual() As Boolean
        Dim lintI, lintJ, lintForI, lintForJ, lintTmp, lintCountBytes, intTotallidos As Integer
        Dim lintTmp_x_100, lintTmp_x_10, lintTmp_x_1, lintTmp_Dec As Integer
        Dim lintWaitingAnswer, lbytNumPulsosTx, lbytNumPulsosRx, lintFunction, lintErrorCode As Integer
        Dim lintModbusRegistro As Integer = 0
        Dim lstrTmp, lstrTmp1, lstrTmp2, strQuery, lstrTmp3 As String
        Dim rs As DAO.Recordset
        Dim lngCount As Long
        Dim lintTmp2, lintRegistro As Integer
        lintFunction = 0
        lintWaitingAnswer = 0
        lintErrorCode = 0
        lintJ = 0
        ' These string variables get "0" here, but every one that is used is overwritten before it
        ' is read.
        lstrTmp = 0
        lstrTmp1 = 0
        lstrTmp2 = 0
        lstrTmp3 = 0
        lintCountBytes = 0
        strQuery = ""
        ' The result starts as False, so each early Exit Function below reports failure without
        ' setting it again.
        FunBln_ChangeAutManual = False
        On Error GoTo ErrFunBln_ChangeAutManual
        Application.UseWaitCursor = True
        Call frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            Call .imgRXOff.BringToFront()
        End With
        ' The progress bar and status panel are sized for a single step, because only one register
        ' is written; DoEvents lets them paint before the blocking exchange.
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Call Application.DoEvents()
        lngCount = 0
        ' Only the row with Offset 3 is used. Offset is the register address and Valor is the
        ' value written to it.
        strQuery = "SELECT * FROM PSM750A_Config Where Offset = 3; "
        rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        lintRegistro = 0

        ' An empty recordset means register 3 has no configured value; the Else branch then closes
        ' the recordset and returns False without contacting the device.
        If Not rs.EOF Then
            Call sub_RxTxImg(False)
            lngCount = lngCount + 1
            Call sub_UpdatePrgBar(lngCount, False)
            frmMain.sbStatusBar_Panel3.Value = lngCount
            lintTmp = rs.Fields("Offset").Value
            lintTmp2 = rs.Fields("Valor").Value
            ' The recordset is closed and set to Nothing as soon as both fields are read, so the
            ' error handler's IsNot Nothing check does not close it a second time.
            Call rs.Close()
            rs = Nothing
            lstrTmp1 = Nothing
            ' Request frame: device ID, function 6, register high byte, register low byte, value
            ' high byte, value low byte. For example, register 3 with Valor 300 gives bytes ID, 6,
            ' 0, 3, 1, 44, because 300 \ 256 = 1 and 300 Mod 256 = 44.
            lstrTmp1 = Microsoft.VisualBasic.Chr(gbytID) + Chr(6) + Chr(lintTmp \ 256) + _
                       Chr(lintTmp Mod 256) + Chr(lintTmp2 \ 256) + Chr(lintTmp2 Mod 256)
            lintForI = 0
            lintForJ = 0
            ' Expected reply size passed to the send/receive call. A Modbus function-6 reply
            ' echoes the six request bytes plus two CRC bytes, which makes 8.
            lintWaitingAnswer = 8
            lstrTmp = ""

            ' The loop allows gbytNumRetrans + 1 attempts. With gbytNumRetrans = 2 it tries 1, 2
            ' and 3, and gives up after the third if no usable reply has come.
            For lintForI = 1 To gbytNumRetrans + 1
                ' A False return here means the send/receive itself failed, not that the reply was
                ' bad. That is reported as a critical error and ends the function at once, with no
                ' retry.
                If MCO_FunboolEnvRecDado(lintForI, lstrTmp1, lstrTmp, lintWaitingAnswer, False, 0) = False Then
                    Call MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    Call frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                ' DoEvents is pumped only for connection types numbered below
                ' tipoCONEXAO_ETHERNET, which keeps the form responsive between serial attempts.
                If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                    Call Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(lstrTmp)
                ' A reply of two bytes or fewer is neither accepted nor rejected. Control falls
                ' through to the retry-limit check and, if attempts remain, the request is sent
                ' again.
                If Len(lstrTmp) > 2 Then
                    ' Se a função do que é retornado é a mesma que foi escrita
                    If MCO_funbool_ComparaCRC(lstrTmp) Then

                        ' In Modbus, &H86 is function 6 with the high bit set, which marks an
                        ' exception reply; any other function byte in a CRC-valid reply counts as
                        ' success and leaves the loop.
                        If Not (Asc(Mid$(lstrTmp, 2, 1)) = &H86) Then
                            Exit For
                        ElseIf Asc(Mid$(lstrTmp, 2, 1)) = &H86 Then
                            ' The third byte of an exception reply is the exception code, and it
                            ' is shown as a number after the localized message.
                            Call MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(lstrTmp, 3, 1))) + "", vbInformation)
                            Application.UseWaitCursor = False

                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' Se CRC das duas string não for igual
                        Call MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False

                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Se esta tentativa foi mas que o total de tentativas permitido local ou variando de acordo com a conexão
                If (lintForI > gbytNumRetrans) Then
                    Call MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False

                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            ' The config row is missing, so the UI is torn down and the function returns False
            ' without any device traffic.
            Call rs.Close()
            rs = Nothing
            Application.UseWaitCursor = False
            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If

        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_ChangeAutManual = True

        ' The relay group box is enabled only after a confirmed write.
        gbReles.Enabled = True

        ' Atualiza campos ao final da operação
        Call AtualizaCampos()

        ' The document is marked changed and the table synced only when there is an opened or
        ' saved file to keep in step with the device.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
            Call Sub_UpdTablePSM750A()
        End If

        Application.UseWaitCursor = False
        Exit Function
' Any runtime error lands here. The recordset is closed only if it was not already released, and
' the UI is restored.
ErrFunBln_ChangeAutManual:
        FunBln_ChangeAutManual = False
        If rs IsNot Nothing Then Call rs.Close()
        Call frmPrgBar.Close()

        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Same exchange as FunBln_ChangeAutManual: it writes the Valor of register 3 with function 6
    ''' and uses the same retry and reply checks. On success it only enables gbReles and does not
    ''' refresh fields or mark the document changed.
    ''' </summary>
    Public Function FunBln_PSM_Reles() As Boolean
        Dim lintI, lintJ, lintForI, lintForJ, lintTmp, lintCountBytes, intTotallidos As Integer
        Dim lintTmp_x_100, lintTmp_x_10, lintTmp_x_1, lintTmp_Dec As Integer
        Dim lintWaitingAnswer, lbytNumPulsosTx, lbytNumPulsosRx, lintFunction, lintErrorCode As Integer
        Dim lintModbusRegistro As Integer = 0
        Dim strTmp, strTmp1, strTmp2, strQuery, strTmp3 As String
        Dim rs As DAO.Recordset
        Dim bolLoop As Boolean
        Dim lngCount As Long
        Dim lintTmp2, lintRegistro As Integer
        lintFunction = 0
        lintWaitingAnswer = 0
        lintErrorCode = 0
        lintJ = 0
        strTmp = 0
        strTmp1 = 0
        strTmp2 = 0
        strTmp3 = 0
        lintCountBytes = 0
        strQuery = ""
        FunBln_PSM_Reles = False
        ' The wait cursor is set before On Error is armed. The handler clears it again, so an
        ' error in any later step still restores the cursor.
        Application.UseWaitCursor = True
        On Error GoTo FunBln_PSM_Reles_Err
        Call frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            Call .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Call Application.DoEvents()
        lngCount = 0
        strQuery = "SELECT * FROM PSM750A_Config Where Offset = 3; "
        rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        lintRegistro = 0

        If Not rs.EOF Then
            Call sub_RxTxImg(False)
            lngCount = lngCount + 1
            Call sub_UpdatePrgBar(lngCount, False)
            frmMain.sbStatusBar_Panel3.Value = lngCount
            Call Application.DoEvents()
            lintTmp = rs.Fields("Offset").Value
            lintTmp2 = rs.Fields("Valor").Value
            Call rs.Close()
            rs = Nothing
            strTmp1 = Nothing
            ' Frame layout matches the one in FunBln_ChangeAutManual: ID, 6, register as two
            ' bytes, then value as two bytes, high byte first.
            strTmp1 = Microsoft.VisualBasic.Chr(gbytID) + Chr(6) + Chr(lintTmp \ 256) + _
                      Chr(lintTmp Mod 256) + Chr(lintTmp2 \ 256) + Chr(lintTmp2 Mod 256)
            lintForI = 0
            lintForJ = 0
            lintWaitingAnswer = 8
            strTmp = ""

            ' Retry rules are the same as above. A send failure, bad CRC or exception ends at
            ' once; a short reply retries until gbytNumRetrans + 1 attempts are used.
            For lintForI = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(lintForI, strTmp1, strTmp, lintWaitingAnswer, False, 0) = False Then
                    Call MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    Call frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                    Call Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strTmp)
                If Len(strTmp) > 2 Then
                    ' Se a função do que é retornado é a mesma que foi escrita
                    If MCO_funbool_ComparaCRC(strTmp) Then

                        ' A CRC-valid reply without the &H86 exception marker is taken as
                        ' confirmation of the write.
                        If Not (Asc(Mid$(strTmp, 2, 1)) = &H86) Then
                            Exit For
                        ElseIf Asc(Mid$(strTmp, 2, 1)) = &H86 Then
                            Call MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(strTmp, 3, 1))) + "", vbInformation)
                            Application.UseWaitCursor = False

                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' Se CRC das duas string não for igual
                        Call MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False

                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Se esta tentativa foi mas que o total de tentativas permitido local ou variando de acordo com a conexão
                If (lintForI > gbytNumRetrans) Then
                    Call MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False

                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            Call rs.Close()
            rs = Nothing
            Application.UseWaitCursor = False

            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If

        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_PSM_Reles = True

        gbReles.Enabled = True
        Application.UseWaitCursor = False
        Exit Function
' The handler does not set the result, so the False assigned at the start is what is returned.
FunBln_PSM_Reles_Err:
        If rs IsNot Nothing Then Call rs.Close()
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Sends a calibration write to register pintRegister. The config row is used only to check
    ''' that the register exists; none of its fields are read. On success it enables gbReles and,
    ''' when an AD logger database path is set, runs the calibration logging dialog.
    ''' </summary>
    Public Function FunBln_PSM_Calibrar(ByVal pintRegister As Integer) As Boolean
        Dim lintI, lintJ, lintForI, lintForJ, lintTmp, lintCountBytes, intTotallidos As Integer
        Dim lintTmp_x_100, lintTmp_x_10, lintTmp_x_1, lintTmp_Dec As Integer
        Dim lintWaitingAnswer, lbytNumPulsosTx, lbytNumPulsosRx, lintFunction, lintErrorCode As Integer
        Dim lintModbusRegistro As Integer = 0
        Dim strTmp, strTmp1, strTmp2, strQuery, strTmp3 As String
        Dim rs As DAO.Recordset
        Dim bolLoop As Boolean
        Dim lngCount As Long
        Dim lintTmp2, lintRegistro As Integer
        lintFunction = 0
        lintWaitingAnswer = 0
        lintErrorCode = 0
        lintJ = 0
        strTmp = 0
        strTmp1 = 0
        strTmp2 = 0
        strTmp3 = 0
        lintCountBytes = 0
        strQuery = ""
        FunBln_PSM_Calibrar = False
        On Error GoTo ErrFunBln_PSM_Calibrar
        Application.UseWaitCursor = True
        Call frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            Call .imgRXOff.BringToFront()
        End With
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Call Application.DoEvents()
        lngCount = 0
        ' The register number is an Integer, so concatenating it into the SQL gives a plain
        ' numeric filter such as "Offset = 12".
        strQuery = "SELECT * FROM PSM750A_Config Where Offset = " + CStr(pintRegister) + "; "
        rs = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        lintRegistro = 0

        ' Only the presence of a row matters here. The recordset is closed straight away and the
        ' written value is not taken from the table.
        If Not rs.EOF Then
            Call sub_RxTxImg(False)
            lngCount = lngCount + 1
            Call sub_UpdatePrgBar(lngCount, False)
            frmMain.sbStatusBar_Panel3.Value = lngCount
            Call rs.Close()
            rs = Nothing

            strTmp1 = Nothing
            ' The value bytes are fixed at 5 and 220, so the register receives 5 * 256 + 220 =
            ' 1500 whatever Valor holds for this register.
            strTmp1 = Microsoft.VisualBasic.Chr(gbytID) + Chr(6) + Chr(pintRegister \ 256) + _
                      Chr(pintRegister Mod 256) + Chr(5) + Chr(220)
            lintForI = 0
            lintForJ = 0
            ' The reply is expected to be the same eight-byte function-6 echo as in the other
            ' writes.
            lintWaitingAnswer = 8
            strTmp = ""

            For lintForI = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(lintForI, strTmp1, strTmp, lintWaitingAnswer, False, 0) = False Then
                    Call MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    Call frmPrgBar.Close()
                    Application.UseWaitCursor = False

                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
                If (gbytTipoConexao < tipoCONEXAO_ETHERNET) Then
                    Call Application.DoEvents()
                End If
                Call MCO_Sub_GeraCRC_TCP_Com(strTmp)
                If Len(strTmp) > 2 Then
                    ' Se a função do que é retornado é a mesma que foi escrita
                    If MCO_funbool_ComparaCRC(strTmp) Then

                        ' Exception replies (&H86) stop the calibration and show the device's
                        ' exception code.
                        If Not (Asc(Mid$(strTmp, 2, 1)) = &H86) Then
                            Exit For
                        ElseIf Asc(Mid$(strTmp, 2, 1)) = &H86 Then
                            Call MsgBox(GetStrings(104 + gintLanguage) + " " + CStr(Asc(Mid(strTmp, 3, 1))) + "", vbInformation)
                            Application.UseWaitCursor = False

                            Call frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else
                        ' Se CRC das duas string não for igual
                        Call MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                        Application.UseWaitCursor = False

                        Call frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Se esta tentativa foi mas que o total de tentativas permitido local ou variando de acordo com a conexão
                If (lintForI > gbytNumRetrans) Then
                    Call MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False

                    Call frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
        Else
            Call rs.Close()
            rs = Nothing
            Application.UseWaitCursor = False

            Call frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Exit Function
        End If

        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' The result is set to True before the logger step, so the logging dialog runs only after
        ' a confirmed write.
        FunBln_PSM_Calibrar = True

        gbReles.Enabled = True

        ' Logging is skipped entirely when no AD logger database path is configured.
        If strADLogDBPath <> "" Then
            passDataADLoggerPSM750A()
        End If


        Application.UseWaitCursor = False
        Exit Function
ErrFunBln_PSM_Calibrar:
        If rs IsNot Nothing Then Call rs.Close()
        Call frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Asks whether the calibration succeeded and passes the six AD and PWM zero/span values, a
    ''' colour status, firmware and software versions and the serial number to
    ''' frmADLogger.PSM750A_ADLog. Nothing is logged if any of the six text boxes is empty or the
    ''' user cancels.
    ''' </summary>
    Public Sub passDataADLoggerPSM750A()
        Dim lintFimOleo As Integer
        Dim lintZeroOleo As Integer
        Dim lintFimTensao As Integer
        Dim lintZeroTensao As Integer
        Dim lintFimValv As Integer
        Dim lintZeroValv As Integer
        Dim strStatus As String
        Dim intResult As Integer
        ' All six zero/span boxes must contain text; if any is empty the sub does nothing and
        ' shows no dialog.
        If txtZero_do_AD.Text <> "" And txtSpan_do_AD.Text <> "" And _
           txtZero_do_AD1.Text <> "" And txtSpan_do_AD1.Text <> "" And _
           txtZero_pwm.Text <> "" And txtSpan_pwm.Text <> "" Then
            Dim varresult As DialogResult = New DialogResult
            ' Yes is recorded as result 1 and No as result 0. Cancel, including closing the
            ' dialog, leaves without logging.
            varresult = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If varresult = DialogResult.Yes Then
                intResult = 1
            ElseIf varresult = DialogResult.No Then
                intResult = 0
            ElseIf varresult = DialogResult.Cancel Then
                Exit Sub
            End If
            ' The status is "VERDE" only when all six boxes show DefColorOK as their background;
            ' if even one differs it becomes "VERMELHO".
            If txtZero_do_AD.BackColor = DefColorOK And txtSpan_do_AD.BackColor = DefColorOK And _
               txtZero_do_AD1.BackColor = DefColorOK And txtSpan_do_AD1.BackColor = DefColorOK And _
               txtZero_pwm.BackColor = DefColorOK And txtSpan_pwm.BackColor = DefColorOK Then
                strStatus = "VERDE"
            Else
                strStatus = "VERMELHO"
            End If
            ' The text values are converted to Integer implicitly, so text that is not numeric
            ' raises a conversion error at this point.
            lintZeroOleo = txtZero_do_AD.Text
            lintFimOleo = txtSpan_do_AD.Text
            lintZeroTensao = txtZero_do_AD1.Text
            lintFimTensao = txtSpan_do_AD1.Text
            lintZeroValv = txtZero_pwm.Text
            lintFimValv = txtSpan_pwm.Text

            Dim vstrFirmVersion As String = ""
            Dim vintFirmPrim As Integer = 0
            Dim vintFirmProd As Integer = 0
            Dim vintFirmSec As Integer = 0
            ' The dotted firmware string is built when FunGetFirmwareVersion returns False; when
            ' it returns True the string stays empty. For example, parts 2, 1 and 5 give "2.1.5".
            If FunGetFirmwareVersion(vintFirmPrim, vintFirmProd, vintFirmSec) = False Then
                vstrFirmVersion = CStr(vintFirmPrim) + "." + CStr(vintFirmProd) + "." + CStr(vintFirmSec)
            Else
                vstrFirmVersion = ""
            End If
            Dim vstrSoftVersion As String
            vstrSoftVersion = My.Application.Info.Version.Major & "." & _
                                     My.Application.Info.Version.Minor & "." & _
                                     My.Application.Info.Version.Build & "." & _
                                     My.Application.Info.Version.Revision
            ' The serial number comes from the nUDSerial control at the moment of logging, so it
            ' must be correct before Yes or No is chosen.
            frmADLogger.PSM750A_ADLog(nUDSerial.Value, intResult, strStatus, lintZeroOleo, lintFimOleo, lintZeroTensao, lintFimTensao, lintZeroValv, lintFimValv, vstrFirmVersion, vstrSoftVersion)
        End If
    End Sub

#End Region
End Class
