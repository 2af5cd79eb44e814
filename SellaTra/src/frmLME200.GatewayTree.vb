' Runs device discovery and shows the details of the gateway chosen in the tree. A send timer
' rebinds the Winsock UDP control on every tick and broadcasts a discovery request through the
' selected Ethernet interface, while a progress timer sweeps the progress bar once per second.
' Clicking a device node in trwGate copies that device's network data and per-channel serial
' settings from typDataCurrent into the controls, and shows or hides panels by device ID and
' firmware version. Key-press filters and two validators deal with IP and mask text. The
' module-level state shared here is msngStartTime, DiscoveryPort and gintIndexNode.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Net

Partial Friend Class frmLME200
	Inherits System.Windows.Forms.Form
	
	
	' DEVICES - Render objects
	
	' ***************************************************************
	' * Procedure: TabStrip1_Change
	' * Purpose  : Descrição geral
	' ***************************************************************
	Private Sub TabStrip1_Change()
		
	End Sub
	
	Private Sub tabGeneral_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	' ******************************************************************************************
	' * Procedure: tmrProgress_Tick
	' ******************************************************************************************
	Private Sub tmrProgress_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrProgress.Tick
        ' Zero marks the start of a sweep, so the first tick records VB.Timer (seconds since
        ' midnight) as the reference.
        If msngStartTime = 0 Then
            msngStartTime = VB.Timer()
        End If

        ' Elapsed seconds are scaled by 100 and divided by 1, so the bar fills in one second. For
        ' example, 0.37 s elapsed gives 37.
        Dim singSeconds As Single = 100 * ((VB.Timer() - msngStartTime) / 1)

        If singSeconds < 100 Then
            progBar.Value = singSeconds
        Else
            ' At 100 or more (for example, 1.2 s gives 120) the bar is shown full and then reset
            ' to 0. msngStartTime is cleared so the next tick starts a new sweep.
            progBar.Value = 100
            progBar.Value = 0
            msngStartTime = 0
        End If
		
	End Sub
	
	' **************************************************************************************
	' * Procedure: tmrSendCmd_Tick
	' **************************************************************************************
    Private Sub tmrSendCmd_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrSendCmd.Tick
        ' Any Winsock failure below jumps to the handler at the end, so a failed tick does not
        ' stop the timer.
        On Error GoTo Erro_Renamed
        Dim strMsg As String

        With SckUDP
            ' Closing first lets the control be rebound on each tick with the current
            ' DiscoveryPort, which the error handler may have raised.
            .Close()
            .Protocol = MSWinsockLib.ProtocolConstants.sckUDPProtocol
            ' The limited broadcast address reaches every host on the local segment, and the
            ' request goes to ResponsePort on each of them.
            .RemoteHost = "255.255.255.255"
            .LocalPort = DiscoveryPort
            .RemotePort = ResponsePort

            ' With no interface chosen, discovery is stopped: both timers are disabled, the button
            ' and status text are reset and the user is warned. The socket is still bound without
            ' arguments and the request is still sent below.
            If gstrIP_InterfaceSel = "" Then
                cmdLocalizar.Text = "Find"
                stbGeral.Items(0).Text = ""
                progBar.Visible = False
                progBar.Value = 0
                msngStartTime = 0
                tmrProgress.Enabled = False
                tmrSendCmd.Enabled = False
                MsgBox("Please, it is necessary to select the Ethernet interface!", MsgBoxStyle.Exclamation)
                .Bind()
            Else
                ' Binding to the selected interface's IP address makes the broadcast leave through
                ' that adapter.
                .Bind(DiscoveryPort, gstrIP_InterfaceSel)
            End If
            ' The payload is plain text that carries the local host name.
            strMsg = " RequestIP from " & .LocalHostName

            .SendData(strMsg)
        End With

        Exit Sub
Erro_Renamed: 
        ' On Winsock error 10048 the local discovery port moves up by one, so the next tick binds
        ' a different port. Any other error is dropped silently and the next tick simply retries.
        If Err.Number = 10048 Then
            DiscoveryPort = DiscoveryPort + 1
        End If
    End Sub
	
	'***************************************************************
	' Procedure: GetNumberOfTabVisible
	' Purpose  : Contar quantas abas Modbus estão visíveis
	'***************************************************************
	Private Function GetNumberOfTabVisible() As Integer
		' Only pages 0 to 3 are checked, so tabModbus must have at least four pages. The
		' node-click handler uses a result of 1 or 4 to decide whether to switch tab visibility.
		Dim intNumber, i As Integer
		
		intNumber = 0
		
		For i = 0 To 3
			If tabModbus.TabPages(i).PageVisible = True Then
				intNumber = intNumber + 1
			End If
		Next 
		
		GetNumberOfTabVisible = intNumber
		
	End Function
	
	' **************************************************************************************
	' *
	' * Procedure: trwGate_NodeClick
	' *
	' **************************************************************************************
	Private Sub trwGate_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwGate.NodeMouseClick
		
        Dim Node As TreeNode = eventArgs.Node

        Dim intIndex As Short
        Dim strKey As String
        Dim intModbusIndex As Short
		Dim iLoop As Short

        ' Device nodes have keys that start with "C", followed by the device's index in the second
        ' dimension of typDataCurrent. For example, "C3" selects index 3, and the rest of the key
        ' must convert with CShort.
        strKey = Node.Name

        Me.noSelected = Me.trwGate.SelectedNode

        If Mid(strKey, 1, 1) = "C" Then

            'Read index of current device
            intIndex = CShort(Mid(strKey, 2))
            ' The selected device index is kept in gintIndexNode for use outside this handler.
            gintIndexNode = intIndex

            ' The selected Modbus tab's Tag picks the channel row of typDataCurrent. Any device
            ' other than ID 20 or 33 is forced to channel 0.
            intModbusIndex = tabModbus.SelectedTabPage.Tag
            If typDataCurrent(0, intIndex).ID <> 20 Then
                If typDataCurrent(0, intIndex).ID <> 33 Then
                    intModbusIndex = 0
                End If
            End If


            'Configurações do Modo Network
            txtIPAddress.Text = typDataCurrent(0, intIndex).IP
            txtMacAddress.Text = typDataCurrent(0, intIndex).Mac
            txtMask.Text = typDataCurrent(0, intIndex).Mask
            txtSerialShow.Text = typDataCurrent(0, intIndex).serial

            ' The firmware label is built from the three version parts. For example, Major 1,
            ' Minor 2 and Revision 5 show as "V1.2.5".
            lblFirmVersionShow.Text = "V" & typDataCurrent(0, intIndex).FirmV.Major & "." & typDataCurrent(0, intIndex).FirmV.Minor & "." & typDataCurrent(0, intIndex).FirmV.Revision

            ' Only ID 26 shows the gateway field. For ID 26 this block shows cmdUploadConfig and
            ' hides cmdPwSerial, and for other IDs it does the opposite.
            If typDataCurrent(0, intIndex).ID = 26 Then
                txtGateway.Text = typDataCurrent(0, intIndex).Gateway
                txtGateway.Visible = True
                lblGateway.Visible = True
                cmdUploadConfig.Visible = True
                cmdPwSerial.Visible = False
            Else
                txtGateway.Visible = False
                lblGateway.Visible = False
                cmdUploadConfig.Visible = False
                cmdPwSerial.Visible = True
            End If

            'Configurações do Modo Serial
            fcmbBR(intModbusIndex).SelectedIndex = typDataCurrent(intModbusIndex, intIndex).br
            ftxtTimeOut(intModbusIndex).Text = typDataCurrent(intModbusIndex, intIndex).TimeOut
            fcmbParidade(intModbusIndex).SelectedIndex = typDataCurrent(intModbusIndex, intIndex).Parity
            fnUDEndInit(intModbusIndex).Value = typDataCurrent(intModbusIndex, intIndex).EndInit
            fnUDEndFinal(intModbusIndex).Value = typDataCurrent(intModbusIndex, intIndex).EndFinal
            fcmbFlagByPass(intModbusIndex).SelectedIndex = typDataCurrent(intModbusIndex, intIndex).FlagByPass
            ' The command offset is loaded only for ID 35, the one ID whose offset controls are
            ' made visible.
            If typDataCurrent(0, intIndex).ID = 35 Then
                fnUDOffsetCmd(intModbusIndex).Value = typDataCurrent(intModbusIndex, intIndex).OffsetCmd
            End If

            picLogo.Visible = False
            gbDevice.Visible = True

            ' IDs 20 and 33 are multi-channel. If only one Modbus tab is showing, the other three
            ' are revealed, and the loop then fills all four channels, overwriting the
            ' single-channel load above.
            If typDataCurrent(0, intIndex).ID = 20 Or typDataCurrent(0, intIndex).ID = 33 Then
                If GetNumberOfTabVisible() = 1 Then
                    tabModbus.TabPages(1).PageVisible = True
                    tabModbus.TabPages(2).PageVisible = True
                    tabModbus.TabPages(3).PageVisible = True
                End If
                lblfaixaEnd.Visible = True
                nUDEndInit_C1.Visible = True
                Label16.Visible = True
                nUDEndFinal_C1.Visible = True

                tabGeneral.TabPages(1).PageVisible = True

                For iLoop = 0 To 3
                    fcmbBR(iLoop).SelectedIndex = typDataCurrent(iLoop, intIndex).br
                    ftxtTimeOut(iLoop).Text = typDataCurrent(iLoop, intIndex).TimeOut
                    fcmbParidade(iLoop).SelectedIndex = typDataCurrent(iLoop, intIndex).Parity
                    fnUDEndInit(iLoop).Value = typDataCurrent(iLoop, intIndex).EndInit
                    fnUDEndFinal(iLoop).Value = typDataCurrent(iLoop, intIndex).EndFinal
                    fcmbFlagByPass(iLoop).SelectedIndex = typDataCurrent(iLoop, intIndex).FlagByPass
                Next
            Else
                ' These IDs use one channel, so when all four tabs are showing, tabs 1 to 3 are
                ' hidden. IDs in neither list leave tab and range visibility as they were.
                If typDataCurrent(0, intIndex).ID = 16 Or typDataCurrent(0, intIndex).ID = 21 Or typDataCurrent(0, intIndex).ID = 26 Or typDataCurrent(0, intIndex).ID = 32 Or typDataCurrent(0, intIndex).ID = 35 Then
                    If Me.GetNumberOfTabVisible() = 4 Then
                        tabModbus.TabPages(1).PageVisible = False
                        tabModbus.TabPages(2).PageVisible = False
                        tabModbus.TabPages(3).PageVisible = False
                    End If
                    lblfaixaEnd.Visible = False
                    nUDEndInit_C1.Visible = False
                    Label16.Visible = False
                    nUDEndFinal_C1.Visible = False

                    If typDataCurrent(0, intIndex).ID = 26 Then
                        tabGeneral.TabPages(1).PageVisible = False
                    Else
                        tabGeneral.TabPages(1).PageVisible = True
                    End If
                    If typDataCurrent(0, intIndex).ID = 35 Then
                        lblOffsetCmd.Visible = True
                        nUDOffset_cmd.Visible = True
                    Else
                        lblOffsetCmd.Visible = False
                        nUDOffset_cmd.Visible = False
                    End If

                End If
            End If

        Else
            ' For a node that is not a device, the logo replaces the device panel. intIndex keeps
            ' its default of 0, so the checks below read typDataCurrent(0, 0).
            picLogo.Visible = True
            gbDevice.Visible = False
        End If

        ' IDs 21 and 26 get the upload button and lose the bypass-mode controls. This overrides
        ' the cmdUploadConfig visibility set earlier, so, for example, ID 21 ends with the button
        ' visible.
        If typDataCurrent(0, intIndex).ID = 21 Or typDataCurrent(0, intIndex).ID = 26 Then
            cmdUploadConfig.Visible = True
            fcmbFlagByPass(0).Visible = False
            fcmbFlagByPass(1).Visible = False
            fcmbFlagByPass(2).Visible = False
            fcmbFlagByPass(3).Visible = False
            lblMode_C1.Visible = False
            lblMode_C2.Visible = False
            lblMode_C3.Visible = False
            lblMode_C4.Visible = False
        Else
            cmdUploadConfig.Visible = False
            ' Bypass-mode controls appear when the firmware minor version is 2 or higher, or for
            ' ID 33 or 35. For example, ID 20 on V1.1.0 hides them.
            If typDataCurrent(0, intIndex).FirmV.Minor >= 2 Or typDataCurrent(0, intIndex).ID = 33 Or typDataCurrent(0, intIndex).ID = 35 Then
                fcmbFlagByPass(0).Visible = True
                fcmbFlagByPass(1).Visible = True
                fcmbFlagByPass(2).Visible = True
                fcmbFlagByPass(3).Visible = True
                lblMode_C1.Visible = True
                lblMode_C2.Visible = True
                lblMode_C3.Visible = True
                lblMode_C4.Visible = True
            Else
                fcmbFlagByPass(0).Visible = False
                fcmbFlagByPass(1).Visible = False
                fcmbFlagByPass(2).Visible = False
                fcmbFlagByPass(3).Visible = False
                lblMode_C1.Visible = False
                lblMode_C2.Visible = False
                lblMode_C3.Visible = False
                lblMode_C4.Visible = False
            End If
        End If
		
	End Sub
	
	' **************************************************************************************
	' * Procedure: txtIPAddress_KeyPress
	' * Purpose  : Controlar a edição do campo IP para permitir somente Números e pontos
	' **************************************************************************************
	Private Sub txtIPAddress_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddress.KeyPress
		' Character code 46 is the dot and 8 is backspace, and codes 48 to 57 are the digits.
		' Every other key is mapped to 0.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 46 Or KeyAscii = 8 Then
			'permitir pontos e backspace (necessário para correção)
		ElseIf KeyAscii > 47 And KeyAscii < 58 Then 
			'permitir digitar somente números 0 a 9
		Else
			KeyAscii = 0 'cancela digitação de tudo que não seja números
		End If
		' A key mapped to Chr(0) is also marked Handled, so the character never reaches the text
		' box.
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	' **************************************************************************************
	' * Procedure: IsIpAddressValid
	' * Purpose  : Verificar se o endereço IP é Válido
	' **************************************************************************************
	Function IsIpAddressValid(ByVal Address As String) As Boolean
		' The result is whatever IPAddress.TryParse accepts, which includes IPv6 text and
		' shortened IPv4 forms, so this check is looser than IsValidIPAddress.
		Dim ipAddress As String = Address
		Dim result As IPAddress = Nothing
		Return System.Net.IPAddress.TryParse(ipAddress, result)
	End Function
	
	' **************************************************************************************
	' * Procedure: IsValidIPAddress
	' **************************************************************************************
	Function IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean
		' On any conversion error a message box shows the error and the function returns its
		' default of False.
		On Error GoTo sair
		
		Dim i, ubbound As Integer
		Dim AdrressIP As New Object
		Dim intCont As Integer
		
		i = 0
		intCont = 0
		
		'verificação para saber se o IP esta preenchido corretamente. PS: Não verifica se o IP é ZERO.
		AdrressIP = Split(strIPAddress, ".", , CompareMethod.Text)
		If IsArray(AdrressIP) Then
			If pintMac = 0 Then
				If AdrressIP((UBound((AdrressIP), 1))) = 0 Then
					Exit Function
				End If
			End If
			' Each part must convert with CByte. A part such as "256", a letter or an empty part
			' (as in "10..0.1") raises an error, which leads to the message box.
			For i = LBound((AdrressIP), 1) To UBound((AdrressIP), 1)
				intCont = intCont + 1
				'converter informação para BYTE
				AdrressIP(i) = CByte(AdrressIP(i))
			Next i
			If intCont = 4 Then
				IsValidIPAddress = True
			End If
		End If
		
		Exit Function
		
sair: 
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		
	End Function
	
	' **************************************************************************************
	' * Procedure: txtMask_KeyPress
	' * Purpose  : Controlar a edição do campo IP para permitir somente Números e pontos
	' **************************************************************************************
	Private Sub txtMask_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMask.KeyPress
		' The mask field uses the same filter as the IP field: dots, backspace and the digits 0 to
		' 9 pass, and every other key is cancelled.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 46 Or KeyAscii = 8 Then
			'permitir pontos e backspace (necessário para correção)
		ElseIf KeyAscii > 47 And KeyAscii < 58 Then 
			'permitir digitar somente números 0 a 9
		Else
			KeyAscii = 0 'cancela digitação de tudo que não seja números
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
