' Handlers for the widget window on this form and its menus. Two menu items switch movability or
' resizability for every widget, using the first device's current setting as the reference.
' Double-clicking the image list shows the first hidden device in an eleven-slot range and writes
' its placement to TelaControleDef, hiding it again if that write fails. Both paths work on the
' shared, index-ordered VbWidgetWin1.Widget.DeviceList. The other handlers are empty or return at
' once.
Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

#Region " Meter "

    ''' <summary>
    ''' Gets the selection late-bound through the sender's Widget member, so the sender must expose
    ''' one. If nothing is selected, nothing happens. Otherwise the object is bound to a typed local
    ''' for each of the four device kinds checked.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Selected As Object = sender.Widget.GetSelectedObject()
        If Not IsNothing(Selected) Then
            If Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_METER Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Meter = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_GAUGE Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Gauge = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_SLIDER Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Slider = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_STOP_LIGHT Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.StopLight = Selected
            End If
        End If
    End Sub


    ''' <summary>
    ''' Follows the same device-type dispatch as MnuCopiar_Click, but reads the selection from
    ''' VbWidgetWin1 rather than from the sender.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Selected As Object = Me.VbWidgetWin1.Widget.GetSelectedObject()
        If Not IsNothing(Selected) Then
            If Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_METER Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Meter = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_GAUGE Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Gauge = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_SLIDER Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.Slider = Selected
            ElseIf Selected.GetDeviceType = GraphicsServer.GSNet.Widgets.DeviceType.DeviceType_STOP_LIGHT Then
                Dim CopiedMeter As GraphicsServer.GSNet.Widgets.StopLight = Selected
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives the new meter the reference meter's background color, background type and gradient end
    ''' color.
    ''' </summary>
    Private Sub Sub_CreateNewMeter(ByVal pNewDevice As GraphicsServer.GSNet.Widgets.Meter, ByVal pRefMeter As GraphicsServer.GSNet.Widgets.Meter, ByVal pintIndex As Integer)
        pNewDevice.Background.Color = pRefMeter.Background.Color
        pNewDevice.Background.BackgroundType = pRefMeter.Background.BackgroundType
        pNewDevice.Background.GradientEndColor = pRefMeter.Background.GradientEndColor
    End Sub

#End Region

#Region " ListBox Animation "

    ''' <summary>
    ''' Each of these list handlers returns at once, so checking, clicking or selecting animation
    ''' items has no effect.
    ''' </summary>
    Private Sub lstAnimation_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        Exit Sub
    End Sub

    Private Sub lstAnimation_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Exit Sub
    End Sub

    Private Sub lstAnimation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub

#End Region

#Region " Events Splite Container Update Screen "

    ''' <summary>
    ''' Both handlers are empty, so moving the splitter or opening the animation menu runs nothing
    ''' here.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

    End Sub

    Private Sub MnuScreen_Animation_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuScreen_Animation.Opening

    End Sub

#End Region

#Region " Widget Events "

    ''' <summary>
    ''' These widget window handlers are empty or exit immediately.
    ''' </summary>
    Private Sub VbWidgetWin1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.DragLeave

    End Sub


    Private Sub VbWidgetWin1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.LocationChanged

        Exit Sub

    End Sub


    Private Sub VbWidgetWin1_MouseHoverWidgetEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseHoverWidgetEvent

    End Sub

    Private Sub VbWidgetWin1_MouseMoveWidgetEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Widgets.WidgetMouseEventArgs) Handles VbWidgetWin1.MouseMoveWidgetEvent

    End Sub

#End Region


    Private Sub MnuMovable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMovable.Click
        ' Device 0 stands for the whole set, so the list must hold at least one device. If the
        ' widgets were set one by one and disagree, the toggle still follows device 0 only.
        Dim m_Device = Me.VbWidgetWin1.Widget.DeviceList.Item(0)

        ' For example, if device 0 is movable, every widget becomes fixed and the menu item is
        ' unchecked, and the next click reverses both.
        If m_Device.IsMovable Then
            Me.VbWidgetWin1.Widget.SetAllObjectsIsMovable(False)
            Me.MnuMovable.Checked = False
        Else
            Me.VbWidgetWin1.Widget.SetAllObjectsIsMovable(True)
            Me.MnuMovable.Checked = True
        End If
    End Sub

    Private Sub MnuAjusteObjeto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuAjusteObjeto.Click
        ' Works like the movability toggle, using device 0's resizable flag as the shared state.
        Dim m_Device = Me.VbWidgetWin1.Widget.DeviceList.Item(0)

        If m_Device.IsResizable Then
            Me.VbWidgetWin1.Widget.SetAllObjectsIsResizable(False)
            Me.MnuAjusteObjeto.Checked = False
        Else
            Me.VbWidgetWin1.Widget.SetAllObjectsIsResizable(True)
            Me.MnuAjusteObjeto.Checked = True
        End If
    End Sub

    Private Sub ImageListBoxControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageListBoxControl1.DoubleClick
        Dim i As Integer
        Dim lintTipo As Integer = ImageListBoxControl1.SelectedIndex
        Dim lblnEncontrou As Boolean = False

        Dim lintInitialObjectType As Short = 0
        Dim lintFinalObjectType As Short = 0
        Dim lintTipoGeral As Integer = 0

        Dim m_Device As Object
        ' Selected index k from 0 to 4 maps to device slots 11k through 11k+10 and general type
        ' k+1. For example, index 2 gives slots 22 to 32 and type 3. Any other index, such as -1
        ' with nothing selected, leaves the range at 0 to 0 and the type at 0.
        Select Case lintTipo

            Case 0
                lintInitialObjectType = 0
                lintFinalObjectType = 10
                m_Device = CType(m_Device, GraphicsServer.GSNet.Widgets.Meter)
                lintTipoGeral = 1

            Case 1
                lintInitialObjectType = 11
                lintFinalObjectType = 21
                m_Device = CType(m_Device, GraphicsServer.GSNet.Widgets.Meter)
                lintTipoGeral = 2

            Case 2
                lintInitialObjectType = 22
                lintFinalObjectType = 32
                m_Device = CType(m_Device, GraphicsServer.GSNet.Widgets.Thermometer)
                lintTipoGeral = 3

            Case 3
                lintInitialObjectType = 33
                lintFinalObjectType = 43
                m_Device = CType(m_Device, GraphicsServer.GSNet.Widgets.Gauge)
                lintTipoGeral = 4

            Case 4
                lintInitialObjectType = 44
                lintFinalObjectType = 54
                m_Device = CType(m_Device, GraphicsServer.GSNet.Widgets.Gauge)
                lintTipoGeral = 5

        End Select

        ' Picks the first hidden slot in the range, makes it visible, and stops. Visibility is
        ' what marks a slot as in use.
        For i = lintInitialObjectType To lintFinalObjectType
            m_Device = Me.VbWidgetWin1.Widget.DeviceList.Item(i)
            If m_Device.IsVisible = False Then
                m_Device.IsVisible = True

                Me.VbWidgetWin1.Refresh()

                lblnEncontrou = True
                Exit For
            End If
        Next

        ' Every slot in the range is already visible, so no device is added.
        If Not lblnEncontrou = True Then
            MsgBox("Todas as instâncias ja estão sendo utilizadas.", MsgBoxStyle.Information)
        Else
            Dim Title As String = Me.Name
            Dim elements As String()
            Dim TelaIndex As Integer
            Dim DeviceIndex As Integer
            Dim strArray() As String
            ' The screen index is the text after the last underscore in the form name. For
            ' example, a form named "frmScreen_3" gives 3. The device's instance number is taken
            ' the same way from its DeviceName.
            elements = Title.Split(New Char() {"_"c})

            Try
                ' Assigning these strings to Integer converts them implicitly. A suffix that is
                ' not numeric throws, and the Catch block handles it.
                TelaIndex = elements(elements.GetUpperBound(0))
                strArray = m_Device.DeviceName.Split("_")
                DeviceIndex = strArray(strArray.GetUpperBound(0))

                ' Stores one row per shown device: screen, general type, instance, position and
                ' size, all at their current values.
                gdbTrab.Execute("INSERT INTO TelaControleDef (IndiceTela, Tipo, Instancia, X, Y, SizeX, SizeY) " _
                & "VALUES ('" & TelaIndex & "','" & lintTipoGeral & "','" & DeviceIndex & "', '" & m_Device.Location.X & "', '" & m_Device.Location.Y & "', '" & m_Device.Size.Width & "', '" & m_Device.Size.Height & "');")

            Catch ex As Exception
                ' Hides the device again so that a failed conversion or insert does not leave a
                ' visible device with no stored row.
                m_Device.IsVisible = False
                Me.VbWidgetWin1.Refresh()
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try


        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Changing the image list selection does nothing. Only a double-click adds a device.
    ''' </summary>
    Private Sub ImageListBoxControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageListBoxControl1.SelectedIndexChanged
        Exit Sub
    End Sub


End Class
