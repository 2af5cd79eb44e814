' Builds a binary "ChangeALL" settings command from this form's fields and broadcasts it over UDP
' on each tick of tmrCmdChangePrm, and handles keyboard filtering, field validation and the
' configuration upload button. The node being edited is always typDataCurrent(0, gintIndexNode),
' and its ID and firmware version decide both how many serial channels are read and how the
' command bytes are laid out. The address handlers share one check, Fun_ValidarTodosDados, and
' skip it while fblnDataArrivalState is set. The upload button requires offline state, copies the
' typed addresses into globals, and picks an upload routine by device ID.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmLME200
    Inherits System.Windows.Forms.Form

#Region "Constantes"
#End Region

#Region "Vari ä vei s"
#End Region

#Region "Rotinas de Eventos"
    ''' <summary>
    ''' Each tick rebuilds the whole command from the current control values and sends it once, so
    ''' edits made between ticks are picked up on the next send. Every value becomes one or more raw
    ''' characters by Chr, so the result is a byte string rather than readable text.
    ''' </summary>
    Private Sub tmrCmdChangePrm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCmdChangePrm.Tick
        Dim strCmd As String
        Dim intIndex As Integer
        Dim intCount As Integer
        Dim strIP As String
        Dim strGt As String
        Dim strMac As String
        Dim strMask As String
        Dim strSerial As String
        Dim strVersao As String
        Dim strMac2 As String
        Dim tmpBR() As String
        Dim tmpPar() As String
        Dim tmpTimeOut() As String
        Dim tmpVetorParada() As String
        Dim tmpVetorStart() As String
        Dim tmpFlagByPass() As String
        Dim strBytes As String
        Dim intFlagByPass As Integer
        Dim tmpOffsetc() As String

        Try
            'Valida IP
            strIP = ""

            strIP = Chr(CInt(Split(txtIPAddress.Text, ".")(0))) & Chr(CInt(Split(txtIPAddress.Text, ".")(1))) & Chr(CInt(Split(txtIPAddress.Text, ".")(2))) & Chr(CInt(Split(txtIPAddress.Text, ".")(3)))

            'Gateway
            strGt = ""

            ' Only ID 26 reads the gateway; for other IDs strGt stays empty and is appended only
            ' in the ID 26 layouts.
            If typDataCurrent(0, gintIndexNode).ID = 26 Then
                strGt = Chr(CInt(Split(txtGateway.Text, ".")(0))) & Chr(CInt(Split(txtGateway.Text, ".")(1))) & Chr(CInt(Split(txtGateway.Text, ".")(2))) & Chr(CInt(Split(txtGateway.Text, ".")(3)))
            End If
            'Valida MAC
            strMac = Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(0))) & Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(1))) & Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(2))) & Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(3))) & Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(4))) & Chr(CInt("&H" & Split(txtMacAddress.Text, ".")(5)))

            'Valida Mask
            strMask = Chr(CInt(Split(txtMask.Text, ".")(0))) & Chr(CInt(Split(txtMask.Text, ".")(1))) & Chr(CInt(Split(txtMask.Text, ".")(2))) & Chr(CInt(Split(txtMask.Text, ".")(3)))


            'Valida Serial
            strSerial = Chr(CDbl(txtSerialShow.Text) \ 256) & Chr(CDbl(txtSerialShow.Text) Mod 256)
            'Valida Versao('leer la version del equipo y cargarlo en strVersao
            strVersao = ""
            ' Firmware major, minor and revision each go out as one byte, so each must fit in 0 to
            ' 255.
            strVersao = Chr(typDataCurrent(0, gintIndexNode).FirmV.Major) & Chr(typDataCurrent(0, gintIndexNode).FirmV.Minor) & Chr(typDataCurrent(0, gintIndexNode).FirmV.Revision)
            'valida Mac Address
            strMac2 = Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(0))) & Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(1))) & Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(2))) & Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(3))) & Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(4))) & Chr(CInt("&H" & Split(typDataCurrent(0, gintIndexNode).Mac, ".")(5)))

            intCount = 0

            ' IDs 16, 21, 26, 32 and 35 have a single serial channel (index 0); every other ID
            ' uses four channels, indices 0 to 3, and the control arrays must have that many
            ' entries.
            If typDataCurrent(0, gintIndexNode).ID = 16 Or typDataCurrent(0, gintIndexNode).ID = 21 Or typDataCurrent(0, gintIndexNode).ID = 26 Or typDataCurrent(0, gintIndexNode).ID = 32 Or typDataCurrent(0, gintIndexNode).ID = 35 Then
                intCount = 0
            Else
                intCount = 3
            End If

            ' ReDim takes the upper bound, so intCount 3 gives four slots per array and intCount 0
            ' gives one.
            ReDim tmpBR(intCount), tmpPar(intCount), tmpTimeOut(intCount)
            ReDim tmpVetorStart(intCount), tmpVetorParada(intCount), tmpFlagByPass(intCount), tmpOffsetc(intCount)

            intFlagByPass = 0
            ' Baud rate and parity are sent as the combo's SelectedIndex, not the displayed value,
            ' so the list order in each combo must match the device's numbering.
            For intIndex = 0 To intCount
                tmpBR(intIndex) = Chr(Me.fcmbBR(intIndex).SelectedIndex)
                tmpPar(intIndex) = Chr(Me.fcmbParidade(intIndex).SelectedIndex)
                ' Values are split into high and low bytes with integer division and Mod, e.g. a
                ' timeout of 1000 gives 1000 \ 256 = 3 and 1000 Mod 256 = 232, so Chr(3) &
                ' Chr(232); the serial number above uses the same split.
                tmpTimeOut(intIndex) = Chr(CDbl(Me.ftxtTimeOut(intIndex).Text) \ 256) & Chr(CDbl(Me.ftxtTimeOut(intIndex).Text) Mod 256)

                ' Start and stop addresses exist only in the four-channel layouts, so
                ' single-channel nodes leave these slots empty.
                If intCount > 0 Then
                    tmpVetorStart(intIndex) = Chr(CInt(Me.fnUDEndInit(intIndex).Value))
                    tmpVetorParada(intIndex) = Chr(CInt(Me.fnUDEndFinal(intIndex).Value))
                End If
                'FlagByPass
                If (typDataCurrent(0, gintIndexNode).ID <> 21 And typDataCurrent(0, gintIndexNode).ID <> 35 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 2) _
                        Or typDataCurrent(0, gintIndexNode).ID = 33 Then

                    ' Channel i adds SelectedIndex times 2^i, building one bypass byte across
                    ' channels, e.g. index 1 on channels 0 and 2 gives 1 + 4 = 5. ID 35 is kept
                    ' out of this condition and adds its bit once in the block below instead.
                    intFlagByPass = intFlagByPass + fcmbFlagByPass(intIndex).SelectedIndex * 2 ^ intIndex

                End If
                If typDataCurrent(0, gintIndexNode).ID = 35 Then
                    ' ID 35 also sends a command offset as two bytes, high byte first.
                    tmpOffsetc(intIndex) = Chr(CDbl(Me.fnUDOffsetCmd(intIndex).Text) \ 256) & Chr(CDbl(Me.fnUDOffsetCmd(intIndex).Text) Mod 256)
                    intFlagByPass = intFlagByPass + fcmbFlagByPass(intIndex).SelectedIndex * 2 ^ intIndex

                End If
            Next

            strCmd = ""
            ' Layouts with the bypass byte are used when the ID is not 21 and firmware minor is at
            ' least 2, or the ID is 33 or 35, or the ID is 26 with major above 2; everything else
            ' falls to the older layouts without it.
            If (typDataCurrent(0, gintIndexNode).ID <> 21 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 2) _
                Or typDataCurrent(0, gintIndexNode).ID = 33 _
                Or typDataCurrent(0, gintIndexNode).ID = 35 _
                Or (typDataCurrent(0, gintIndexNode).ID = 26 And typDataCurrent(0, gintIndexNode).FirmV.Major > 2) Then
                ' Only slot 0 is filled because the whole bypass mask fits in one byte.
                tmpFlagByPass(0) = Chr(intFlagByPass)
                If intCount = 0 Then
                    If typDataCurrent(0, gintIndexNode).ID = 35 Then
                        strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask & tmpBR(intCount) & tmpTimeOut(intCount) & tmpPar(intCount) & strSerial & strVersao & tmpFlagByPass(0) & tmpOffsetc(0)
                    ElseIf typDataCurrent(0, gintIndexNode).ID <> 26 Then

                        strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask & tmpBR(intCount) & tmpTimeOut(intCount) & tmpPar(intCount) & strSerial & strVersao & tmpFlagByPass(0)
                    ElseIf typDataCurrent(0, gintIndexNode).ID = 26 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 2 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 2 And typDataCurrent(0, gintIndexNode).FirmV.Minor >= 3)) Then
                        ' ID 26 at firmware 2.3 or later uses the "2ChangeALL" header and sends
                        ' only addresses, gateway, serial and version, with no serial-channel
                        ' fields.
                        strCmd = "2ChangeALL" & strMac2 & strIP & strMac & strMask & strGt & strSerial & strVersao
                    Else
                        strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask & tmpBR(intCount) & tmpTimeOut(intCount) & tmpPar(intCount) & strSerial & strVersao & tmpFlagByPass(0) & strGt
                    End If
                Else
                    ' The ID 20 layout ends with channel 3's start address followed by the bypass
                    ' byte, leaving out channel 3's stop address.
                    If typDataCurrent(0, gintIndexNode).ID = 20 Then
                        strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask _
                                & tmpBR(0) & tmpTimeOut(0) & tmpPar(0) & strSerial & strVersao & tmpVetorStart(0) & tmpVetorParada(0) _
                                & tmpBR(1) & tmpTimeOut(1) & tmpPar(1) & tmpVetorStart(1) & tmpVetorParada(1) _
                                & tmpBR(2) & tmpTimeOut(2) & tmpPar(2) & tmpVetorStart(2) & tmpVetorParada(2) _
                                & tmpBR(3) & tmpTimeOut(3) & tmpPar(3) & tmpVetorStart(3) & tmpFlagByPass(0)
                    ElseIf typDataCurrent(0, gintIndexNode).ID = 33 Then
                        ' ID 33 matches the ID 20 layout but puts the bypass byte before channel
                        ' 3's stop address.
                        strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask _
                                & tmpBR(0) & tmpTimeOut(0) & tmpPar(0) & strSerial & strVersao & tmpVetorStart(0) & tmpVetorParada(0) _
                                & tmpBR(1) & tmpTimeOut(1) & tmpPar(1) & tmpVetorStart(1) & tmpVetorParada(1) _
                                & tmpBR(2) & tmpTimeOut(2) & tmpPar(2) & tmpVetorStart(2) & tmpVetorParada(2) _
                                & tmpBR(3) & tmpTimeOut(3) & tmpPar(3) & tmpVetorStart(3) & tmpFlagByPass(0) & tmpVetorParada(3)
                    End If
                End If
            Else
                ' Older layouts carry the same fields in the same order as above, minus the bypass
                ' byte.
                If intCount = 0 Then
                    strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask & tmpBR(intCount) & tmpTimeOut(intCount) & tmpPar(intCount) & strSerial & strVersao
                Else
                    strCmd = " ChangeALL" & strMac2 & strIP & strMac & strMask _
                            & tmpBR(0) & tmpTimeOut(0) & tmpPar(0) & strSerial & strVersao & tmpVetorStart(0) & tmpVetorParada(0) _
                            & tmpBR(1) & tmpTimeOut(1) & tmpPar(1) & tmpVetorStart(1) & tmpVetorParada(1) _
                            & tmpBR(2) & tmpTimeOut(2) & tmpPar(2) & tmpVetorStart(2) & tmpVetorParada(2) _
                            & tmpBR(3) & tmpTimeOut(3) & tmpPar(3) & tmpVetorStart(3) & tmpVetorParada(3)
                End If
            End If
            ' Closing first lets the socket be set up and bound again on every tick; the send goes
            ' to the broadcast address so any node on the selected interface can receive it.
            SckUDP.Close()
            SckUDP.Protocol = MSWinsockLib.ProtocolConstants.sckUDPProtocol
            SckUDP.RemoteHost = "255.255.255.255"
            SckUDP.LocalPort = DiscoveryPort
            SckUDP.RemotePort = ResponsePort
            ' Binding to gstrIP_InterfaceSel chooses which local network interface sends the
            ' broadcast.
            SckUDP.Bind(DiscoveryPort, gstrIP_InterfaceSel)
            SckUDP.SendData(strCmd)

            strBytes = ""

        Catch ex As Exception
            ' 10048 is the Winsock "address in use" error. Lowering DiscoveryPort makes the
            ' next tick bind to a different local port. All other errors end the tick silently.
            If Err.Number = 10048 Then DiscoveryPort = DiscoveryPort - 1
        End Try

    End Sub

    ''' <summary>
    ''' Every typed character is replaced with Chr(0), so the baud rate can only be changed by
    ''' picking from the list.
    ''' </summary>
    Private Sub cmbBR_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbBR_C1.KeyPress
        eventArgs.KeyChar = Chr(0)
    End Sub

    Private Sub cmbBR_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBR_C1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same as the baud rate combo: keyboard input is swallowed and parity is set only by
    ''' selection.
    ''' </summary>
    Private Sub cmbParidade_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbParidade_C1.KeyPress
        eventArgs.KeyChar = Chr(0)
    End Sub

    Private Sub cmbParidade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbParidade_C1.SelectedIndexChanged
    End Sub

    Private Sub txtMacAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMacAddress.TextChanged

    End Sub
    Private Sub txtIPAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub txtMask_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only digits and Backspace reach the serial box, which the tick converts with CDbl.
    ''' </summary>
    Private Sub txtSerialShow_KeyPress(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialShow.KeyPress
        Dim KeyAscii As Short = Asc(EventArgs.KeyChar)
        ' And binds tighter than Or, so this keeps ASCII 48 to 57 or Backspace; e.g. '5' (53)
        ' passes and 'a' (97) is dropped.
        If Not (KeyAscii > 47 And KeyAscii < 58 Or KeyAscii = System.Windows.Forms.Keys.Back) Then
            KeyAscii = 0
        End If
        EventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            EventArgs.Handled = True
        End If
    End Sub

    Private Sub txtIPAddress_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIPAddress.Validated
        ' Skipped while fblnDataArrivalState is set, so filling the fields from code does not
        ' raise the message box.
        If fblnDataArrivalState = True Then Exit Sub
        Dim p As Boolean
        ' Fun_ValidarTodosDados checks all the data, not just this box; the message only names the
        ' field that lost focus.
        p = Fun_ValidarTodosDados()
        If p = False Then MsgBox("Wrong data! It is not possible to continue: IP Address", MsgBoxStyle.Critical)
    End Sub 'IP Address

    Private Sub txtMask_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If fblnDataArrivalState = True Then Exit Sub
        Dim p As Boolean
        p = Fun_ValidarTodosDados()
        If p = False Then MsgBox("Wrong data! It is not possible to continue: Mask", MsgBoxStyle.Critical)
    End Sub

    Private Sub txtMacAddress_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMacAddress.Validated
        If fblnDataArrivalState = True Then Exit Sub
        Dim p As Boolean
        p = Fun_ValidarTodosDados()
        If p = False Then MsgBox("Wrong data! It is not possible to continue: Mac Address", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Uploads the configuration to the selected node once the application is offline and the
    ''' configuration check passes.
    ''' </summary>
    Private Sub cmdUploadConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUploadConfig.Click
        Dim blnError As Boolean

        ' Bitwise And of the status flags: any shared set bit counts as online and blocks the
        ' upload.
        If gintOnLineStatus And gcstOnlineState Then
            MsgBox("É necessário estar em modo OFFLINE para concluir esta operação.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The typed addresses are copied into globals before the online form is closed and the
        ' upload routines run.
        gstrIPAddress = Me.txtIPAddress.Text
        gstrMask = Me.txtMask.Text
        gstrMac = Me.txtMacAddress.Text
        gstrGateway = Me.txtGateway.Text

        'Close Online
        frmOnline.Close()

        blnError = False
        ' blnError is passed in so Sub_VerificarSeConfigAberta can report a problem; on error the
        ' wait cursor is cleared and nothing is uploaded.
        Sub_VerificarSeConfigAberta(blnError)

        If blnError = True Then
            Application.UseWaitCursor = False
            Exit Sub
        End If


        ' ID 26 has its own upload routine; every other ID goes through Sub_UploadDL200FromLME200.
        If typDataCurrent(0, gintIndexNode).ID = 26 Then
            Sub_UploadXM210ETHFromLMEInterface()
        Else
            Call Sub_UploadDL200FromLME200()
        End If

    End Sub
#End Region
#Region "Variaveis dinamicas de Configuração"

#End Region

End Class
