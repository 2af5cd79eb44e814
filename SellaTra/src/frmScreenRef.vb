''' <summary>
''' Hosts a widget window and responds to it. Loading writes every widget property to Meter.xml. A
''' click on a selected meter stores that meter's device name in gstrCopyTelaControl. A right mouse
''' click makes every MnuScreen_Ref item visible and shows the menu at the pointer, while any other
''' button hides those items. The constructor makes the form an MDI child of frmMain and shows
''' frmMain.
''' </summary>
Public Class frmScreenRef

    Private Sub frmScreenRef_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles MyBase.Load

        ' A relative path, so the file is written to the process's current directory.
        Dim myPath As String = "Meter.xml"

        VbWidgetWin1.Widget.WriteAllWidgetProperties(myPath)

        
    End Sub

 
    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.Click
        Dim dv As Object = sender.Widget.GetSelectedObject
        ' With nothing selected the click does nothing.
        If IsNothing(dv) = False Then
            If dv.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.Meter Then
                Dim m As GraphicsServer.GSNet.Widgets.Meter = CType(dv, GraphicsServer.GSNet.Widgets.Meter)
                gstrCopyTelaControl = m.DeviceName
            ElseIf dv.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.Gauge Then
                Dim g As GraphicsServer.GSNet.Widgets.Gauge = CType(dv, GraphicsServer.GSNet.Widgets.Gauge)

            ElseIf dv.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.Slider Then
                Dim s As GraphicsServer.GSNet.Widgets.Slider = CType(dv, GraphicsServer.GSNet.Widgets.Slider)

            ElseIf dv.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.StopLight Then

                Dim s As GraphicsServer.GSNet.Widgets.StopLight = CType(dv, GraphicsServer.GSNet.Widgets.StopLight)
            End If
        End If


    End Sub
    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbWidgetWin1.Click
        Dim dv As Object = sender.Widget.GetSelectedObject
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim pntPoint As System.Drawing.Point
            Call Sub_HabilitaDesabilitaMenuPopUp(True)
            VbWidgetWin1.ContextMenuStrip = MnuScreen_Ref
            VbWidgetWin1.ContextMenuStrip.Visible = True

            VbWidgetWin1.ContextMenuStrip.Visible = True
            ' e.X and e.Y are relative to VbWidgetWin1, the same control Show is given, so the
            ' menu opens at the pointer.
            pntPoint.X = e.X
            pntPoint.Y = e.Y
            VbWidgetWin1.ContextMenuStrip.Show(VbWidgetWin1, pntPoint)
        Else
            Call Sub_HabilitaDesabilitaMenuPopUp(False)
        End If
    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer

        ' With an empty menu the range is 0 to -1, so the loop never runs.
        For i = 0 To MnuScreen_Ref.Items.Count - 1
            MnuScreen_Ref.Items(i).Visible = pblnControl
        Next
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' frmMain must be an MDI container, or setting MdiParent throws.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
End Class
