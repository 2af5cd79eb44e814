' Edits the minimum and maximum scale of the five meters (current, voltage, active, reactive and
' apparent power) on the frmXM101_MonitPot form. On load, each meter's current scale is copied
' into a pair of numeric up-downs. The update button writes the pairs back the same way. Both
' handlers first show the monitor form if it is not open, so that its meters can be read or
' written.
Imports GraphicsServer.GSNet

Public Class frmXM101_AjustEscalaMeter

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDPotAtivaMax.ValueChanged

    End Sub

    Private Sub cmdAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAtualizar.Click

        ' The default form instance is shown when the open-form check returns false, so the With
        ' block below has live widgets to work on.
        If Not MGE_CheckIsFormOpened("frmXM101_MonitPot") Then
            frmXM101_MonitPot.Show()
        End If

        With frmXM101_MonitPot

            ' Only the device at index 0 of each widget is treated as the meter; DirectCast throws
            ' InvalidCastException if that device is not a Meter.
            Dim meIac As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetIac.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            ' Decimal values from the up-downs become Double for the meter, so min 0 and max 50
            ' give a current scale of 0.0 to 50.0.
            meIac.ScaleValueMin = Convert.ToDouble(nUDCorrenteMin.Value)
            meIac.ScaleValueMax = Convert.ToDouble(nUDCorrenteMax.Value)

            Dim meVac As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetVac.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            meVac.ScaleValueMin = Convert.ToDouble(nUDTensaoMin.Value)
            meVac.ScaleValueMax = Convert.ToDouble(nUDTensaoMax.Value)

            Dim mePAtiva As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            mePAtiva.ScaleValueMin = Convert.ToDouble(nUDPotAtivaMin.Value)
            mePAtiva.ScaleValueMax = Convert.ToDouble(nUDPotAtivaMax.Value)

            Dim mePReativa As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            mePReativa.ScaleValueMin = Convert.ToDouble(nUDPotReativaMin.Value)
            mePReativa.ScaleValueMax = Convert.ToDouble(nUDPotReativaMax.Value)

            Dim mePAparente As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            mePAparente.ScaleValueMin = Convert.ToDouble(nUDPotAparenteMin.Value)
            mePAparente.ScaleValueMax = Convert.ToDouble(nUDPotAparenteMax.Value)

        End With

        ' Repaints the monitor form so the new scales show at once rather than on the next redraw.
        frmXM101_MonitPot.Refresh()
    End Sub

    Private Sub frmXM101_AjustEscalaMeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not MGE_CheckIsFormOpened("frmXM101_MonitPot") Then
            frmXM101_MonitPot.Show()
        End If

        With frmXM101_MonitPot

            Dim meIac As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetIac.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            ' CDec turns the Double scale into a Decimal; setting Value throws
            ' ArgumentOutOfRangeException if it falls outside the up-down's Minimum and Maximum.
            nUDCorrenteMin.Value = CDec(meIac.ScaleValueMin)
            nUDCorrenteMax.Value = CDec(meIac.ScaleValueMax)

            Dim meVac As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetVac.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            nUDTensaoMin.Value = CDec(meVac.ScaleValueMin)
            nUDTensaoMax.Value = CDec(meVac.ScaleValueMax)

            Dim mePAtiva As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            nUDPotAtivaMin.Value = CDec(mePAtiva.ScaleValueMin)
            nUDPotAtivaMax.Value = CDec(mePAtiva.ScaleValueMax)

            Dim mePReativa As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            nUDPotReativaMin.Value = CDec(mePReativa.ScaleValueMin)
            nUDPotReativaMax.Value = CDec(mePReativa.ScaleValueMax)

            Dim mePAparente As GraphicsServer.GSNet.Widgets.Meter = DirectCast(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), Widgets.Meter)
            nUDPotAparenteMin.Value = CDec(mePAparente.ScaleValueMin)
            nUDPotAparenteMax.Value = CDec(mePAparente.ScaleValueMax)

        End With

    End Sub

    ''' <summary>
    ''' Makes this form an MDI child of the default frmMain instance and shows frmMain, so the
    ''' parent is visible before this form opens.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        ' Closing leaves the meter scales as they were last written by the update button.
        Me.Close()
    End Sub
End Class
