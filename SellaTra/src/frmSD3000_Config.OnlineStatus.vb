' Runs the online controls of the SD3000 configuration form: buttons that queue Modbus write
' commands to the connected device, and routines that refresh the status, calibration and timer
' boxes from the working database. Each write handler follows the same path. It checks the online
' flag, appends a slot to gAsyncCmmdSend and finds the register offset for a mnemonic in the
' "[tag]_Modbus" table named by Sub_GetIDandNomeEqui. It then fills the slot with a six-byte
' function 06 frame, a 1000 timeout and a command index. If the mnemonic has no row, the slot is
' removed again and a warning is shown; other routines hide options that older firmware lacks and
' switch the on/off buttons by mode.
Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    Structure LinAux
        Dim sintLinIn As Single
        Dim sintLinOut As Single
    End Structure

    Private Sub btnLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiga.Click

        Dim lvntAsyncCount As Long
        Dim lstrModBus_FC06 As String = ""

        ' The bitwise And is nonzero only when gintOnLineStatus has the gcstOnlineState bit set,
        ' so the click does nothing while the device is offline.
        If gintOnLineStatus And gcstOnlineState Then
            ' The slot is appended before the lookup, so the failure path below must shrink the
            ' array by one again, or an empty command would stay in the queue.
            lvntAsyncCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lvntAsyncCount)

            Dim llngAddr As Integer
            Dim Temp_Off As Integer
            Dim lstrNtpIP As String = ""
            Dim lstrSQL As String = ""
            Dim lrst As DAO.Recordset

            ' The tag returned in lstrNtpIP selects the device's own register table, so a tag X
            ' queries the table [X_Modbus].
            Call Sub_GetIDandNomeEqui(llngAddr, lstrNtpIP)

            lstrSQL = "SELECT * FROM [" & lstrNtpIP & "_Modbus] Where Mnemonico = 'RSA' ; "

            lrst = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Temp_Off = 0
            If Not lrst.EOF Then
                Temp_Off = lrst.Fields("Offset").Value
            Else
                lrst.Close()
                ' Undo the append above before warning with message 233, shifted by the current
                ' language.
                ReDim Preserve gAsyncCmmdSend(lvntAsyncCount - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            lrst.Close()

            ' Frame bytes are slave ID, function 06 (write single register), register high and low
            ' byte, then the value 0x0008; for an offset of 300, 300 \ 256 = 1 and 300 Mod 256 =
            ' 44, giving register bytes 01 2C.
            lstrModBus_FC06 = Chr(gbytID) & Chr(&H6) & Chr(Temp_Off \ &H100) & Chr(Temp_Off Mod &H100) & Chr(&H0) & Chr(&H8)
            gAsyncCmmdSend(lvntAsyncCount).Buffer = lstrModBus_FC06
            gAsyncCmmdSend(lvntAsyncCount).TimeOut = 1000
            gAsyncCmmdSend(lvntAsyncCount).CommandIndex = gcstAsyncOLSendCmdForceRele2

        End If
    End Sub

    ''' <summary>
    ''' Mirrors btnLiga_Click step by step; only the value written to the RSA register and the
    ''' command index differ.
    ''' </summary>
    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click

        Dim lvntAsyncCount As Long
        Dim lstrModBus_FC06 As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lvntAsyncCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lvntAsyncCount)

            Dim llngAddr As Integer
            Dim Temp_Off As Integer
            Dim lstrNtpIP As String = ""
            Dim lstrSQL As String = ""
            Dim lrst As DAO.Recordset

            Call Sub_GetIDandNomeEqui(llngAddr, lstrNtpIP)

            lstrSQL = "SELECT * FROM [" & lstrNtpIP & "_Modbus] Where Mnemonico = 'RSA' ; "

            lrst = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Temp_Off = 0
            If Not lrst.EOF Then
                Temp_Off = lrst.Fields("Offset").Value
            Else
                lrst.Close()
                ReDim Preserve gAsyncCmmdSend(lvntAsyncCount - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            lrst.Close()

            ' Same frame layout as the Liga button, but the written value is 0x0002.
            lstrModBus_FC06 = Chr(gbytID) & Chr(&H6) & Chr(Temp_Off \ &H100) & Chr(Temp_Off Mod &H100) & Chr(&H0) & Chr(&H2)
            gAsyncCmmdSend(lvntAsyncCount).Buffer = lstrModBus_FC06
            gAsyncCmmdSend(lvntAsyncCount).TimeOut = 1000
            gAsyncCmmdSend(lvntAsyncCount).CommandIndex = gcstAsyncOLSendCmdI200ResetRele2

        End If

    End Sub

    ''' <summary>
    ''' The two config reads run outside the Try, so an exception from them reaches the caller
    ''' instead of turning into False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim lintSegCount As Integer = 0
        Dim lintALM_Byte As Integer = 0
        Dim lintALM_Bit As Integer = 0
        ' The linearization tab's monitoring boxes show the channel readings of the Modbus table, which "Adicionar valor" copies into the tables.
        Dim sngXS As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [SD3000_Modbus] WHERE Mnemonico = 'CXSV' ;", "Mnemonico")
        Dim sngRS As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [SD3000_Modbus] WHERE Mnemonico = 'CRSV' ;", "Mnemonico")
        ' A result of -1 means no value was found, and the box keeps its current text.
        If sngXS <> -1 Then txtCalReg40003XS.Text = CStr(sngXS)
        If sngRS <> -1 Then txtCalReg40004RS.Text = CStr(sngRS)

        Try
            ' AtualizaStatus receives only the alarm byte; the function returns True only if the
            ' read succeeded and nothing threw.
            If funbln_GetStatusAlarm(lintSegCount, lintALM_Byte, lintALM_Bit) Then

                Call AtualizaStatus(lintALM_Byte)

                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try
    End Function

    ''' <summary>
    ''' Timer boxes are filled only for equipment 34; any other equipment returns False without
    ''' touching the form.
    ''' </summary>
    Public Function funblnUpdateStatusTimer() As Boolean

        Dim lintEqui As Integer = 0
        Dim lstrTagEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintEqui, lstrTagEqui)
        If lintEqui = 34 Then
            Dim lintTemp2 As Integer
            Dim ldblTemp As Double = 0.0
            lintTemp2 = 0
            Dim lintTemp3 As Integer = 0
            Try
                If funbln_GetStatusTimer(ldblTemp, lintTemp2, lintTemp3) Then
                    ' The numbers go into the Text properties by implicit conversion, and a
                    ' mnemonic with no row leaves its value at 0.
                    Me.txtTempIntervalo.Text = ldblTemp
                    Me.txtTempInj.Text = lintTemp2
                    Me.txtTempDesc.Text = lintTemp3
                    funblnUpdateStatusTimer = True
                Else
                    funblnUpdateStatusTimer = False
                End If
            Catch ex As Exception
                funblnUpdateStatusTimer = False
            End Try
        Else
            funblnUpdateStatusTimer = False
        End If
    End Function

    ''' <summary>
    ''' Reads CA, INJT and DESCT in one query and writes each Valor into the matching ByRef
    ''' argument, whatever order the rows come in; an argument with no matching row keeps the value
    ''' the caller passed. Returns False when no row matches or when a query or conversion throws.
    ''' </summary>
    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean

        Try
            Dim lstrSQL As String = ""
            Dim lintEqui As Integer = 0
            Dim lstrTagEqui As String = ""

            Call Sub_GetIDandNomeEqui(lintEqui, lstrTagEqui)
            lstrSQL = "SELECT * FROM [" & lstrTagEqui & "_Modbus] Where Mnemonico = 'CA' or Mnemonico = 'INJT' or Mnemonico = 'DESCT' ; "

            Dim lrsTemp As DAO.Recordset = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lrsTemp.EOF Then

                Do Until lrsTemp.EOF

                    Select Case lrsTemp.Fields("Mnemonico").Value
                        Case "CA"
                            timerInterval = CDbl(lrsTemp.Fields("Valor").Value)
                        Case "INJT"
                            timerInjection = CInt(lrsTemp.Fields("Valor").Value)
                        Case "DESCT"
                            timerUnfreeze = CInt(lrsTemp.Fields("Valor").Value)
                    End Select
                    lrsTemp.MoveNext()
                Loop

            Else
                funbln_GetStatusTimer = False
                Exit Function
            End If
            lrsTemp.Close()

            funbln_GetStatusTimer = True

        Catch ex As Exception
            funbln_GetStatusTimer = False

        End Try
    End Function

    ''' <summary>
    ''' Bit 0x02 of the alarm byte selects the OK text and color, otherwise the error pair; e.g.
    ''' 0x03 And 0x02 = 0x02 gives OK, while 0x05 And 0x02 = 0 gives error.
    ''' </summary>
    Private Function AtualizaStatus(ByVal pintVlrSTR As Integer)

        If (pintVlrSTR And &H2) = &H2 Then
            Me.txtStatus.Text = GetStrings(639 + gintLanguage)
            Me.txtStatus.BackColor = DefColorOK

        Else
            Me.txtStatus.Text = GetStrings(640 + gintLanguage)
            Me.txtStatus.BackColor = DefColorError

        End If

    End Function

    Private Sub trbRetVal_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbRetVal.Scroll

        Me.lblRetVal.Text = Me.trbRetVal.Value.ToString + " %"
        ' Centers the label under the track bar: with the bar at X 10, bar width 200 and label
        ' width 40, X = 10 + 100 - 20 = 90; Y sits 48 pixels below the bar's top.
        Me.lblRetVal.Location = New System.Drawing.Point(Me.trbRetVal.Location.X + (Me.trbRetVal.Size.Width / 2.0) - (Me.lblRetVal.Size.Width / 2.0), Me.trbRetVal.Location.Y + 48)

    End Sub

    ''' <summary>
    ''' Writes the track bar's current value to the SRET register, using the same queue-and-lookup
    ''' steps as btnLiga_Click.
    ''' </summary>
    Private Sub dwlSRET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dwlSRET.Click

        Dim lvntAsyncCount As Long
        Dim lstrModBus_FC06 As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            lvntAsyncCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lvntAsyncCount)

            Dim llngAddr As Integer
            Dim lstrModBus_Off As Integer
            Dim RetVal As Integer = 0
            ' variaveis de configuração
            Dim lstrNtpIP As String = ""
            Dim lstrSQL As String = ""
            '  variável de RecordSet
            Dim lrst As DAO.Recordset

            Call Sub_GetIDandNomeEqui(llngAddr, lstrNtpIP)

            lstrSQL = "SELECT * FROM [" & lstrNtpIP & "_Modbus] Where Mnemonico = 'SRET' ; "

            lrst = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            lstrModBus_Off = 0

            If Not lrst.EOF Then
                lstrModBus_Off = lrst.Fields("Offset").Value
                ' The value is taken only when the SRET register exists; otherwise the slot is
                ' removed and nothing is written.
                RetVal = Me.trbRetVal.Value
            Else
                lrst.Close()
                ReDim Preserve gAsyncCmmdSend(lvntAsyncCount - 1)
                MsgBox(GetStrings(233 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            lrst.Close()

            ' The value is split into two bytes like the offset, so 75 gives 00 4B and values up
            ' to 65535 fit.
            lstrModBus_FC06 = Chr(gbytID) & Chr(&H6) & Chr(lstrModBus_Off \ &H100) & Chr(lstrModBus_Off Mod &H100) & Chr(RetVal \ &H100) & Chr(RetVal Mod &H100)
            gAsyncCmmdSend(lvntAsyncCount).Buffer = lstrModBus_FC06
            gAsyncCmmdSend(lvntAsyncCount).TimeOut = 1000
            gAsyncCmmdSend(lvntAsyncCount).CommandIndex = gcstAsyncOLSendCmdI200ResetRele2

        End If

    End Sub

    ''' <summary>
    ''' Removes item 6 from both cmbVarRetr lists and hides gbRetVal when the firmware of equipment
    ''' 34 or 19 is below that equipment's threshold; other equipment is left unchanged.
    ''' </summary>
    Public Sub disableSRETDwl()
        Dim lintEqui As Integer = 0
        Dim lstrTagEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintEqui, lstrTagEqui)

        'Se e o Sd3000
        If lintEqui = 34 Then
            ' For equipment 34, firmware 1.0.x removes the option, while 1.1 or any later version
            ' keeps it.
            Dim major As Integer = 0
            Dim minor As Integer = 0
            Dim build As Integer = 0
            Call FunGetFirmwareVersion(major, minor, build)

            ''Se menor que a versao
            If major > 1 Or (major = 1 And minor >= 1) Then
                ''Faz nada
            Else
                ''Removendo a opcao de download
                Try
                    ' A selection on item 6 moves to item 0 first, so neither list points at the
                    ' item about to be removed.
                    If cmbVarRetr1.SelectedIndex = 6 Then
                        cmbVarRetr1.SelectedIndex = 0
                    End If
                    If cmbVarRetr2.SelectedIndex = 6 Then
                        cmbVarRetr2.SelectedIndex = 0
                    End If
                    ' RemoveAt(6) throws when a list has six items or fewer, and the empty Catch
                    ' hides it. Later steps are then skipped: a failure on cmbVarRetr1 leaves
                    ' cmbVarRetr2 and gbRetVal unchanged. Each further call removes whatever item
                    ' now sits at index 6.
                    cmbVarRetr1.Items.RemoveAt(6)
                    cmbVarRetr2.Items.RemoveAt(6)
                    gbRetVal.Visible = False
                Catch ex As Exception

                End Try
            End If
            'Se o SD-Retroag
        ElseIf lintEqui = 19 Then
            ' For equipment 19, firmware 1.0.23 removes the option, while 1.0.24, any 1.1 version
            ' or 2.x keeps it.
            Dim major As Integer = 0
            Dim minor As Integer = 0
            Dim build As Integer = 0
            Call FunGetFirmwareVersion(major, minor, build)

            'Se menor que a versao
            If major > 1 Or (major = 1 And minor > 0) Or (major = 1 And minor = 0 And build >= 24) Then
                'Faz nada
            Else
                ''Removendo a opcao de download
                Try
                    If cmbVarRetr1.SelectedIndex = 6 Then
                        cmbVarRetr1.SelectedIndex = 0
                    End If
                    If cmbVarRetr2.SelectedIndex = 6 Then
                        cmbVarRetr2.SelectedIndex = 0
                    End If
                    cmbVarRetr1.Items.RemoveAt(6)
                    cmbVarRetr2.Items.RemoveAt(6)
                    gbRetVal.Visible = False
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub cmbAutoManual_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutoManual.SelectedIndexChanged

        'Habilita/Desabilita os botoes de Liga/Desliga apenas quando o Reclosing on/off esta embutido
        'A tratativa de visualizacao dos botoes para cada equipamento eh feita no frmWorkspace
        If cmbAutoManual.SelectedIndex = 2 Then
            ' Only mode index 2 enables the on/off buttons; any other index, including -1 for no
            ' selection, disables both.
            btnLiga.Enabled = True
            btnDesliga.Enabled = True
        Else
            btnLiga.Enabled = False
            btnDesliga.Enabled = False
        End If

    End Sub

End Class
