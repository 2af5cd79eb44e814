' Runs the gateway window's device search, validation, proportional resizing and first-time setup.
' On load, the four per-channel controls of each kind are gathered into arrays such as ftxtTimeOut
' and fcmbBR, the combo lists are filled and the device tree is reset to a single root. The
' Find/Stop button turns the progress and send timers on or off, and it cuts typDataCurrent back
' to one column each time it is pressed. Fun_ValidarTodosDados checks the address, gateway, mask,
' MAC, serial and timeout fields against the selected device, puts stored values back into any
' field that fails, and shows one combined message. InitResizeArray must run before
' ResizeControls, because ResizeControls reads the fractions it records by control position.
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmLME200
    Inherits System.Windows.Forms.Form

    Public WithEvents lblGateway As System.Windows.Forms.Label
    Public WithEvents txtGateway As System.Windows.Forms.TextBox
    Public WithEvents txtMask As System.Windows.Forms.TextBox
    Public WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Public WithEvents lblOffsetCmd As System.Windows.Forms.Label
    ''' <summary>
    ''' Load places this box in ftxtTimeOut(0), and that array is where validation reads the first
    ''' channel's timeout.
    ''' </summary>
    Public WithEvents txtTimeOut_C1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Stores each control's position and size as fractions of the client area by turning both into
    ''' twips and dividing. For example, a control 100 pixels wide in a 400-pixel client area gets a
    ''' WidthProportions of 0.25.
    ''' </summary>
    Public Sub InitResizeArray()
        On Error Resume Next

        ' The array is sized to the control count at this moment, and each index matches the
        ' control's place in Controls.
        ReDim ProportionsArray(0 To Me.Controls.Count - 1)

        Dim loopc As Short

        For loopc = 0 To Me.Controls.Count - 1
            With ProportionsArray(loopc)
                .HeightProportions = PixelsToTwipsY(Me.Controls.Item(loopc).Height) / PixelsToTwipsY(Me.ClientRectangle.Height)
                .WidthProportions = PixelsToTwipsX(Me.Controls.Item(loopc).Width) / PixelsToTwipsX(Me.ClientRectangle.Width)
                .TopProportions = PixelsToTwipsY(Me.Controls.Item(loopc).Top) / PixelsToTwipsY(Me.ClientRectangle.Height)
                .LeftProportions = PixelsToTwipsX(Me.Controls.Item(loopc).Left) / PixelsToTwipsX(Me.ClientRectangle.Width)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Reverses InitResizeArray by multiplying each stored fraction by the current client size in
    ''' twips and turning the result back into pixels. For example, 0.25 of a 600-pixel client area
    ''' gives a width of 150. This relies on the Controls order and count being unchanged, and any
    ''' error for an index is skipped.
    ''' </summary>
    Public Sub ResizeControls()
        On Error Resume Next
        Dim loopc As Short
        For loopc = 0 To Me.Controls.Count - 1
            With ProportionsArray(loopc)
                Me.Controls.Item(loopc).SetBounds( _
                    TwipsToPixelsX(.LeftProportions * PixelsToTwipsX(Me.ClientRectangle.Width)), _
                    TwipsToPixelsY(.TopProportions * PixelsToTwipsY(Me.ClientRectangle.Height)), _
                    TwipsToPixelsX(.WidthProportions * PixelsToTwipsX(Me.ClientRectangle.Width)), _
                    TwipsToPixelsY(.HeightProportions * PixelsToTwipsY(Me.ClientRectangle.Height)))
            End With
        Next
    End Sub

    Private Sub cmdEnviar_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub cmdLocalizar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocalizar.Click
        ' The button's caption also holds the state: "Find" starts a search and switches the
        ' caption to "Stop", and any other caption stops the search.
        If cmdLocalizar.Text = "Find" Then
            fblnDataArrivalState = True
            cmdLocalizar.Text = "Stop"
            stbGeral.Items.Item(0).Text = "Finding LANNETOR Devices..."
            progBar.Visible = True
            progBar.Value = 0
            msngStartTime = 0
            ' Both timers start together here and both stop together in the other branch.
            tmrProgress.Enabled = True
            tmrSendCmd.Enabled = True
            picLogo.Visible = True
            gbDevice.Visible = False

            Me.trwGate.Nodes.Clear()
            ' The tree is rebuilt with one root keyed "Root", and that node is kept in nodx.
            nodx = Me.trwGate.Nodes.Add("Root", "LANNETOR Gateway")
            nodx.Expand()

            Me.txtSerialShow.Text = ""
            Me.lblFirmVersionShow.Text = ""

        Else
            cmdLocalizar.Text = "Find"
            stbGeral.Items.Item(0).Text = ""
            progBar.Visible = False
            progBar.Value = 0
            msngStartTime = 0

            tmrProgress.Enabled = False
            tmrSendCmd.Enabled = False

        End If

        ' This runs in both branches and throws away the collected device data, leaving four rows
        ' with only column 0. Validation later reads typDataCurrent(0, gintIndexNode).
        ReDim typDataCurrent(3, 0)
        fblnDataArrivalState = False

    End Sub

    Private Sub cmdOk_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns True when the text is six pairs of hex digits, ignoring case, each pair separated by
    ''' any single character, such as "00-1a-2B-3c-4D-5e". The result comes back as Object.
    ''' </summary>
    Public Function IsMAC(ByVal Mac) As Object
        Dim oRegEx As Object
        oRegEx = New VBScript_RegExp_55.RegExp
        With oRegEx
            .Pattern = "^(([0-9a-f]{2}).){5}([0-9a-f]{2})$"
            .IgnoreCase = True
            .Global = True
            IsMAC = CBool(.Test(Mac))
        End With
        oRegEx = Nothing
    End Function

    ''' <summary>
    ''' Returns True only when every field passes. Each field that fails is restored from its stored
    ''' copy, or from the selected device's typDataCurrent entry, and its name is added to Erro.
    ''' intErro records how far the checks got, so the Catch message can report the last step
    ''' reached.
    ''' </summary>
    Private Function Fun_ValidarTodosDados() As Boolean
        Dim blnRet As Boolean = True
        Dim UltimoOctet As String = ""
        Dim intErro As Integer = 0
        Dim intCanal As Integer
        Dim blnIP As Boolean
        Dim blnIPGW As Boolean
        Dim blnMask As Boolean
        Dim blnMac As Boolean
        Dim blnSerial As Boolean


        Try
            blnRet = True
            Dim Erro As String
            Dim blnTimeOut As Boolean
            Dim i_Canal As Integer

            intCanal = 0
            ' intCanal becomes the upper bound of the timeout loop: 0 for the listed IDs, so only
            ' the first channel is checked, and 3 otherwise, so all four channels are checked.
            intErro = 1
            'Roda 3 canais + Ethernet
            If typDataCurrent(0, gintIndexNode).ID = 16 Or _
               typDataCurrent(0, gintIndexNode).ID = 21 Or _
               typDataCurrent(0, gintIndexNode).ID = 26 Or _
               typDataCurrent(0, gintIndexNode).ID = 32 Or _
               typDataCurrent(0, gintIndexNode).ID = 35 Then
                intCanal = 0
                intErro = 2
            Else
                'Códigos 19, 24, 30, 31, 33 e 34
                intCanal = 3
                intErro = 3
            End If

            blnIP = False
            Erro = ""
            Erro = "Invalid values for: "
            intErro = 4
            Dim p_ipAddress() As Object = Split(txtIPAddress.Text, ".", -1, CompareMethod.Text)
            ' UltimoOctet keeps the first dotted part, which the Catch message shows.
            UltimoOctet = p_ipAddress(0)
            intErro = 5
            'Verifica se o primeiro campo está entre 0 e 223  (255.255.255.0)
            If p_ipAddress(0) < 224 Then
                blnIP = IsIpAddressValid(txtIPAddress.Text)
                intErro = 6
                If p_ipAddress(3) = 255 Then blnIP = False
                If Not blnIP Then
                    txtIPAddress.Text = fstrIPAddressC
                    Erro += "IP Address"
                End If

            Else
                txtIPAddress.Text = fstrIPAddressC
                Erro += "IP Address"
            End If

            intErro = 7
            blnIPGW = False
            Dim p_ipGateway() As Object = Split(txtGateway.Text, ".", -1, CompareMethod.Text)
            ' A gateway that is blank before the first dot counts as valid.
            If Not p_ipGateway(0) = "" Then
                intErro = 8
                If p_ipGateway(0) < 224 Then
                    blnIPGW = IsIpAddressValid(txtGateway.Text)
                    intErro = 9
                    If Not blnIPGW Then
                        txtGateway.Text = fstrGatewayC
                        Erro += ", Gateway IP"
                    End If
                Else
                    txtGateway.Text = fstrGatewayC
                    Erro += ", Gateway IP"
                End If
                intErro = 10
            Else
                blnIPGW = True
            End If

            blnMask = False
            ' The mask has no range check on its first part; only IsIpAddressValid decides.
            blnMask = IsIpAddressValid(txtMask.Text)
            If Not blnMask Then
                txtMask.Text = fstrMaskC
                Erro += ", Mask"
            End If

            blnMac = False
            intErro = 11
            blnMac = IsMAC(txtMacAddress.Text)
            intErro = 12
            If Not blnMac Then
                txtMacAddress.Text = typDataCurrent(0, gintIndexNode).Mac
                Erro += ", Mac Address"
            End If

            intErro = 13
            blnSerial = True
            'Se o serial for válido, verifique se estourou o NumericUpDown do DataCurrent
            'Serial number está limitado em 65535 em numericupdown DataCurrent
            If CLng(txtSerialShow.Text) > 65535 Then
                txtSerialShow.Text = typDataCurrent(0, gintIndexNode).Serial
                Erro += ", Serial number"
                blnSerial = False
            End If

            blnTimeOut = True

            intErro = 13
            ' Each channel whose timeout is too large is restored separately, and each one adds
            ' its own ", Time Out." to the message.
            For i_Canal = 0 To intCanal
                If CLng(ftxtTimeOut(i_Canal).Text) > 65535 Then
                    ftxtTimeOut(i_Canal).Text = typDataCurrent(0, gintIndexNode).TimeOut
                    Erro += ", Time Out."
                    blnTimeOut = False
                End If
            Next i_Canal

            If blnIP = False Or _
               blnMac = False Or _
               blnMask = False Or _
               blnSerial = False Or _
               blnTimeOut = False Or _
               blnIPGW = False Then
                ' Erro begins "Invalid values for: " and every later name is added with a leading
                ' ", ". So when the address passes, the text would read ": , Gateway IP", and
                ' Replace removes the extra comma.
                MsgBox(Erro.Replace(": , ", ": "), vbCritical)
                blnRet = False
            End If
        Catch ex As Exception
            blnRet = False
            ' The message shows the last intErro step reached and the first part of the address.
            MsgBox("Fun_ValidarTodosDados, Error number:  " & intErro & "  " & UltimoOctet, vbCritical)
        End Try

        Return blnRet

    End Function

    Private Sub Command1_Click()
    End Sub

    Private Sub Form_Initialize_Renamed()
        InitResizeArray()
    End Sub

    Private Sub frmLME200_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGateway, Nothing, True, False, frmMain._tbToolBar_Gateway, Nothing, True, False)
    End Sub

    Private Sub frmWork_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        TSL_InterfaceCard.Text = ""

        DiscoveryPort = 4664

        ' ReDim with 3 gives elements 0 to 3, one for each of channels C1 to C4.
        ReDim fcmbBR(3)
        ReDim fcmbParidade(3)
        ReDim fcmbFlagByPass(3)
        ReDim ftxtTimeOut(3)
        ReDim fnUDEndInit(3)
        ReDim fnUDEndFinal(3)
        ReDim fnUDOffsetCmd(3)

        fcmbBR(0) = cmbBR_C1
        fcmbBR(1) = cmbBR_C2
        fcmbBR(2) = cmbBR_C3
        fcmbBR(3) = cmbBR_C4

        fcmbParidade(0) = cmbParidade_C1
        fcmbParidade(1) = cmbParidade_C2
        fcmbParidade(2) = cmbParidade_C3
        fcmbParidade(3) = cmbParidade_C4

        fcmbFlagByPass(0) = cmbMode_C1
        fcmbFlagByPass(1) = cmbMode_C2
        fcmbFlagByPass(2) = cmbMode_C3
        fcmbFlagByPass(3) = cmbMode_C4

        ftxtTimeOut(0) = txtTimeOut_C1
        ftxtTimeOut(1) = txtTimeOut_C2
        ftxtTimeOut(2) = txtTimeOut_C3
        ftxtTimeOut(3) = txtTimeOut_C4

        fnUDEndInit(0) = nUDEndInit_C1
        fnUDEndInit(1) = nUDEndInit_C2
        fnUDEndInit(2) = nUDEndInit_C3
        fnUDEndInit(3) = nUDEndInit_C4

        fnUDEndFinal(0) = nUDEndFinal_C1
        fnUDEndFinal(1) = nUDEndFinal_C2
        fnUDEndFinal(2) = nUDEndFinal_C3
        fnUDEndFinal(3) = nUDEndFinal_C4


        fnUDOffsetCmd(0) = nUDOffset_cmd

        Dim i As Integer = 0
        'Velocidades
        For i = 0 To fcmbBR.Length - 1
            fcmbBR(i).Items.Add("9600")
            fcmbBR(i).Items.Add("19200")
            fcmbBR(i).Items.Add("38400")
            fcmbBR(i).Items.Add("57600")
            fcmbBR(i).Items.Add("115200")
        Next

        'Paridade
        For i = 0 To fcmbParidade.Length - 1
            'Atualiza ou carrega valores 
            fcmbParidade(i).Items.Add("NONE")
            fcmbParidade(i).Items.Add("ODD")
            fcmbParidade(i).Items.Add("EVEN")
        Next


        Me.trwGate.Nodes.Clear()
        nodx = Me.trwGate.Nodes.Add("Root", "LANNETOR Gateway")
        nodx.Expand()

        Me.txtSerialShow.Text = ""
        Me.lblFirmVersionShow.Text = ""

        picLogo.Visible = True
        gbDevice.Visible = False

        ' Load passes True where FormClosed passes False in the fourth and eighth arguments, so
        ' the two calls mirror each other.
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGateway, Nothing, True, True, frmMain._tbToolBar_Gateway, Nothing, True, True)
    End Sub

    Private Sub MultiPage1_Change()
    End Sub

    Private Sub MMControl1_Done(ByRef NotifyCode As Short)
    End Sub

    Private Sub Frame3_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)
    End Sub

    Private Sub Picture2_Click()
    End Sub

    Private Sub frmLME200_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' Whenever noSelected is set, moving the mouse over the form selects that node in the tree
        ' again.
        If Not IsNothing(noSelected) Then
            trwGate.SelectedNode = noSelected
        End If

    End Sub

    Private Sub frmWork_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SckUDP_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SckUDP.ClientSizeChanged

    End Sub

End Class
