' Builds command frames for an SD3000 device from calibration and control buttons on this form,
' and queues them on the shared global array gAsyncCmmdSend instead of sending them directly.
' Every handler first tests the online flag, then grows that array by one slot with ReDim Preserve
' and fills Buffer, a 1000 TimeOut and a CommandIndex that tags the reply. Register offsets come
' from MDBFunInt_GetOffsetSD3000 or from the equipment's "_Modbus" table, and some values are also
' saved to configuration before queuing. The "@" frames carry gintSenhaCalibSD3000 and a
' sub-command byte, while the Chr(6) and Chr(16) frames address registers by offset.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DAO

Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues one "@" frame with sub-command byte 16 and a four-byte payload of zeros.
    ''' </summary>
    Private Sub cmdSaidaCurr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaidaCurr2.Click

        ' The body runs only when sender is set, and it stops early when e is Nothing, so a direct
        ' call with missing arguments queues nothing.
        If sender IsNot Nothing Then
            If e Is Nothing Then
                Exit Sub
            End If

            Dim bytNumRegis As Long = 0
            Dim strBuffer As String = ""

            ' The And is bitwise, so the test passes when gintOnLineStatus shares any bit with
            ' gcstOnlineState.
            If gintOnLineStatus And gcstOnlineState Then
                'Verifica se está com ON LINE acionado
                Dim strOnLineCmndAriant As String = ""

                strOnLineCmndAriant = Chr(0) & Chr(0) & Chr(0) & Chr(0)  'Verifica Esta Linha

                ' The new slot goes one past the current upper bound, so earlier queued commands
                ' keep their indexes.
                bytNumRegis = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(bytNumRegis)

                ' The 16-bit password goes high byte first: a password of 1000 gives Chr(3) &
                ' Chr(232).
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(16) & strOnLineCmndAriant

                gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
                gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
                gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCalibSD3000SaidaCurr2


            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues a single-register write of the value 0 to the register found for "DA2".
    ''' </summary>
    Private Sub cmdDA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If sender IsNot Nothing Then
            If e Is Nothing Then
                Exit Sub
            End If

            Dim bytNumRegis As Long = 0
            Dim lngValorDA2 As Integer
            Dim intOffset As Integer
            Dim strBuffer As String = ""


            If gintOnLineStatus And gcstOnlineState Then
                bytNumRegis = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(bytNumRegis)


                lngValorDA2 = 0
                ' Negative values are turned into their 16-bit two's-complement form: -5 becomes
                ' 65536 - 5 = 65531, which the next steps send as bytes 255 and 251.
                If lngValorDA2 < 0 Then lngValorDA2 = 65536 - lngValorDA2 * -1

                intOffset = MDBFunInt_GetOffsetSD3000("DA2")

                ' The frame is device ID, function byte 6, register offset and then value, each
                ' 16-bit number split high byte first with \ 256 and Mod 256 (offset 300 gives
                ' Chr(1) & Chr(44)).
                strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(lngValorDA2 \ 256) & Chr(lngValorDA2 Mod 256)

                gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
                gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
                gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
                gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCalibSD3000DA2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the float constant 0 as four bytes in an "@" frame with sub-command byte 10.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim bytNumRegis As Long
        Dim strBuffer As String
        Dim bytConvert() As Byte = Nothing
        Dim MSB As Integer
        Dim LSB As Integer

        If sender IsNot Nothing Then
            If e Is Nothing Then
                Exit Sub
            End If

            bytNumRegis = 0
            strBuffer = ""

            If gintOnLineStatus And gcstOnlineState Then


                Dim fslConstante As Single = 0
                Dim strBufWord As String = ""

                fslConstante = 0
                Call FunBln_Convert_FloatTo4Bytes(fslConstante, bytConvert)

                ' Array elements 3 and 2 form the high word and elements 1 and 0 form the low
                ' word, and the high word goes out first.
                MSB = (bytConvert(3) * 256) + bytConvert(2)
                LSB = (bytConvert(1) * 256) + bytConvert(0)

                strBufWord = Chr(MSB \ 256) & Chr(MSB Mod 256) & Chr(LSB \ 256) & Chr(LSB Mod 256)


                bytNumRegis = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(bytNumRegis)

                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(10) & strBufWord

                gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
                gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
                gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCalibSD3000VC3DA
            End If
        End If
    End Sub

    Private Sub tabGeral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabGeral.Click

    End Sub

    ''' <summary>
    ''' Rewrites the CTRL word, keeping its stored bit 1 and setting bit 0 from the option button,
    ''' then saves it to configuration and queues a register write.
    ''' </summary>
    Private Sub cmdHabilitaXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHabilitaXS.Click
        Dim bytIDEqui As Integer
        Dim strNomeEqui As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Fills strNomeEqui, which picks the "[name]_Config" table queried below.
            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)


            Dim bytNumRegis2 As Long
            Dim intOffset As Integer
            Dim strBuffer As String
            Dim fslValor As Single

            Dim lngValorValue As Integer
            Dim lngValorEnabledXS As Integer
            Dim lngValorConsulta As Integer
            Dim fsnlValCfg As Single

            Dim blnConfigOK As Boolean

            lngValorValue = 0
            lngValorConsulta = 0
            lngValorEnabledXS = 0
            blnConfigOK = False

            Dim strSQL As String = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRL' ;"

            fslValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            ' A result of -1 means no stored value, and the stored bit is then treated as 0.
            If fslValor <> -1 Then
                ' Only bit 1 (value 2) is kept from the stored word, and it is reduced to 0 or 1
                ' here so it can be shifted back into place below.
                lngValorValue = fslValor And 2
                If lngValorValue = 0 Then

                    lngValorConsulta = 0

                Else

                    lngValorConsulta = 1
                End If
            End If

            ' Bit 0 is 0 when the enable option is checked and 1 otherwise.
            If optCtlrXSHabilita.Checked Then
                lngValorEnabledXS = 0

            Else
                lngValorEnabledXS = 1

            End If

            ' Example: stored CTRL 3 with enable checked gives consulta 1 * 2 = 2 and enabled 0,
            ' so the word sent is 2.
            lngValorConsulta = lngValorConsulta * 2
            fsnlValCfg = lngValorEnabledXS Or lngValorConsulta

            ' The configuration is updated before the frame is queued, so the stored value matches
            ' the command even if the device never answers.
            If MDBFunInt_UpdateConfigSD3000("CTRL", fsnlValCfg) <= 0 Then
                blnConfigOK = False
            End If

            bytNumRegis2 = 0
            strBuffer = ""

            bytNumRegis2 = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytNumRegis2)


            ' The combined word is at most 3 here, so this negative branch does not change it.
            If fsnlValCfg < 0 Then fsnlValCfg = 65536 - fsnlValCfg * -1

            intOffset = MDBFunInt_GetOffsetSD3000("CTRL")


            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(fsnlValCfg \ 256) & Chr(fsnlValCfg Mod 256)

            gAsyncCmmdSend(bytNumRegis2).Buffer = strBuffer
            gAsyncCmmdSend(bytNumRegis2).TimeOut = 1000
            gAsyncCmmdSend(bytNumRegis2).CommandIndex = gcstAsyncOLSendCmdCTRL
        End If
    End Sub

    ''' <summary>
    ''' Saves DA1, DA2 and DA4 from the numeric controls to configuration, then queues one frame
    ''' that writes four consecutive registers starting at the DA1 offset.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendCmdDAs.Click

        If gintOnLineStatus And gcstOnlineState Then

            Dim fsnlValueDA1 As Single
            Dim fsnlValueDA2 As Single
            Dim fsnlValueDA3 As Single
            Dim fsnlValueDA4 As Single
            Dim strBufWord As String = ""
            Dim lngIndexAdress As Long
            Dim intOffSet As Integer

            Dim blnConfigOK As Boolean

            blnConfigOK = False

            fsnlValueDA1 = Convert.ToSingle(nDUDA1.Value)
            ' Negative control values become 16-bit two's-complement values before they are stored
            ' and sent, so the configuration holds the same number that goes on the wire.
            If fsnlValueDA1 < 0 Then fsnlValueDA1 = 65536 - fsnlValueDA1 * -1
            If MDBFunInt_UpdateConfigSD3000("DA1", fsnlValueDA1) <= 0 Then blnConfigOK = False

            fsnlValueDA2 = Convert.ToSingle(nDUDA2.Value)
            If fsnlValueDA2 < 0 Then fsnlValueDA2 = 65536 - fsnlValueDA2 * -1
            If MDBFunInt_UpdateConfigSD3000("DA2", fsnlValueDA2) <= 0 Then blnConfigOK = False

            ' The third register in the block is always written as 0, and it is not saved to
            ' configuration.
            fsnlValueDA3 = 0

            fsnlValueDA4 = Convert.ToSingle(nDUDA4.Value)
            If fsnlValueDA4 < 0 Then fsnlValueDA4 = 65536 - fsnlValueDA4 * -1
            If MDBFunInt_UpdateConfigSD3000("DA4", fsnlValueDA4) <= 0 Then blnConfigOK = False

            lngIndexAdress = 0
            Dim strBuffer As String = ""
            lngIndexAdress = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndexAdress)

            ' Eight data bytes in register order DA1, DA2, DA3, DA4, each high byte first.
            strBufWord = Chr(fsnlValueDA1 \ 256) & Chr(fsnlValueDA1 Mod 256) & Chr(fsnlValueDA2 \ 256) & Chr(fsnlValueDA2 Mod 256) & _
                        Chr(fsnlValueDA3 \ 256) & Chr(fsnlValueDA3 Mod 256) & Chr(fsnlValueDA4 \ 256) & Chr(fsnlValueDA4 Mod 256)

            intOffSet = MDBFunInt_GetOffsetSD3000("DA1")
            ' After the start offset come the register count 0,4 and the byte count 8, which match
            ' the eight bytes built above.
            strBuffer = Chr(gbytID) & Chr(16) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(0) & Chr(4) & Chr(8) & strBufWord

            gAsyncCmmdSend(lngIndexAdress).Buffer = strBuffer
            gAsyncCmmdSend(lngIndexAdress).TimeOut = 1000
            gAsyncCmmdSend(lngIndexAdress).CommandIndex = gcstAsyncOLSendCmdDAs
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, and only a Yes while online queues the "@" frame with
    ''' sub-command byte 19 and four zero bytes.
    ''' </summary>
    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click

        Dim resp As DialogResult

        resp = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resp = DialogResult.Yes Then

            Dim bytNumRegis As Long = 0
            Dim strBuffer As String = ""

            If gintOnLineStatus And gcstOnlineState Then

                bytNumRegis = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(bytNumRegis)

                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibSD3000 \ 256) & Chr(gintSenhaCalibSD3000 Mod 256) & Chr(19) & Chr(0) & Chr(0) & Chr(0) & Chr(0)

                gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer

                gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
                gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCalibSD3000Default

            End If
        ElseIf resp = DialogResult.No Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Looks up the "MXS" register offset in the equipment's "_Modbus" table and queues a
    ''' single-register write of the Meta XS value.
    ''' </summary>
    Private Sub cmdEnviarMetaXs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarMetaXs.Click
        Dim bytNumRegis As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            ' The queue slot is reserved before the database lookup, so the failure branch below
            ' must remove it again.
            bytNumRegis = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytNumRegis)

            Dim bytIDEqui As Integer
            Dim rst As Recordset
            Dim fslMetaXs As Single
            Dim strNomeEqui As String = ""
            Dim strSQL As String = ""
            Dim lngValor As Integer = 0
            Dim intOffset As Integer

            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)


            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'MXS' ; "
            ' Uses the shared DAO database gdbTrab, and the table name comes from the equipment
            ' name.
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If rst.EOF = False Then
                intOffset = rst.Fields("Offset").Value
            Else
                rst.Close()
                ' Shrinks the array back to its old size so no empty command is left queued when
                ' the mnemonic is missing.
                ReDim Preserve gAsyncCmmdSend(bytNumRegis - 1)
                ' The message index is offset by gintLanguage to pick the text for the current
                ' language.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rst.Close()
            fslMetaXs = Convert.ToSingle(nDUMetaXs.Value)
            ' Same 16-bit two's-complement mapping as the other handlers, so -1 is sent as 65535.
            If fslMetaXs < 0 Then fslMetaXs = 65536 - fslMetaXs * -1

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(fslMetaXs \ 256) & Chr(fslMetaXs Mod 256)


            gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
            gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
            gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCmdSD3000Meta
        End If
    End Sub


    ''' <summary>
    ''' Shows the stored "Valor" of the "MXS" row from the local "_Modbus" table, and no frame is
    ''' queued, so nothing is read from the device.
    ''' </summary>
    Private Sub cmdLerMetaXs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerMetaXs.Click
        Dim bytNumRegis As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            Dim bytIDEqui As Integer
            Dim rst As Recordset
            Dim strNomeEqui As String = ""
            Dim strSQL As String = ""
            Dim lngValorPadrao As Integer = 0
            Dim lngValor As Integer

            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)


            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'MXS' ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            lngValor = 0
            If rst.EOF = False Then
                lngValor = rst.Fields("Offset").Value
                lngValorPadrao = rst.Fields("Valor").Value
            Else
                rst.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rst.Close()

            ' With Option Strict Off the integer is converted to text implicitly.
            txtMetaXS.Text = lngValorPadrao
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Meta XS send, but it uses the "DA1" row's offset and the nDUCanal1DA1
    ''' value.
    ''' </summary>
    Private Sub cmdEnviarCanal1DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarCanal1DA1.Click
        Dim bytNumRegis As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            bytNumRegis = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytNumRegis)

            Dim bytIDEqui As Integer
            Dim rst As Recordset
            Dim fslCanal1DA1 As Single
            Dim strNomeEqui As String = ""
            Dim strSQL As String = ""
            Dim lngValor As Integer = 0
            Dim intOffset As Integer

            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'DA1' ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If rst.EOF = False Then
                intOffset = rst.Fields("Offset").Value
            Else
                rst.Close()
                ' Drops the slot reserved above before leaving, as in the Meta XS handler.
                ReDim Preserve gAsyncCmmdSend(bytNumRegis - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rst.Close()
            fslCanal1DA1 = Convert.ToSingle(nDUCanal1DA1.Value)
            If fslCanal1DA1 < 0 Then fslCanal1DA1 = 65536 - fslCanal1DA1 * -1

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(fslCanal1DA1 \ 256) & Chr(fslCanal1DA1 Mod 256)

            gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
            gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
            gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCmdSD3000Canal1DA1
        End If
    End Sub

    ''' <summary>
    ''' Shows the stored "Valor" of the "DA1" row from the local table, and it only needs the online
    ''' flag to be set.
    ''' </summary>
    Private Sub cmdLerCanal1DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCanal1DA1.Click
        Dim bytNumRegis As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then

            Dim bytIDEqui As Integer = 0
            Dim rst As Recordset
            Dim strNomeEqui As String = ""
            Dim strSQL As String = ""
            Dim lngValorPadrao As Integer
            Dim lngValor As Integer

            lngValorPadrao = 0
            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)


            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'DA1' ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            lngValor = 0
            If rst.EOF = False Then
                lngValor = rst.Fields("Offset").Value
                lngValorPadrao = rst.Fields("Valor").Value
            Else
                rst.Close()
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rst.Close()

            txtCanal1DA1.Text = lngValorPadrao
        End If
    End Sub

    ''' <summary>
    ''' Sends the nDUCanal4DA1 value to the register of the "DA4" row, and it reuses the DA1
    ''' variable names.
    ''' </summary>
    Private Sub cmdEnviarCanal4DA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarCanal4DA1.Click
        Dim bytNumRegis As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And gcstOnlineState Then
            bytNumRegis = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(bytNumRegis)

            Dim bytIDEqui As Integer
            Dim rst As Recordset
            Dim fslCanal1DA1 As Single
            Dim strNomeEqui As String = ""
            Dim strSQL As String = ""
            Dim lngValor As Integer = 0
            Dim intOffset As Integer

            Call Sub_GetIDandNomeEqui(bytIDEqui, strNomeEqui)


            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] Where Mnemonico = 'DA4' ; "
            rst = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If rst.EOF = False Then
                intOffset = rst.Fields("Offset").Value
            Else
                rst.Close()
                ' Drops the slot reserved above when no "DA4" row exists, so the queue keeps its
                ' previous length.
                ReDim Preserve gAsyncCmmdSend(bytNumRegis - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            rst.Close()
            fslCanal1DA1 = Convert.ToSingle(nDUCanal4DA1.Value)
            If fslCanal1DA1 < 0 Then fslCanal1DA1 = 65536 - fslCanal1DA1 * -1

            strBuffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(fslCanal1DA1 \ 256) & Chr(fslCanal1DA1 Mod 256)

            gAsyncCmmdSend(bytNumRegis).Buffer = strBuffer
            gAsyncCmmdSend(bytNumRegis).TimeOut = 1000
            gAsyncCmmdSend(bytNumRegis).CommandIndex = gcstAsyncOLSendCmdSD3000Canal4DA1
        End If
    End Sub

End Class
