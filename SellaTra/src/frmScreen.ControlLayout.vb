' Saves and restores where the widgets on a screen form sit, using the TelaControleDef table in
' gdbTrab. Each row is keyed by screen index, type code and instance number. The screen index is
' the last underscore-separated part of the form's Name, and the instance is the last part of the
' widget's DeviceName. The type codes are 1 for a meter whose second name part starts with "S", 2
' for other meters, 3 for a thermometer, 4 for a gauge and 5 for a stoplight. Sub_ShowControls
' reads rows and places widgets, Sub_UpdateLocation writes positions back, and MnuDeletar_Click
' hides a widget and removes its row.
Imports VBChart
Imports MTGCComboBox
Imports SellaTra.TeClientOCX_Tela
Imports Nevron.Chart
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports GraphicsServer.GSNet
Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current location and size of every visible widget back to its TelaControleDef
    ''' row. For example, form "frmScreen_3" with device "Meter_S_2" yields Tela 3, Tipo 1,
    ''' Instancia 2.
    ''' </summary>
    Private Sub Sub_UpdateLocation()
        Dim ItemS As Object

        For Each ItemS In CType(VbWidgetWin1.Widget.DeviceList, ArrayList)
            Dim str2 As String() = Me.Name.Split("_")
            ' These are declared inside the loop, so each device starts from 0 and values never
            ' carry over from the previous device. For a slider no branch assigns them, so its
            ' UPDATE runs with all keys at 0.
            Dim Tipo As Integer = 0

            Dim Instancia As Integer = 0
            Dim Tela As Integer = 0
            Dim Pos_x As Integer = 0
            Dim Pos_y As Integer = 0
            Dim sizex As Integer = 0
            Dim sizey As Integer = 0


            ' Hidden widgets, including ones hidden by MnuDeletar_Click, are not written.
            If Not IsNothing(ItemS) And ItemS.IsVisible Then

                If ItemS.GetDeviceType = Widgets.DeviceType.METER Then
                    Dim m As Widgets.Meter
                    m = ItemS

                    Dim str11 As String() = m.DeviceName.Split("_")
                    ' The "S" test on the second name part separates the "Meter_S_" and "Meter_I_"
                    ' prefixes that Sub_ShowControls uses when it looks meters up, giving type
                    ' codes 1 and 2.
                    If str11(1).StartsWith("S") Then
                        Tipo = 1
                    Else
                        Tipo = 2
                    End If

                    ' The last name part is converted to Integer implicitly, so a non-numeric
                    ' suffix throws here.
                    Instancia = str11(str11.GetUpperBound(0))
                    Tela = str2(str2.GetUpperBound(0))

                    Pos_x = m.Location.X
                    Pos_y = m.Location.Y
                    sizex = m.Size.Width
                    sizey = m.Size.Height
                ElseIf ItemS.GetDeviceType = Widgets.DeviceType.THERMOMETER Then
                    Dim therm As Widgets.Thermometer
                    therm = ItemS
                    Dim str11 As String() = therm.DeviceName.Split("_")
                    Instancia = str11(str11.GetUpperBound(0))

                    Tipo = 3

                    Tela = str2(str2.GetUpperBound(0))

                    Pos_x = therm.Location.X
                    Pos_y = therm.Location.Y
                    sizex = therm.Size.Width
                    sizey = therm.Size.Height
                ElseIf ItemS.GetDeviceType = Widgets.DeviceType.GAUGE Then
                    Dim gg As Widgets.Gauge
                    gg = ItemS
                    Dim str11 As String() = gg.DeviceName.Split("_")
                    Instancia = str11(str11.GetUpperBound(0))
                    Tipo = 4
                    Tela = str2(str2.GetUpperBound(0))


                    Pos_x = gg.Location.X
                    Pos_y = gg.Location.Y
                    sizex = gg.Size.Width
                    sizey = gg.Size.Height
                ElseIf ItemS.GetDeviceType = Widgets.DeviceType.STOPLIGHT Then
                    Dim ss As Widgets.StopLight
                    ss = ItemS
                    Dim str11 As String() = ss.DeviceName.Split("_")
                    Instancia = str11(str11.GetUpperBound(0))

                    Tipo = 5
                    Tela = str2(str2.GetUpperBound(0))

                    Pos_x = ss.Location.X
                    Pos_y = ss.Location.Y
                    sizex = ss.Size.Width
                    sizey = ss.Size.Height

                ElseIf ItemS.GetDeviceType = Widgets.DeviceType.Slider Then
                    Dim gg As Widgets.Slider
                    gg = ItemS

                End If

                ' Only the row matching all three keys is changed. If no row matches, nothing is
                ' written and no row is created.
                gdbTrab.Execute("UPDATE TelaControleDef SET X = " & Pos_x & " , Y = " & Pos_y & ", SizeX = " & sizex & " , SizeY = " & sizey & "  WHERE  IndiceTela = " & Tela & " AND Tipo = " & Tipo & " AND Instancia = " & Instancia & " ; ")

            End If
        Next
    End Sub
    ''' <summary>
    ''' Hides the selected widget and deletes its row. The key is derived the same way as in
    ''' Sub_UpdateLocation, but it is stored in the shared gstrucSelectedControl.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim Itemx As Object

        ' An exception while reading the selection is treated the same as having no selection.
        Try

            Itemx = VbWidgetWin1.Widget.GetSelectedObject

        Catch ez As Exception

            Itemx = Nothing

        End Try


        Dim str2 As String() = Me.Name.Split("_")


        If Not IsNothing(Itemx) Then

            Dim bordLabel As Widgets.WidgetBorderLabel

            ' The first border label goes back to "Var", replacing any NVar text that
            ' Sub_ShowControls applied.
            bordLabel = Itemx.BorderLabelList.Item(0)
            bordLabel.Text = "Var"

            If Itemx.GetDeviceType = Widgets.DeviceType.METER Then
                Dim m As Widgets.Meter
                m = Itemx
                Dim str1 As String() = m.DeviceName.Split("_")
                If str1(1).StartsWith("S") Then
                    gstrucSelectedControl.sintTipoControl = 1
                Else
                    gstrucSelectedControl.sintTipoControl = 2

                End If
                gstrucSelectedControl.sintInstancia = str1(str1.GetUpperBound(0))
                gstrucSelectedControl.Tela = str2(str2.GetUpperBound(0))

            ElseIf Itemx.GetDeviceType = Widgets.DeviceType.THERMOMETER Then
                Dim therm As Widgets.Thermometer
                therm = Itemx
                Dim str1 As String() = therm.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = str1(str1.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 3
                gstrucSelectedControl.Tela = str2(str2.GetUpperBound(0))
            ElseIf Itemx.GetDeviceType = Widgets.DeviceType.GAUGE Then
                Dim gg As Widgets.Gauge
                gg = Itemx
                Dim str1 As String() = gg.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = str1(str1.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 4
                gstrucSelectedControl.Tela = str2(str2.GetUpperBound(0))


            ElseIf Itemx.GetDeviceType = Widgets.DeviceType.STOPLIGHT Then
                Dim ss As Widgets.StopLight
                ss = Itemx
                Dim str1 As String() = ss.DeviceName.Split("_")
                gstrucSelectedControl.sintInstancia = str1(str1.GetUpperBound(0))
                gstrucSelectedControl.sintTipoControl = 5
                gstrucSelectedControl.Tela = str2(str2.GetUpperBound(0))
            ElseIf Itemx.GetDeviceType = Widgets.DeviceType.Slider Then
                Dim gg As Widgets.Slider
                gg = Itemx

            End If
            ' Once hidden, the widget is skipped by Sub_UpdateLocation.
            Itemx.IsVisible = False

            ' DAO runs "DELETE *" as Jet SQL. The statement removes only the row matching screen,
            ' type and instance.
            gdbTrab.Execute("DELETE * FROM  TelaControleDef WHERE IndiceTela = " & gstrucSelectedControl.Tela & " AND Tipo = " & gstrucSelectedControl.sintTipoControl & " AND Instancia = " & gstrucSelectedControl.sintInstancia & " ; ")
        End If




        Me.Refresh()


    End Sub


    ''' <summary>
    ''' Opens a dynaset of the rows for screen ginSelectScreeen and processes them in order. For
    ''' each row it finds the widget named by the Tipo prefix plus Instancia, sets its label and
    ''' initial readings, and applies the scale, position and size. Everything sits in one Try with
    ''' an empty Catch, so the first error silently skips the remaining rows.
    ''' </summary>
    Private Sub Sub_ShowControls()
        ' The same Point and Size are reused for every row, and both members are overwritten each
        ' time before use.
        Dim ppos As New Point
        Dim sizee As New Size
        Try

            Dim squery As String
            squery = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & ginSelectScreeen & "; "
            Dim rst As DAO.Recordset
            Dim itemScada As Object
            Dim tipo As String
            rst = gdbTrab.OpenRecordset(squery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim labelBord As Widgets.WidgetBorderLabel

            If Not rst.EOF Then

                While Not rst.EOF
                    ' itemScada is cleared per row so a failed lookup cannot reuse the previous
                    ' row's widget.
                    itemScada = Nothing

                    tipo = ""
                    If rst.Fields("Tipo").Value = 1 Then
                        tipo = "Meter_S_"
                        ' Casting Nothing yields Nothing, so these casts only carry the type code;
                        ' the actual widget comes from the name search below.
                        itemScada = CType(itemScada, Widgets.Meter)
                    ElseIf rst.Fields("Tipo").Value = 2 Then
                        tipo = "Meter_I_"
                        itemScada = CType(itemScada, Widgets.Meter)
                    ElseIf rst.Fields("Tipo").Value = 3 Then
                        tipo = "Termo_"
                        itemScada = CType(itemScada, Widgets.Thermometer)
                    ElseIf rst.Fields("Tipo").Value = 4 Then

                        tipo = "Gauge_V_"
                        itemScada = CType(itemScada, Widgets.Gauge)
                    ElseIf rst.Fields("Tipo").Value = 5 Then

                        tipo = "Stop_"
                        itemScada = CType(itemScada, Widgets.StopLight)

                    End If

                    ' This inner Catch swallows errors from the search only, not from the later
                    ' property calls.
                    Try

                        For Each Item As Object In CType(VbWidgetWin1.Widget.DeviceList, ArrayList)
                            ' For example, Tipo 4 with Instancia 7 matches the device named
                            ' "Gauge_V_7". A Tipo outside 1 to 5 leaves the prefix empty and
                            ' matches only a device named by the bare instance number.
                            If Item.devicename = tipo & rst.Fields("Instancia").Value Then

                                itemScada = Item
                                Exit For
                            End If
                        Next
                    Catch ex As Exception

                    End Try

                    ' If no device matched, itemScada is still Nothing and this call throws, which
                    ' ends the whole loop through the outer Catch.
                    labelBord = itemScada.BorderLabelList.Item(0)
                    ' A null NVar leaves the label as it is.
                    If Not IsDBNull(rst.Fields("NVar").Value) Then
                        labelBord.Text = CType(rst.Fields("NVar").Value, String)
                    End If


                    If (rst.Fields("Tipo").Value = 1 Or rst.Fields("Tipo").Value = 2) Then
                        Dim nedleBasex1 As Widgets.NeedleBase

                        ' Meters show one needle, which starts at 0.
                        nedleBasex1 = itemScada.NeedleList.Item(0)
                        nedleBasex1.Value = 0

                        ' A null Max or Min keeps the scale bound the widget already has.
                        If Not IsDBNull(rst.Fields("Max").Value) Then itemScada.ScaleValueMax = rst.Fields("Max").Value
                        If Not IsDBNull(rst.Fields("Min").Value) Then itemScada.ScaleValueMin = rst.Fields("Min").Value

                        itemScada.IsVisible = True


                    End If

                    If rst.Fields("Tipo").Value = 3 Then
                        If Not IsDBNull(rst.Fields("Max").Value) Then itemScada.ScaleValueMax = rst.Fields("Max").Value
                        If Not IsDBNull(rst.Fields("Min").Value) Then itemScada.ScaleValueMin = rst.Fields("Min").Value
                        ' A thermometer has no needle list here, so its value is reset directly.
                        itemScada.value = 0

                        itemScada.IsVisible = True


                    End If

                    If rst.Fields("Tipo").Value = 4 Then
                        Dim nedleBase1 As Widgets.NeedleBase
                        Dim nedleBase2 As Widgets.NeedleBase
                        ' Gauges use two needles, at list indexes 0 and 1, and both start at 0.
                        nedleBase1 = itemScada.NeedleList.Item(0)
                        nedleBase2 = itemScada.NeedleList.Item(1)
                        nedleBase1.Value = 0
                        nedleBase2.Value = 0


                        If Not IsDBNull(rst.Fields("Max").Value) Then itemScada.ScaleValueMax = rst.Fields("Max").Value
                        If Not IsDBNull(rst.Fields("Min").Value) Then itemScada.ScaleValueMin = rst.Fields("Min").Value
                        itemScada.IsVisible = True


                    End If

                    If rst.Fields("Tipo").Value = 5 Then
                        Dim bulb1 As Widgets.Bulb
                        ' A stoplight starts with its first bulb switched off.
                        bulb1 = itemScada.BulbList(0)
                        bulb1.IsActive = False
                        itemScada.IsVisible = True


                    End If

                    ' Position and size are applied for every row regardless of Tipo. A null X, Y,
                    ' SizeX or SizeY throws and stops the loop.
                    ppos.X = rst.Fields("X").Value
                    ppos.Y = rst.Fields("Y").Value
                    itemScada.location = ppos
                    sizee.Height = rst.Fields("SizeY").Value
                    sizee.Width = rst.Fields("SizeX").Value
                    itemScada.Size = sizee
                    ' Advancing until EOF is what ends the While loop.
                    rst.MoveNext()
                End While
            End If
            Me.Refresh()


        Catch ex As Exception

        End Try
    End Sub

    Private Sub VbWidgetWin1_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles VbWidgetWin1.Click

    End Sub

End Class
