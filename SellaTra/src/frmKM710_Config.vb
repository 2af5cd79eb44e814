''' <summary>
''' A child window of the main MDI form that shows communication and status lamps and a text
''' display. The constructor attaches it to the main form and shows that form. On load the window
''' docks to the right, then undocks, keeping its original size at that right-aligned position.
''' Callers push state in from outside: one method drives the receive and transmit lamps, another
''' drives three status lamps from integer values, and a third sets the display text from a value
''' fetched from Mod_KM710 by index.
''' </summary>
Public Class frmKM710_Config

  Private Sub frmKM710_Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim lclSize As New Point(Me.Size)
    Dim lclTopLeftForm As Point

    ' Docking is used only to learn the right-aligned top-left position inside the parent, which
    ' is read on the next step.
    Me.Dock = DockStyle.Right

    lclTopLeftForm = New Point(Me.Location.X, Me.Location.Y)

    ' The form must be undocked before setting Location and Size, or the dock layout would
    ' override them.
    Me.Dock = DockStyle.None

    Me.Location = lclTopLeftForm
    Me.Size = lclSize

  End Sub

  Public Sub New()

    ' Esta chamada é exigida pelo Windows Form Designer.
    InitializeComponent()

    ' Adicione qualquer inicialização depois da chamada InitializeComponent().
    Me.MdiParent = My.Forms.frmMain
    ' The parent form is shown so that this child has a visible container.
    My.Forms.frmMain.Show()

  End Sub

  Public Sub LedsCommFrmKM710_Config(ByVal pblnRxOk As Boolean, ByVal pblnTxOk As Boolean)
    Dim lclStopLightRx As GraphicsServer.GSNet.Widgets.StopLight
    Dim lclStopLightTx As GraphicsServer.GSNet.Widgets.StopLight

    Dim lclBulbRx As GraphicsServer.GSNet.Widgets.Bulb
    Dim lclBulbTx As GraphicsServer.GSNet.Widgets.Bulb

    ' Each widget is read through its first device and that device's first bulb, so each widget
    ' must hold at least one of each.
    lclStopLightRx = Me.VbWidgetRx.Widget.DeviceList.Item(0)
    lclBulbRx = lclStopLightRx.BulbList.GetBulb(0)

    lclStopLightTx = Me.VbWidgetTx.Widget.DeviceList.Item(0)
    lclBulbTx = lclStopLightTx.BulbList.GetBulb(0)

    lclBulbRx.IsActive = pblnRxOk
    lclBulbTx.IsActive = pblnTxOk

    ' Refresh repaints at once, so the lamp change appears without waiting for the next paint.
    Me.Refresh()

  End Sub

#Region " SUBs e Functions Privadas "

  Public Sub Sub_AtualizaLedsStatus(ByVal pintVlrSED As Integer, _
                                    ByVal pintVlrSRA As Integer, _
                                    ByVal pintSTA As Integer)

    Dim lclStopLightMA As GraphicsServer.GSNet.Widgets.StopLight
    Dim lclStopLightAl As GraphicsServer.GSNet.Widgets.StopLight
    Dim lclStopLightED As GraphicsServer.GSNet.Widgets.StopLight
    Dim lclBulbMA As GraphicsServer.GSNet.Widgets.Bulb
    Dim lclBulbAL As GraphicsServer.GSNet.Widgets.Bulb
    Dim lclBulbED As GraphicsServer.GSNet.Widgets.Bulb

    Dim lclbytVlrSTA As Byte

    'Sistema
    Dim lcbXintIDEqui As Integer
    Dim lcbXstrNomeEqui As String

    lcbXintIDEqui = 0
    lcbXstrNomeEqui = ""

    Mod_Comm.Sub_GetIDandNomeEqui(lcbXintIDEqui, lcbXstrNomeEqui)

    lclStopLightED = Me.VbWidgetEnDig.Widget.DeviceList.Item(0)
    lclBulbED = lclStopLightED.BulbList.GetBulb(0)

    lclStopLightAl = Me.VbWidgetAlarme.Widget.DeviceList.Item(0)
    lclBulbAL = lclStopLightAl.BulbList.GetBulb(0)

    lclStopLightMA = Me.VbWidgetAM.Widget.DeviceList.Item(0)
    lclBulbMA = lclStopLightMA.BulbList.GetBulb(0)

    ' Any nonzero value turns the lamp on and only zero turns it off.
    If pintVlrSED = 0 Then
      lclBulbED.IsActive = False
    Else
      lclBulbED.IsActive = True
    End If


    If pintVlrSRA = 0 Then
      lclBulbAL.IsActive = False
    Else
      lclBulbAL.IsActive = True
    End If

    ' Only bit 0 of the status word drives this lamp. For example, 5 (binary 101) gives 1 and the
    ' lamp is on, while 4 (binary 100) gives 0 and it is off.
    lclbytVlrSTA = pintSTA And &H1

    If lclbytVlrSTA = 1 Then
      lclBulbMA.IsActive = True
    ElseIf lclbytVlrSTA = 0 Then
      lclBulbMA.IsActive = False
    End If

  End Sub

  Public Sub Sub_AtualizaDisplay(ByVal pintIndex As Integer)
    Dim lcstrValor As String

    ' The index is passed unchanged to Mod_KM710, and the returned string is shown as it is.
    lcstrValor = Mod_KM710.MDBFunStr_GetValueDisplayKM710(pintIndex)

    Me.lblDisplay.Text = lcstrValor

  End Sub

  Private Sub Knob1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub Knob1_Turn(ByVal sender As System.Object, ByVal e As System.EventArgs)


  End Sub

#End Region

  Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

End Class
