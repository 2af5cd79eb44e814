' Shows the serial communication parameters of the device picked in a scan and lets the user enter
' new ones. Construction fills the new-value combo boxes from the BaudRate and Paridade tables,
' keeping only the values allowed for the device type code. That code comes from decoding the
' shared gArrayScan entry. On load, bits of gtypCmdLook.intStatus are turned into the port, status
' and last-write fields. ReadDevice rearranges the port group boxes for the same device code and
' reads the current parameters, enabling the send button only when that read succeeds.
#Region "Declarations"


#End Region 'Regions

Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Dim fblnFlagDoNothing As Boolean = False

#End Region 'Regions

#Region "Formulário"
    ''' <summary>
    ''' Runs on every close, whatever the reason, so the online window always comes back when this
    ''' form goes away.
    ''' </summary>
    Private Sub frmCommPrm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmOnline.Show()
    End Sub
    Private Sub frmCommPrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bit 0 of intStatus picks the port shown as 1 or 2. For example, intStatus = 6 (binary
        ' 110) has bit 0 clear, giving port 1.
        txtPortaConec.Text = (gtypCmdLook.intStatus And 1) + 1
        ' Bit 1 sets the status text, and the default-parameters group is shown only when that bit
        ' is set.
        If (gtypCmdLook.intStatus And 2) = 0 Then
            txtStatusPorta.Text = "Normal"
            gbPrmDefault.Visible = False
        Else
            txtStatusPorta.Text = "Default"
            gbPrmDefault.Visible = True
        End If
        ' Masking bit 2 and dividing by 4 gives 0 or 1, and adding 1 gives 1 or 2. With intStatus
        ' = 6, bit 2 is set, so the field shows 2.
        txtUltimaEscrita.Text = ((gtypCmdLook.intStatus And 4) \ 4) + 1
        '___  update language in form  ___
        Call Me.sub_UpdateLanguage_frmCommPrm()


    End Sub

    ''' <summary>
    ''' Sets fixed Portuguese captions. Only the port 1 labels and the port 2 group titles are set
    ''' here; the other port 2 captions keep their designer text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmCommPrm()

        Me.Text = "Parâmetros de comunicação"

        gbPorta1Comm.Text = "Porta 1"
        gbPrmAtuaisP1.Text = "Parâmetros Atuais"
        lblP1IdAtual.Text = "ID:"
        lblAtualP1BR.Text = "Baud Rate:"
        lblP1ParAtual.Text = "Paridade:"
        lblDR1Atual.Text = "Atraso resposta:"
        gbPrmNovosP1.Text = "Parâmetros Novos"
        lblP1IdNovo.Text = "ID:"
        lblNovoP1BR.Text = "Baud Rate:"
        lblP1ParNovo.Text = "Paridade:"
        lblDR1Novo.Text = "Atraso resposta:"

        gbPorta2Comm.Text = "Porta 2"
        gbPrmAtuaisP2.Text = "Parâmetros Atuais"


    End Sub


#End Region 'Regions

#Region "Logs"

    ''' <summary>
    ''' Decodes the device from gArrayScan in the same way as Sub_Initialize, then picks a layout
    ''' and a parameter reader by device type code.
    ''' </summary>
    Public Sub ReadDevice()

        Dim intIDDevice As Integer

        Dim intPort As Integer
        Dim arrAuxScan() As String
        Dim strAuxScan As String
        Dim AuxID As String
        Dim fblnPortaRead As Boolean
        Dim intCont As Integer

        ' gArrayScan(0) holds the port to read from; gArrayScan(1) holds a slash-separated device
        ' path.
        intPort = gArrayScan(0)

        strAuxScan = gArrayScan(1)
        arrAuxScan = strAuxScan.Split("/")

        ' The last path segment must have at least two characters. Its second character is the
        ' device number, so for a last segment "X3" the number is 3. A shorter segment makes
        ' Substring throw.
        AuxID = arrAuxScan(arrAuxScan.GetUpperBound(0))

        AuxID = AuxID.Substring(1, 1)

        ' A non-digit character makes CShort throw, so a malformed path stops the method before
        ' any layout change.
        intCont = CShort(AuxID)

        ' The first path segment and the device number together resolve the device type code used
        ' by every branch below.
        intIDDevice = MDB_FunIntGetIDDevice(arrAuxScan(0), intCont)

        fblnPortaRead = False


        ' Codes not listed here, and code 3, leave the form as it is. No read is made for them,
        ' and the send button keeps whatever state it already had.
        Select Case intIDDevice

            ' Single-port layout: the information group takes port 2's place, port 2 is hidden and
            ' the form is shortened.
            Case 1, 4, 5, 6

                '__ ALTERA VISUALIZAÇÃO  GRUPOS  __

                gbInformacao1.Location = gbPorta2Comm.Location
                gbPorta2Comm.Visible = False

                Me.Height = 346

                ' The read result alone decides whether port 1 and the send button can be used, so
                ' a failed read leaves the form view-only.
                fblnPortaRead = Fun_BlnReadCommPrm(intPort, intIDDevice)

                If fblnPortaRead = True Then '  comm1 ok

                    gbPorta1Comm.Enabled = True

                    cmdEnviar.Enabled = True

                Else

                    gbPorta1Comm.Enabled = False

                    cmdEnviar.Enabled = False

                End If


                '__ TROCA VISIBILIDADE DELAY RESPOSTA __
                lblDR1Atual.Visible = False
                ' The response-delay controls are hidden only for these codes; every other branch
                ' turns them back on.
                txtDR1Atual.Visible = False
                lblDR1Un.Visible = False
                lblDR1Novo.Visible = False
                nUDDelayRespostaP1.Visible = False
                lblDR2Un.Visible = False


            ' Two-port layout read through the XM210 routine, which also takes the first path
            ' segment.
            Case 2

                '__ ALTERA VISUALIZAÇÃO  GRUPOS  __

                gbPorta2Comm.Visible = True

                Dim Pos As New Point
                Pos.X = 4
                ' Places the information group below both port groups.
                Pos.Y = 498

                gbInformacao1.Location = Pos

                fblnPortaRead = Fun_BlnReadCommPrmXM210(intPort, intIDDevice, arrAuxScan(0))


                If fblnPortaRead = True Then '  comm1 ok

                    gbPorta1Comm.Enabled = True

                    gbPorta2Comm.Enabled = True

                    cmdEnviar.Enabled = True

                Else

                    gbPorta1Comm.Enabled = False

                    gbPorta2Comm.Enabled = False

                    cmdEnviar.Enabled = False

                End If


                '__ TROCA VISIBILIDADE DELAY RESPOSTA __
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True

            ' Port-2-only layout: port 2 is moved into port 1's place and port 1 and the general
            ' comm group are hidden.
            Case 26


                gbPorta1Comm.Visible = False
                gbPorta2Comm.Visible = True

                gbPorta2Comm.Enabled = True

                gbPorta2Comm.Location = gbPorta1Comm.Location

                '__ ALTERA VISUALIZAÇÃO  GRUPOS  __

                gbComm.Visible = False
                Me.Height = 346

                Dim Pos As New Point
                Pos.X = 4
                ' A y of 198 puts the information group directly under the relocated port 2 group
                ' in the shortened form.
                Pos.Y = 198

                gbInformacao1.Location = Pos


                fblnPortaRead = Fun_BlnReadCommPrmXM210(intPort, intIDDevice, arrAuxScan(0))


                If fblnPortaRead = True Then '  comm1 ok

                    ' Port 1 stays disabled even when the read succeeds, since only port 2 is
                    ' shown for this code.
                    gbPorta1Comm.Enabled = False

                    gbPorta2Comm.Enabled = True

                    cmdEnviar.Enabled = True

                Else

                    gbPorta1Comm.Enabled = False

                    gbPorta2Comm.Enabled = False

                    cmdEnviar.Enabled = False

                End If


                '__ TROCA VISIBILIDADE DELAY RESPOSTA __
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True
            Case 3
            ' Same single-port layout and reader as the first branch, but with the response-delay
            ' controls visible.
            Case 10, 11, 12, 13, 14, 15, 22, 24, 25, 27, 30, 31


                '__ ALTERA VISUALIZAÇÃO  GRUPOS  __

                gbInformacao1.Location = gbPorta2Comm.Location
                gbPorta2Comm.Visible = False

                Me.Height = 346

                fblnPortaRead = Fun_BlnReadCommPrm(intPort, intIDDevice)

                If fblnPortaRead = True Then '  comm1 ok

                    gbPorta1Comm.Enabled = True

                    cmdEnviar.Enabled = True

                Else

                    gbPorta1Comm.Enabled = False

                    cmdEnviar.Enabled = False

                End If

                '__ TROCA VISIBILIDADE DELAY RESPOSTA __
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True


            ' Same two-port layout as code 2, but the parameters are read through the SD3000
            ' routine.
            Case 19, 34
                '__ ALTERA VISUALIZAÇÃO  GRUPOS  __

                gbPorta2Comm.Visible = True

                Dim Pos As New Point
                Pos.X = 4
                Pos.Y = 498

                gbInformacao1.Location = Pos

                fblnPortaRead = Fun_BlnReadCommPrmSD3000(intPort, intIDDevice, arrAuxScan(0))


                If fblnPortaRead = True Then '  comm1 ok

                    gbPorta1Comm.Enabled = True

                    gbPorta2Comm.Enabled = True

                    cmdEnviar.Enabled = True

                Else

                    gbPorta1Comm.Enabled = False

                    gbPorta2Comm.Enabled = False

                    cmdEnviar.Enabled = False

                End If


                '__ TROCA VISIBILIDADE DELAY RESPOSTA __
                lblDR1Atual.Visible = True
                txtDR1Atual.Visible = True
                lblDR1Un.Visible = True
                lblDR1Novo.Visible = True
                nUDDelayRespostaP1.Visible = True
                lblDR2Un.Visible = True
        End Select

    End Sub
#End Region 'Regions

#Region "Custom Code"

    ''' <summary>
    ''' Filling the combos in the constructor means their item lists are complete before Load or
    ''' ReadDevice run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The MDI parent is shown before this form's own initialisation runs.
        frmMain.Show()

        Call Sub_Initialize()

    End Sub

    ''' <summary>
    ''' Initialise form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Sub_Initialize()


        ' Fills the new-ID, baud-rate and parity combos. Device-specific rules are applied per
        ' record while the DAO recordsets are walked.
        Dim intCont As Integer = 0
        Dim intIDDevice As Integer
        Dim strData As String = String.Empty
        Dim arr() As String
        Dim strAuxScan As String
        Dim AuxID As String
        Dim rsBR As DAO.Recordset
        Dim rsPar As DAO.Recordset

        cmdEnviar.Visible = True

        'ID (q independem de protocol)
        For intCont = 1 To 255 Step 1
            ' IDs 1 to 255 are offered on both ports for every device type.
            cmbNovoIDP1.Items.Add(intCont)
            cmbNovoIDP2.Items.Add(intCont)
        Next intCont


        ' This decoding must stay identical to ReadDevice, or the combos and the layout would
        ' follow different device codes.
        strAuxScan = gArrayScan(1)
        arr = strAuxScan.Split("/")

        AuxID = arr(arr.GetUpperBound(0))

        AuxID = AuxID.Substring(1, 1)

        intCont = CShort(AuxID)

        intIDDevice = MDB_FunIntGetIDDevice(arr(0), intCont)

        ' Each BaudRate row's Taxa value is tested once per device code, so the order of the rows
        ' sets the order of the combo items.
        strData = "SELECT * FROM BaudRate ; "

        rsBR = gdbConst.OpenRecordset(strData, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsBR.EOF = False Then

            Do While rsBR.EOF = False

                With cmbNovoBaudRateP1

                    Select Case intIDDevice

                        ' Codes 1, 5 and 6 accept rates up to and including 57600.
                        Case 1, 5, 6

                            If rsBR.Fields("Taxa").Value <= 57600 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If
                        ' Two-port devices get every rate on both ports.
                        Case 2, 26
                            .Items.Add(rsBR.Fields("Taxa").Value)
                            cmbNovoBaudRateP2.Items.Add(rsBR.Fields("Taxa").Value)
                        Case 3
                        Case 4

                            ' Code 4 accepts exactly 4800, 9600 and 19200.
                            Select Case rsBR.Fields("Taxa").Value

                                Case 4800

                                    .Items.Add(rsBR.Fields("Taxa").Value)
                                Case 9600

                                    .Items.Add(rsBR.Fields("Taxa").Value)
                                Case 19200

                                    .Items.Add(rsBR.Fields("Taxa").Value)

                            End Select


                        ' A strict greater-than test, so 4800 itself is left out and 9600 is kept.
                        Case 10, 11, 12, 13, 14, 15

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If

                        Case 19, 34
                            .Items.Add(rsBR.Fields("Taxa").Value)
                            cmbNovoBaudRateP2.Items.Add(rsBR.Fields("Taxa").Value)

                        Case 22

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If

                        Case 24, 25

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If

                        Case 27

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If

                        Case 30

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If

                        Case 31

                            If rsBR.Fields("Taxa").Value > 4800 Then

                                .Items.Add(rsBR.Fields("Taxa").Value)

                            End If


                    End Select

                End With

                rsBR.MoveNext()

            Loop

        End If

        ' Closed after the loop so it is released before the parity table is opened.
        rsBR.Close()

        strData = "SELECT * FROM Paridade ; "

        rsPar = gdbConst.OpenRecordset(strData, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rsPar.EOF = False Then

            Do While rsPar.EOF = False

                With cmbNovoParidadeP1

                    Select Case intIDDevice

                        ' Most codes accept every parity row; code 4 and the two-port codes are
                        ' handled differently.
                        Case 1, 5, 6

                            .Items.Add(rsPar.Fields("Paridade").Value)
                        Case 2, 26
                            cmbNovoParidadeP1.Items.Add(rsPar.Fields("Paridade").Value)
                            cmbNovoParidadeP2.Items.Add(rsPar.Fields("Paridade").Value)
                        Case 3
                        Case 4

                            ' For code 4, only the row whose Index field is 2 is added. The combo
                            ' is then disabled further down, so that single value is fixed.
                            Select Case rsPar.Fields("Index").Value

                                Case 2

                                    .Items.Add(rsPar.Fields("Paridade").Value)

                            End Select

                        Case 10

                            .Items.Add(rsPar.Fields("Paridade").Value)

                        Case 11

                            .Items.Add(rsPar.Fields("Paridade").Value)

                        Case 12, 13, 14, 15

                            .Items.Add(rsPar.Fields("Paridade").Value)

                        Case 19, 34

                            cmbNovoParidadeP1.Items.Add(rsPar.Fields("Paridade").Value)
                            cmbNovoParidadeP2.Items.Add(rsPar.Fields("Paridade").Value)

                        Case 22

                            .Items.Add(rsPar.Fields("Paridade").Value)
                        Case 24, 25

                            .Items.Add(rsPar.Fields("Paridade").Value)
                        Case 27

                            .Items.Add(rsPar.Fields("Paridade").Value)

                        Case 30

                            .Items.Add(rsPar.Fields("Paridade").Value)
                        Case 31
                            .Items.Add(rsPar.Fields("Paridade").Value)

                    End Select

                End With

                rsPar.MoveNext()

            Loop

        End If

        rsPar.Close()


        ' Enables the parity combos by device code. Code 3 and unlisted codes keep the designer's
        ' Enabled state.
        Select Case intIDDevice

            Case 1, 5, 6
                cmbNovoParidadeP1.Enabled = True
            Case 2, 26
                cmbNovoParidadeP1.Enabled = True
                cmbNovoParidadeP2.Enabled = True
            Case 3
            Case 4
                cmbNovoParidadeP1.Enabled = False
            Case 10
                cmbNovoParidadeP1.Enabled = True
            Case 11
                cmbNovoParidadeP1.Enabled = True
            Case 12, 13, 14, 15
                cmbNovoParidadeP1.Enabled = True
            Case 19, 34
                cmbNovoParidadeP1.Enabled = True
                cmbNovoParidadeP2.Enabled = True
            Case 22
                cmbNovoParidadeP1.Enabled = True
            Case 24, 25
                cmbNovoParidadeP1.Enabled = True
            Case 27
                cmbNovoParidadeP1.Enabled = True
            Case 30
                cmbNovoParidadeP1.Enabled = True
            Case 31
                cmbNovoParidadeP1.Enabled = True

        End Select

    End Sub

#End Region 'Regions

End Class
