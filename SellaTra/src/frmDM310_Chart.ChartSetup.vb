' Sets up the form's trend chart in one pass. It styles the chart control and its header, then
' gives each channel and the ambient temperature its own hidden vertical axis and a line series,
' each with a linear scale drawn in that series' color. The equipment ID read at the start decides
' how much is built: with ID 5, channels 11 to 16 get axes, series, scales and form controls,
' while other IDs stop at channel 10. Last, it wires the X axis scrollbar and printing events and
' collects the check boxes, text boxes and unit labels into arrays indexed by channel number.
' Initialize must run before any code that reads m_Chart, the axis fields, the series fields,
' axis, m_PrintDocument or these arrays, because those members get their values here.
Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form
    
#Region " Chart Setup "

    ''' <summary>
    ''' The order of steps matters here. The equipment ID must be known before any channel-dependent
    ''' branch runs, every axis must exist before a scale is assigned to it, and UpdateAxisAnchors
    ''' runs only after all axes and scales are in place. Each call adds another header label, more
    ''' custom axes and another set of event subscriptions, so a second call on the same form adds
    ''' to the existing setup instead of replacing it.
    ''' </summary>
    Public Sub Initialize()
        ' set default rendering device
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GdiPlus

        ' setup the background style of the chart control
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' create a Header label and add it to the labels collection of the control
        Dim sign As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend")

        ' set various label properties
        sign.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        ' The header is drawn in 14-point italic, with a slate gradient fill and a solid white
        ' shadow.
        sign.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 14, FontStyle.Italic)
        sign.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        sign.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        sign.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        sign.TextStyle.ShadowStyle.Color = Color.White
        ' This alignment sets how the label sits relative to its Location point, which is set
        ' below to 2% of the control's width from the left and 2% of its height from the top.
        sign.ContentAlignment = Drawing.ContentAlignment.BottomRight

        ' place the header relative to the control
        sign.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' get a reference to the first chart of the control
        m_Chart = chartControl.Charts(0)
        ' set stretch bounds mode
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch

        ' place it in the top left corner of the control
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))


        ' ID_Equi starts at 0. If the call below leaves it unchanged, none of the ID 5 branches
        ' run and FieldCount later becomes 16.
        Dim ID_Equi As Integer = 0
        Dim Nome_Equi As String = ""

        ' The rest of the method branches on the ID this call produces. ID 5 adds channels 11 to
        ' 16, and IDs 1 and 6 size the control arrays for 10 channels.
        Call Sub_GetIDandNomeEqui(ID_Equi, Nome_Equi)

        ' Channel 1 uses the chart's standard primary Y axis, which is the only channel axis left
        ' visible here. Channel 2 reuses the standard secondary Y axis, which is hidden on the
        ' next line.
        m_AxBrown_C1 = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
        m_AxDarkBlue_C2 = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)

        m_AxDarkBlue_C2.Visible = False

        ' Channels 3 to 10 each get their own custom vertical axis, docked in the front-left zone
        ' and hidden at start. All of them are created before UpdateAxisAnchors runs near the end
        ' of the method.
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkCyan_C3.Visible = False

        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkGoldenrod_C4.Visible = False

        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkGray_C5.Visible = False

        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkGreen_C6.Visible = False

        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkKhaki_C7.Visible = False


        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkMagenta_C8.Visible = False

        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkOrange_C9.Visible = False


        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_AxDarkRed_C10.Visible = False


        ' temperatura ambiente 

        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        ' The ambient temperature axis is added before the ID 5 axes, so its place among the
        ' custom axes is the same whether or not channels 11 to 16 exist.
        m_AxMagenta_TEMP.Visible = False


        'Aggiunte per canali 11-16: DM325
        If ID_Equi = 5 Then
            ' Axes for channels 11 to 16 are created only for equipment ID 5. For other IDs these
            ' six fields are not assigned here, so any code that reads them needs the same ID
            ' test.
            m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkSalmon_C11.Visible = False

            m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkSeaGreen_C12.Visible = False

            m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkTurquoise_C13.Visible = False

            m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkViolet_C14.Visible = False

            m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDeepPink_C15.Visible = False

            m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxLightBlue_C16.Visible = False
        End If

        ' Every series, from channel 1 through the ambient temperature, is attached to the primary
        ' Y axis in this method. At start, all lines therefore share channel 1's brown scale, even
        ' though each channel has its own colored axis.
        NlineCanal1 = CreateLineSeries(System.Drawing.Color.Brown, System.Drawing.Color.Brown)
        NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal1.Name = "Canal 1"
        ' Only channel 1's data labels get a formatter. The pattern "#0.##" keeps at least one
        ' integer digit and at most two decimals: 3.14159 shows as 3.14, 5 shows as 5 and 0.5
        ' shows as 0.5.
        NlineCanal1.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        NlineCanal2 = CreateLineSeries(System.Drawing.Color.DarkBlue, System.Drawing.Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"


        NlineCanal3 = CreateLineSeries(System.Drawing.Color.DarkCyan, System.Drawing.Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"

        NlineCanal4 = CreateLineSeries(System.Drawing.Color.DarkGoldenrod, System.Drawing.Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        NlineCanal5 = CreateLineSeries(System.Drawing.Color.DarkGray, System.Drawing.Color.DarkGray)
        NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        NlineCanal6 = CreateLineSeries(System.Drawing.Color.DarkGreen, System.Drawing.Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        NlineCanal7 = CreateLineSeries(System.Drawing.Color.DarkKhaki, System.Drawing.Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        NlineCanal8 = CreateLineSeries(System.Drawing.Color.DarkMagenta, System.Drawing.Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        NlineCanal9 = CreateLineSeries(System.Drawing.Color.DarkOrange, System.Drawing.Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        NlineCanal10 = CreateLineSeries(System.Drawing.Color.DarkRed, System.Drawing.Color.DarkRed)
        NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"


        'Aggiunte per canali 11-16: DM325
        If ID_Equi = 5 Then

            ' Series 11 to 16 are built only under the same ID 5 test that created their axes.
            ' With any other ID these series fields are not assigned here.
            NlineCanal11 = CreateLineSeries(System.Drawing.Color.DarkSalmon, System.Drawing.Color.DarkSalmon)
            NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"

            NlineCanal12 = CreateLineSeries(System.Drawing.Color.DarkSeaGreen, System.Drawing.Color.DarkSeaGreen)
            NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"

            NlineCanal13 = CreateLineSeries(System.Drawing.Color.DarkTurquoise, System.Drawing.Color.DarkTurquoise)
            NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"

            NlineCanal14 = CreateLineSeries(System.Drawing.Color.DarkViolet, System.Drawing.Color.DarkViolet)
            NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"

            NlineCanal15 = CreateLineSeries(System.Drawing.Color.DeepPink, System.Drawing.Color.DeepPink)
            NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"

            NlineCanal16 = CreateLineSeries(System.Drawing.Color.LightBlue, System.Drawing.Color.LightBlue)
            NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"

        End If


        ' Temperatura ambiente 

        NlineTempAmb = CreateLineSeries(System.Drawing.Color.Magenta, System.Drawing.Color.Magenta)
        ' The temperature series also goes on the primary Y axis, like every channel series above
        ' it.
        NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' configure the appearance of the axis
        '  get the linear scale configurator of the axis
        Dim linearScale As Nevron.Chart.NLinearScaleConfigurator

        ' configure the linear scale configurator

        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        ' assign it as scale configurator
        m_AxBrown_C1.ScaleConfigurator = linearScale
        ' set the axis color
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        ' The ruler fill, ruler border, inner and outer major ticks and tick labels all take the
        ' axis color, so once an axis is shown it can be matched to its line by color.
        linearScale.RulerStyle.BorderStyle.Color = Color.Brown
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Major grid lines are drawn on the left and back walls. The channel 2 and channel 3
        ' scales below set no wall list, so they keep the configurator's own setting.
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        ' Axis labels use the same "#0.##" pattern as channel 1's data labels, so a tick at 12.5
        ' reads 12.5 and a tick at 100 reads 100.
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        ' Only channel 1's scale sets its major tick mode to AutoMinDistance. Every other scale
        ' here leaves the mode unset.
        linearScale.MajorTickMode = Nevron.Chart.MajorTickMode.AutoMinDistance

        ' linearScale is pointed at a new object rather than edited, so each axis keeps its own
        ' configurator. Changing the earlier instance would still restyle the axis it was already
        ' assigned to.
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkBlue_C2.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkBlue
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        ' Like channel 2's scale, channel 3's scale sets no grid walls. The scales for channels 4
        ' onward do.
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkCyan_C3.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkCyan
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkGoldenrod_C4.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGray
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGreen
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkOrange_C9.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkOrange
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkRed
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        ' Scales for channels 11 to 16 are built only under the same ID 5 test that created their
        ' axes. Outside that test, those axis fields are not assigned here.
        If ID_Equi = 5 Then

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxDarkSalmon_C11.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
            linearScale.RulerStyle.BorderStyle.Color = Color.DarkSalmon
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxDarkSeaGreen_C12.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
            linearScale.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxDarkTurquoise_C13.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
            linearScale.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxDarkViolet_C14.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
            linearScale.RulerStyle.BorderStyle.Color = Color.DarkViolet
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxDeepPink_C15.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
            linearScale.RulerStyle.BorderStyle.Color = Color.DeepPink
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScale = New Nevron.Chart.NLinearScaleConfigurator()
            m_AxLightBlue_C16.ScaleConfigurator = linearScale
            linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
            linearScale.RulerStyle.BorderStyle.Color = Color.LightBlue
            linearScale.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
            linearScale.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
            linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
            linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
            linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        End If


        ' temperatura ambiente 
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        ' The temperature axis is styled the same way as the channel axes, in magenta, and is
        ' configured for every equipment ID.
        m_AxMagenta_TEMP.ScaleConfigurator = linearScale
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        linearScale.RulerStyle.BorderStyle.Color = Color.Magenta
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' update axis anchors
        UpdateAxisAnchors()

        ' The refresh comes after all axes, series and scales exist and after the axis anchors
        ' have been updated.
        chartControl.Refresh()


        ' axis is a class-level field, kept so the two scrollbar handlers below stay attached to
        ' the X axis scrollbar. AddHandler adds a new subscription on every call, so running
        ' Initialize twice would make each handler fire twice.
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)

        ' track axis value changed event
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged

        ' track axis reset event
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' create new print document
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()

        ' track printing event
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

        ' The chart's own legend is hidden, so the series names set above, such as "Canal 1", are
        ' not listed on the chart.
        Dim legend As Nevron.Chart.NLegend = chartControl.Legends(0)
        legend.Visible = False

        Dim FieldCount As Integer = 0
        ' Equipment IDs 1 and 6 size the arrays for 10 channels. Every other ID, including 5 and
        ' the starting value 0, sizes them for 16.
        If ID_Equi = 1 Or ID_Equi = 6 Then
            FieldCount = 10
        Else
            FieldCount = 16
        End If

        Dim I As Integer = 0

        ' ReDim takes upper bounds, not lengths. With FieldCount 10, the check box and text box
        ' arrays run from 0 to 11; with 16, they run from 0 to 17. Index 0 is never filled, and
        ' channel n sits at index n. The extra top slot holds the ambient temperature control.
        ' ReDim without Preserve also discards whatever the arrays held before.
        ReDim fArrayOfCheckBox(FieldCount + 1)
        ReDim fArrayOfTextBox(FieldCount + 1)
        ' The unit label array stops at FieldCount because temperature has no unit label slot: it
        ' runs 0 to 10 or 0 to 16. For IDs other than 1, 5 and 6, slots 11 to 16 stay empty.
        ReDim fArrayOfUnitLabel(FieldCount)

        fArrayOfCheckBox(1) = chkCanal_1
        fArrayOfCheckBox(2) = chkCanal_2
        fArrayOfCheckBox(3) = chkCanal_3
        fArrayOfCheckBox(4) = chkCanal_4
        fArrayOfCheckBox(5) = chkCanal_5
        fArrayOfCheckBox(6) = chkCanal_6
        fArrayOfCheckBox(7) = chkCanal_7
        fArrayOfCheckBox(8) = chkCanal_8
        fArrayOfCheckBox(9) = chkCanal_9
        fArrayOfCheckBox(10) = chkCanal_10

        ' Slot 11 first gets the temperature check box. For ID 5, the block below overwrites slot
        ' 11 with channel 11 and moves temperature to slot 17. Either way, temperature ends up in
        ' the last filled slot, and for IDs other than 1, 5 and 6, slots 12 to 17 stay empty.
        fArrayOfCheckBox(11) = chkTempAmb

        'Campi in più per DM325
        If ID_Equi = 5 Then
            fArrayOfCheckBox(11) = chkCanal_11
            fArrayOfCheckBox(12) = chkCanal_12
            fArrayOfCheckBox(13) = chkCanal_13
            fArrayOfCheckBox(14) = chkCanal_14
            fArrayOfCheckBox(15) = chkCanal_15
            fArrayOfCheckBox(16) = chkCanal_16

            fArrayOfCheckBox(17) = chkTempAmb
            ' The check boxes for channels 11 to 16 are made visible only here. For other IDs they
            ' keep whatever visibility they already had.
            fArrayOfCheckBox(11).Visible = True
            fArrayOfCheckBox(12).Visible = True
            fArrayOfCheckBox(13).Visible = True
            fArrayOfCheckBox(14).Visible = True
            fArrayOfCheckBox(15).Visible = True
            fArrayOfCheckBox(16).Visible = True
        End If

        fArrayOfTextBox(1) = txtCanal_1
        fArrayOfTextBox(2) = txtCanal_2
        fArrayOfTextBox(3) = txtCanal_3
        fArrayOfTextBox(4) = txtCanal_4
        fArrayOfTextBox(5) = txtCanal_5
        fArrayOfTextBox(6) = txtCanal_6
        fArrayOfTextBox(7) = txtCanal_7
        fArrayOfTextBox(8) = txtCanal_8
        fArrayOfTextBox(9) = txtCanal_9
        fArrayOfTextBox(10) = txtCanal_10

        ' The text boxes follow the same layout as the check boxes: temperature goes to slot 11
        ' unless ID 5 moves it to slot 17.
        fArrayOfTextBox(11) = txtTempAmb
        'Campi in più per DM325
        If ID_Equi = 5 Then

            fArrayOfTextBox(11) = txtCanal_11
            fArrayOfTextBox(12) = txtCanal_12
            fArrayOfTextBox(13) = txtCanal_13
            fArrayOfTextBox(14) = txtCanal_14
            fArrayOfTextBox(15) = txtCanal_15
            fArrayOfTextBox(16) = txtCanal_16

            fArrayOfTextBox(17) = txtTempAmb
            ' The text boxes for channels 11 to 16 are made visible only for ID 5, matching their
            ' check boxes.
            fArrayOfTextBox(11).Visible = True
            fArrayOfTextBox(12).Visible = True
            fArrayOfTextBox(13).Visible = True
            fArrayOfTextBox(14).Visible = True
            fArrayOfTextBox(15).Visible = True
            fArrayOfTextBox(16).Visible = True
        End If

        fArrayOfUnitLabel(1) = lblUnit_1
        fArrayOfUnitLabel(2) = lblUnit_2
        fArrayOfUnitLabel(3) = lblUnit_3
        fArrayOfUnitLabel(4) = lblUnit_4
        fArrayOfUnitLabel(5) = lblUnit_5
        fArrayOfUnitLabel(6) = lblUnit_6
        fArrayOfUnitLabel(7) = lblUnit_7
        fArrayOfUnitLabel(8) = lblUnit_8
        fArrayOfUnitLabel(9) = lblUnit_9
        fArrayOfUnitLabel(10) = lblUnit_10

        'Campi in più per DM325
        If ID_Equi = 5 Then
            ' With no temperature slot to move, ID 5 simply fills indices 11 to 16. Unlike the
            ' check boxes and text boxes, these labels' visibility is not changed here.
            fArrayOfUnitLabel(11) = lblUnit_11
            fArrayOfUnitLabel(12) = lblUnit_12
            fArrayOfUnitLabel(13) = lblUnit_13
            fArrayOfUnitLabel(14) = lblUnit_14
            fArrayOfUnitLabel(15) = lblUnit_15
            fArrayOfUnitLabel(16) = lblUnit_16
        End If

    End Sub
#End Region


End Class
