' Builds and refreshes an alarm monitoring window with two banks of alarm LEDs and two relay LEDs.
' When the form is built, it becomes an MDI child of frmMain and lays out its controls by the
' equipment ID that Sub_GetIDandNomeEqui returns. It also fills the shared arrays sArrayLedAlarme1
' and sArrayLedAlarme2 with the LED widgets and then applies the language captions. On each tick
' of tmrDM310Alarme, three integer words are read through Sub_ReadAlarmesDM310, and AtualizaLeds
' maps their bits onto the bulbs. The arrays must be filled before the first tick, because
' AtualizaLeds indexes them directly: IDs 1 and 6 get 10 slots, and IDs 2, 5 and 26 get 16.
Imports GraphicsServer.GSNet.Widgets
Imports GraphicsServer

Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    'GrupoCLPSr209

    Public Sub Sub_AtualizaLinguafrmDM310_Alarmes()
        ' Each caption's string index is a fixed base plus gintLanguage, so one base number picks
        ' the text for the current language. Because the method is public and only sets Text
        ' properties, calling it again relabels a form that is already open.
        Me.gbAlarme1.Text = GetStrings(12 + gintLanguage) 'Alarmes 1
        Me.gbAlarme2.Text = GetStrings(13 + gintLanguage) 'Alarmes 2
        Me.gbRele1.Text = GetStrings(90 + gintLanguage) 'Rele 1
        Me.gbRele2.Text = GetStrings(91 + gintLanguage) 'Rele 2
        Me.cmdResetRele1.Text = GetStrings(230 + gintLanguage) 'Reset R1
        Me.cmdResetRele2.Text = GetStrings(231 + gintLanguage) 'Reset R2
        Me.cmdLeitura.Text = GetStrings(77 + gintLanguage) 'Leitura
        Me.cmdClose.Text = GetStrings(79 + gintLanguage) 'Encerrar

    End Sub

    ''' <summary>
    ''' Sizes the LED arrays and arranges the channel boxes, relay box and buttons for the connected
    ''' equipment. IDs not listed in the Select leave the arrays and the designer layout untouched.
    ''' </summary>
    Private Sub sub_InicializarForm()
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        ' intID and strNomeEqui start empty and are filled by the call; the ID drives every layout
        ' choice below.
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Select Case intID
            Case 1, 6 'LANNETOR407, DMBI-I
                'Cria os arrays
                ReDim sArrayLedAlarme1(10)
                ' The ReDim above gives indexes 0 to 10; slot 0 stays empty and slots 1 to 10 hold
                ' the widgets, matching the 1-based indexes AtualizaLeds reads.
                Me.Text = strNomeEqui & "-" & GetStrings(32 + gintLanguage)  '"Monitoração-Alarmes"
                sArrayLedAlarme1(1) = VbWidgetAl1C1 : sArrayLedAlarme1(2) = VbWidgetAl1C2 : sArrayLedAlarme1(3) = VbWidgetAl1C3
                sArrayLedAlarme1(4) = VbWidgetAl1C4 : sArrayLedAlarme1(5) = VbWidgetAl1C5 : sArrayLedAlarme1(6) = VbWidgetAl1C6
                sArrayLedAlarme1(7) = VbWidgetAl1C7 : sArrayLedAlarme1(8) = VbWidgetAl1C8 : sArrayLedAlarme1(9) = VbWidgetAl1C9
                sArrayLedAlarme1(10) = VbWidgetAl1C10
                ' These units use ten channels per bank, so boxes 11 to 16 are hidden, and boxes 6
                ' to 10 are packed into the space that frees up.
                Me.gbAlarme1Canal11.Visible = False : Me.gbAlarme1Canal12.Visible = False : Me.gbAlarme1Canal13.Visible = False
                Me.gbAlarme1Canal14.Visible = False : Me.gbAlarme1Canal15.Visible = False : Me.gbAlarme1Canal16.Visible = False

                ' The order matters: box 9's position is read here before box 9 itself is moved
                ' three lines down, and box 10's likewise. If the moves ran bottom-up, box 6 would
                ' land on box 12's spot instead.
                Me.gbAlarme1Canal6.Location = Me.gbAlarme1Canal9.Location
                Me.gbAlarme1Canal7.Location = Me.gbAlarme1Canal10.Location
                Me.gbAlarme1Canal8.Location = Me.gbAlarme1Canal11.Location
                Me.gbAlarme1Canal9.Location = Me.gbAlarme1Canal12.Location
                Me.gbAlarme1Canal10.Location = Me.gbAlarme1Canal13.Location

                ' The group box shrinks to 339 by 161 to fit the shorter channel layout.
                Me.gbAlarme1.Width = 339 : Me.gbAlarme1.Height = 161

                Dim ptoLocal As New System.Drawing.Point
                ' The relay box moves up beside the shrunken alarm box, at X 373, Y 3.
                ptoLocal.X = 373 : ptoLocal.Y = 3
                Me.gbReles.Location = ptoLocal
                ' Buttons stack in one column at X 384, 35 pixels apart, starting below the alarm
                ' box (161 + 28). That gives Close at Y 189, Leitura at 224, Reset R1 at 259 and
                ' Reset R2 at 294. Each statement pair places one control and then sets Y for the
                ' next.
                ptoLocal.X = 380 + 4 : ptoLocal.Y = 161 + 28
                Me.cmdClose.Location = ptoLocal : ptoLocal.Y = 161 + 28 + 35
                Me.cmdLeitura.Location = ptoLocal : ptoLocal.Y = 161 + 28 + (35 * 2)
                Me.cmdResetRele1.Location = ptoLocal : ptoLocal.Y = 161 + 28 + (35 * 3)
                Me.cmdResetRele2.Location = ptoLocal

                Me.gbAlarme2.Width = 339 : Me.gbAlarme2.Height = 161

                ' The force buttons are considered only when the online bit is set, since the
                ' firmware version has to be read from the device.
                If (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    Dim intMaj As Integer = 0, intMin As Integer = 0, intRev As Integer = 0
                    Call MDC_SubGetFirmwareMajorMinorRevision(intMaj, intMin, intRev)
                    ' Only the minor firmware number is compared; major and revision are read but
                    ' not used here. With minor 5 or more, each force button sits 10 pixels right
                    ' of its reset button at the same Y (259 and 294). The form then widens to
                    ' cover cmdForceRele1 plus a 15-pixel margin.
                    If intMin >= 5 Then
                        ptoLocal.X = Me.cmdResetRele1.Location.X + Me.cmdResetRele1.Width + 10 : ptoLocal.Y = 161 + 28 + (35 * 2)
                        Me.cmdForceRele1.Location = ptoLocal
                        Me.cmdForceRele1.Visible = True

                        ptoLocal.X = Me.cmdResetRele2.Location.X + Me.cmdResetRele2.Width + 10 : ptoLocal.Y = 161 + 28 + (35 * 3)
                        Me.cmdForceRele2.Location = ptoLocal
                        Me.cmdForceRele2.Visible = True

                        Me.Width = Me.cmdForceRele1.Location.X + Me.cmdForceRele1.Size.Width + 15
                    Else
                        ' Without force buttons, the form ends 15 pixels past the relay box.
                        Me.Width = Me.gbReles.Location.X + Me.gbReles.Size.Width + 15
                        Me.cmdForceRele1.Visible = False
                        Me.cmdForceRele2.Visible = False
                    End If
                Else
                    Me.Width = Me.gbReles.Location.X + Me.gbReles.Size.Width + 15

                    Me.cmdForceRele1.Visible = False
                    Me.cmdForceRele2.Visible = False
                End If

                'Cria os arrays
                ReDim sArrayLedAlarme2(10)
                ' The second bank follows the same slot scheme as the first: slots 1 to 10, with
                ' slot 0 unused.
                sArrayLedAlarme2(1) = VbWidgetAl2C1 : sArrayLedAlarme2(2) = VbWidgetAl2C2 : sArrayLedAlarme2(3) = VbWidgetAl2C3
                sArrayLedAlarme2(4) = VbWidgetAl2C4 : sArrayLedAlarme2(5) = VbWidgetAl2C5 : sArrayLedAlarme2(6) = VbWidgetAl2C6
                sArrayLedAlarme2(7) = VbWidgetAl2C7 : sArrayLedAlarme2(8) = VbWidgetAl2C8 : sArrayLedAlarme2(9) = VbWidgetAl2C9
                sArrayLedAlarme2(10) = VbWidgetAl2C10
                Me.gbAlarme2Canal11.Visible = False : Me.gbAlarme2Canal12.Visible = False : Me.gbAlarme2Canal13.Visible = False
                Me.gbAlarme2Canal14.Visible = False : Me.gbAlarme2Canal15.Visible = False : Me.gbAlarme2Canal16.Visible = False

                ' Same order dependency as bank 1: boxes 9 and 10 are read before they are moved.
                Me.gbAlarme2Canal6.Location = Me.gbAlarme2Canal9.Location
                Me.gbAlarme2Canal7.Location = Me.gbAlarme2Canal10.Location
                Me.gbAlarme2Canal8.Location = Me.gbAlarme2Canal11.Location
                Me.gbAlarme2Canal9.Location = Me.gbAlarme2Canal12.Location
                Me.gbAlarme2Canal10.Location = Me.gbAlarme2Canal13.Location


            ' Sixteen-channel units keep the designer positions for all boxes and buttons; only
            ' visibility and the form width change.
            Case 2, 5, 26 'DM-310 (5=5C) (26=GPC)
                'Cria os arrays
                ReDim sArrayLedAlarme1(16)
                ' The ReDim above gives indexes 0 to 16, so slots 11 to 16 are valid here, which
                ' AtualizaLeds relies on for these IDs.
                Me.Text = strNomeEqui & "-" & GetStrings(32 + gintLanguage)  '"Monitoração-Alarmes"
                sArrayLedAlarme1(1) = VbWidgetAl1C1 : sArrayLedAlarme1(2) = VbWidgetAl1C2 : sArrayLedAlarme1(3) = VbWidgetAl1C3
                sArrayLedAlarme1(4) = VbWidgetAl1C4 : sArrayLedAlarme1(5) = VbWidgetAl1C5 : sArrayLedAlarme1(6) = VbWidgetAl1C6
                sArrayLedAlarme1(7) = VbWidgetAl1C7 : sArrayLedAlarme1(8) = VbWidgetAl1C8 : sArrayLedAlarme1(9) = VbWidgetAl1C9
                sArrayLedAlarme1(10) = VbWidgetAl1C10
                'GrupoCLPSR209
                sArrayLedAlarme1(11) = VbWidgetAl1C11 : sArrayLedAlarme1(12) = VbWidgetAl1C12 : sArrayLedAlarme1(13) = VbWidgetAl1C13
                sArrayLedAlarme1(14) = VbWidgetAl1C14 : sArrayLedAlarme1(15) = VbWidgetAl1C15 : sArrayLedAlarme1(16) = VbWidgetAl1C16
                ' Boxes 11 to 16 are shown explicitly, so all sixteen channels appear whatever the
                ' designer default is.
                Me.gbAlarme1Canal11.Visible = True : Me.gbAlarme1Canal12.Visible = True : Me.gbAlarme1Canal13.Visible = True
                Me.gbAlarme1Canal14.Visible = True : Me.gbAlarme1Canal15.Visible = True : Me.gbAlarme1Canal16.Visible = True

                'Cria os arrays
                ReDim sArrayLedAlarme2(16)
                sArrayLedAlarme2(1) = VbWidgetAl2C1 : sArrayLedAlarme2(2) = VbWidgetAl2C2 : sArrayLedAlarme2(3) = VbWidgetAl2C3
                sArrayLedAlarme2(4) = VbWidgetAl2C4 : sArrayLedAlarme2(5) = VbWidgetAl2C5 : sArrayLedAlarme2(6) = VbWidgetAl2C6
                sArrayLedAlarme2(7) = VbWidgetAl2C7 : sArrayLedAlarme2(8) = VbWidgetAl2C8 : sArrayLedAlarme2(9) = VbWidgetAl2C9
                sArrayLedAlarme2(10) = VbWidgetAl2C10
                'GrupoCLPSR209
                sArrayLedAlarme2(11) = VbWidgetAl2C11 : sArrayLedAlarme2(12) = VbWidgetAl2C12 : sArrayLedAlarme2(13) = VbWidgetAl2C13
                sArrayLedAlarme2(14) = VbWidgetAl2C14 : sArrayLedAlarme2(15) = VbWidgetAl2C15 : sArrayLedAlarme2(16) = VbWidgetAl2C16
                Me.gbAlarme2Canal11.Visible = True : Me.gbAlarme2Canal12.Visible = True : Me.gbAlarme2Canal13.Visible = True
                Me.gbAlarme2Canal14.Visible = True : Me.gbAlarme2Canal15.Visible = True : Me.gbAlarme2Canal16.Visible = True

                ' The firmware threshold depends on the ID: ID 5 needs minor 5 or more, while IDs
                ' 2 and 26 need minor 1 or more. For example, minor 3 hides the force buttons on
                ' ID 5 but shows them on ID 2.
                If (gintOnLineStatus And gcstOnlineState) <> 0 Then
                    Dim pintMaj As Integer = 0, pintMin As Integer = 0, pintRev As Integer = 0
                    Call MDC_SubGetFirmwareMajorMinorRevision(pintMaj, pintMin, pintRev)
                    Dim intSwitch As Integer = 0
                    If intID = 5 Then
                        intSwitch = 5
                    Else
                        intSwitch = 1
                    End If

                    If pintMin >= intSwitch Then
                        ' The force buttons keep their designer positions here, and the form width
                        ' is taken from cmdForceRele1's right edge plus 15.
                        Me.Width = Me.cmdForceRele1.Location.X + Me.cmdForceRele1.Size.Width + 15
                        Me.cmdForceRele1.Visible = True
                        Me.cmdForceRele2.Visible = True
                    Else
                        Me.Width = Me.gbReles.Location.X + Me.gbReles.Size.Width + 15
                        Me.cmdForceRele1.Visible = False
                        Me.cmdForceRele2.Visible = False
                    End If
                Else
                    ' Offline, the force buttons stay hidden and the width stops at the relay box.
                    Me.Width = Me.gbReles.Location.X + Me.gbReles.Size.Width + 15
                    Me.cmdForceRele1.Visible = False
                    Me.cmdForceRele2.Visible = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Layout and captions are already applied in New, so the Load event has nothing left to do.
    ''' </summary>
    Private Sub frmDM310_Alarmes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because sub_InicializarForm moves and hides the controls
    ''' it creates. Captions are set last, after layout.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The parent form is shown so that this MDI child has a visible container.
        frmMain.Show()

        Call sub_InicializarForm()
        Call Sub_AtualizaLinguafrmDM310_Alarmes()
    End Sub

    ''' <summary>
    ''' Each tick reads the three alarm words, pushes them to the LEDs, closes the progress bar
    ''' form, hides the third status panel and redraws.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDM310Alarme.Tick
        Dim sngTempInicio As Single = Microsoft.VisualBasic.Timer

        Dim intVlrMSA1 As Integer = 0
        Dim intVlrMSA2 As Integer = 0
        Dim intVlrSR01 As Integer = 0

        ' The words start at zero, so any word the read leaves unset shows all of its LEDs as off.
        Sub_ReadAlarmesDM310(intVlrMSA1, intVlrMSA2, intVlrSR01)

        Dim sngTempFinal As Single = Microsoft.VisualBasic.Timer

        AtualizaLeds(intVlrMSA1, intVlrMSA2, intVlrSR01)

        'Fecha barra de progresso
        frmPrgBar.Close()
        ' The progress bar is closed and the status panel hidden on every tick, not just the
        ' first.
        frmMain.sbStatusBar_Panel3.Visible = False

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Bit n of each alarm word drives the bulb in slot n + 1 of its array. For example,
    ''' pintVlrMSA1 = 261 (256 + 4 + 1) lights slots 1, 3 and 9 in bank 1 and turns the others off.
    ''' Bits 0 to 9 are always mapped; bits 10 to 15 are mapped only for the sixteen-channel IDs.
    ''' </summary>
    Private Sub AtualizaLeds(pintVlrMSA1 As Integer, pintVlrMSA2 As Integer, pintSR01 As Integer)
        'Com os valores, atualizar os leds.

        Dim linha0c0 As Bulb, linha0c1 As Bulb, linha0c2 As Bulb, linha0c3 As Bulb
        Dim linha0c4 As Bulb, linha0c5 As Bulb, linha0c6 As Bulb, linha0c7 As Bulb

        Dim linha1c0 As Bulb, linha1c1 As Bulb, linha1c2 As Bulb, linha1c3 As Bulb
        Dim linha1c4 As Bulb, linha1c5 As Bulb, linha1c6 As Bulb, linha1c7 As Bulb

        Dim linha0rele1 As Bulb, linha0rele2 As Bulb
        Dim linha1rele1 As Bulb, linha1rele2 As Bulb
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        ' The ID is read again here to decide whether the upper six bits have widgets to drive.
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        'Alarme 1
        Dim signals As StopLight
        ' Each widget's first device is assigned to a StopLight, and its first bulb is the one
        ' switched on or off.
        signals = sArrayLedAlarme1(1).Widget.DeviceList(0)
        linha0c0 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(2).Widget.DeviceList(0)
        linha0c1 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(3).Widget.DeviceList(0)
        linha0c2 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(4).Widget.DeviceList(0)
        linha0c3 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(5).Widget.DeviceList(0)
        linha0c4 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(6).Widget.DeviceList(0)
        linha0c5 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(7).Widget.DeviceList(0)
        linha0c6 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(8).Widget.DeviceList(0)
        linha0c7 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(9).Widget.DeviceList(0)
        linha0rele1 = signals.BulbList.GetBulb(0)

        signals = sArrayLedAlarme1(10).Widget.DeviceList(0)
        linha0rele2 = signals.BulbList.GetBulb(0)

        ' Every test sets the bulb in both branches, so a cleared alarm bit turns its LED off on
        ' the next reading.
        If (pintVlrMSA1 And 1) = 1 Then linha0c0.IsActive = True Else linha0c0.IsActive = False
        If (pintVlrMSA1 And 2) = 2 Then linha0c1.IsActive = True Else linha0c1.IsActive = False
        If (pintVlrMSA1 And 4) = 4 Then linha0c2.IsActive = True Else linha0c2.IsActive = False
        If (pintVlrMSA1 And 8) = 8 Then linha0c3.IsActive = True Else linha0c3.IsActive = False
        If (pintVlrMSA1 And 16) = 16 Then linha0c4.IsActive = True Else linha0c4.IsActive = False
        If (pintVlrMSA1 And 32) = 32 Then linha0c5.IsActive = True Else linha0c5.IsActive = False
        If (pintVlrMSA1 And 64) = 64 Then linha0c6.IsActive = True Else linha0c6.IsActive = False
        If (pintVlrMSA1 And 128) = 128 Then linha0c7.IsActive = True Else linha0c7.IsActive = False
        ' Bits 8 and 9 (256 and 512) go to slots 9 and 10, the last two entries both layouts
        ' share.
        If (pintVlrMSA1 And 256) = 256 Then linha0rele1.IsActive = True Else linha0rele1.IsActive = False
        If (pintVlrMSA1 And 512) = 512 Then linha0rele2.IsActive = True Else linha0rele2.IsActive = False

        'Alarme 2
        Dim signals_2 As StopLight
        signals_2 = sArrayLedAlarme2(1).Widget.DeviceList(0)
        linha1c0 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(2).Widget.DeviceList(0)
        linha1c1 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(3).Widget.DeviceList(0)
        linha1c2 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(4).Widget.DeviceList(0)
        linha1c3 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(5).Widget.DeviceList(0)
        linha1c4 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(6).Widget.DeviceList(0)
        linha1c5 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(7).Widget.DeviceList(0)
        linha1c6 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(8).Widget.DeviceList(0)
        linha1c7 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(9).Widget.DeviceList(0)
        linha1rele1 = signals_2.BulbList.GetBulb(0)

        signals_2 = sArrayLedAlarme2(10).Widget.DeviceList(0)
        linha1rele2 = signals_2.BulbList.GetBulb(0)

        If (pintVlrMSA2 And 1) = 1 Then linha1c0.IsActive = True Else linha1c0.IsActive = False
        If (pintVlrMSA2 And 2) = 2 Then linha1c1.IsActive = True Else linha1c1.IsActive = False
        If (pintVlrMSA2 And 4) = 4 Then linha1c2.IsActive = True Else linha1c2.IsActive = False

        ' The same bit test as the other lines, written as a block; bit 3 (value 8) drives slot 4
        ' of bank 2.
        If (pintVlrMSA2 And 8) = 8 Then
            linha1c3.IsActive = True
        Else
            linha1c3.IsActive = False
        End If

        If (pintVlrMSA2 And 16) = 16 Then linha1c4.IsActive = True Else linha1c4.IsActive = False
        If (pintVlrMSA2 And 32) = 32 Then linha1c5.IsActive = True Else linha1c5.IsActive = False
        If (pintVlrMSA2 And 64) = 64 Then linha1c6.IsActive = True Else linha1c6.IsActive = False
        If (pintVlrMSA2 And 128) = 128 Then linha1c7.IsActive = True Else linha1c7.IsActive = False
        If (pintVlrMSA2 And 256) = 256 Then linha1rele1.IsActive = True Else linha1rele1.IsActive = False
        If (pintVlrMSA2 And 512) = 512 Then linha1rele2.IsActive = True Else linha1rele2.IsActive = False

        ' Only IDs 2, 5 and 26 read bits 10 to 15. For IDs 1 and 6 the arrays stop at slot 10, so
        ' adding those IDs here would index past the end.
        Select Case intID
            ' Bits 10 to 15 (1024 through 32768) drive slots 11 to 16. For example, pintVlrMSA1 =
            ' 3072 (1024 + 2048) lights slots 11 and 12 and clears 13 to 16.
            Case 2, 5, 26 'DM-310/5C (26=GPC)
                'GrupoCLPSR209
                'Alarme 1
                Dim linha0c8 As Bulb, linha0c9 As Bulb, linha0c10 As Bulb, linha0c11 As Bulb
                Dim linha0c12 As Bulb, linha0c13 As Bulb

                Dim signals_5 As StopLight

                signals_5 = sArrayLedAlarme1(11).Widget.DeviceList(0)
                linha0c8 = signals_5.BulbList.GetBulb(0)

                signals_5 = sArrayLedAlarme1(12).Widget.DeviceList(0)
                linha0c9 = signals_5.BulbList.GetBulb(0)

                signals_5 = sArrayLedAlarme1(13).Widget.DeviceList(0)
                linha0c10 = signals_5.BulbList.GetBulb(0)

                signals_5 = sArrayLedAlarme1(14).Widget.DeviceList(0)
                linha0c11 = signals_5.BulbList.GetBulb(0)

                signals_5 = sArrayLedAlarme1(15).Widget.DeviceList(0)
                linha0c12 = signals_5.BulbList.GetBulb(0)

                signals_5 = sArrayLedAlarme1(16).Widget.DeviceList(0)
                linha0c13 = signals_5.BulbList.GetBulb(0)

                ' These masks read only the low 16 bits of each word; higher bits have no LED.
                If (pintVlrMSA1 And 1024) = 1024 Then linha0c8.IsActive = True Else linha0c8.IsActive = False
                If (pintVlrMSA1 And 2048) = 2048 Then linha0c9.IsActive = True Else linha0c9.IsActive = False
                If (pintVlrMSA1 And 4096) = 4096 Then linha0c10.IsActive = True Else linha0c10.IsActive = False
                If (pintVlrMSA1 And 8192) = 8192 Then linha0c11.IsActive = True Else linha0c11.IsActive = False
                If (pintVlrMSA1 And 16384) = 16384 Then linha0c12.IsActive = True Else linha0c12.IsActive = False
                If (pintVlrMSA1 And 32768) = 32768 Then linha0c13.IsActive = True Else linha0c13.IsActive = False

                'Alarme 2
                Dim linha1c8 As Bulb, linha1c9 As Bulb, linha1c10 As Bulb, linha1c11 As Bulb
                Dim linha1c12 As Bulb, linha1c13 As Bulb

                Dim signals_6 As StopLight

                signals_6 = sArrayLedAlarme2(11).Widget.DeviceList(0)
                linha1c8 = signals_6.BulbList.GetBulb(0)

                signals_6 = sArrayLedAlarme2(12).Widget.DeviceList(0)
                linha1c9 = signals_6.BulbList.GetBulb(0)

                signals_6 = sArrayLedAlarme2(13).Widget.DeviceList(0)
                linha1c10 = signals_6.BulbList.GetBulb(0)

                signals_6 = sArrayLedAlarme2(14).Widget.DeviceList(0)
                linha1c11 = signals_6.BulbList.GetBulb(0)

                signals_6 = sArrayLedAlarme2(15).Widget.DeviceList(0)
                linha1c12 = signals_6.BulbList.GetBulb(0)

                signals_6 = sArrayLedAlarme2(16).Widget.DeviceList(0)
                linha1c13 = signals_6.BulbList.GetBulb(0)

                ' Bank 2 uses the same mapping as bank 1, from the second word.
                If (pintVlrMSA2 And 1024) = 1024 Then linha1c8.IsActive = True Else linha1c8.IsActive = False
                If (pintVlrMSA2 And 2048) = 2048 Then linha1c9.IsActive = True Else linha1c9.IsActive = False
                If (pintVlrMSA2 And 4096) = 4096 Then linha1c10.IsActive = True Else linha1c10.IsActive = False
                If (pintVlrMSA2 And 8192) = 8192 Then linha1c11.IsActive = True Else linha1c11.IsActive = False
                If (pintVlrMSA2 And 16384) = 16384 Then linha1c12.IsActive = True Else linha1c12.IsActive = False
                If (pintVlrMSA2 And 32768) = 32768 Then linha1c13.IsActive = True Else linha1c13.IsActive = False
        End Select

        'Atualiza o RELE1 e RELE2.
        Dim linhaRele1 As Bulb, linhaRele2 As Bulb
        Dim signals_3 As StopLight
        ' The relay LEDs are separate widgets outside both arrays, and the ID does not affect
        ' them.
        signals_3 = Me.VbWidgetRele1.Widget.DeviceList(0)
        linhaRele1 = signals_3.BulbList.GetBulb(0)

        Dim signals_4 As StopLight
        signals_4 = Me.VbWidgetRele2.Widget.DeviceList(0)
        linhaRele2 = signals_4.BulbList.GetBulb(0)

        ' Bit 0 of the third word drives relay 1 and bit 1 drives relay 2. For example, pintSR01 =
        ' 2 lights relay 2 and turns relay 1 off.
        If (pintSR01 And 1) = 1 Then
            linhaRele1.IsActive = True
        Else
            linhaRele1.IsActive = False
        End If

        If (pintSR01 And 2) = 2 Then
            linhaRele2.IsActive = True
        Else
            linhaRele2.IsActive = False
        End If

        ' The form is redrawn here, and the tick handler redraws it again after closing the
        ' progress bar.
        Me.Refresh()
    End Sub

End Class
