' Builds the whole trend chart in one pass. Initialize styles the chart control and its header,
' then creates seventeen vertical axes and seventeen line series. It gives each axis its own
' coloured linear scale, wires the X-axis scroll bar and a print document to handlers, and fills
' the per-channel control arrays. Channel n uses the nth colour for its line and for its axis, and
' index 17 is the ambient-temperature pair in Magenta. The fields it fills (m_Chart, the axis and
' series fields, axis, m_PrintDocument and the three arrays) are read by the rest of the form, so
' Initialize has to run before any code that uses them.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Imports System.Drawing.Printing

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

#Region " INITIALIZATION CODE "

    ''' <summary>Configures the chart, its axes and series</summary>
    ''' 
    Sub Initialize()
        ' set the render device
        chartControl.Settings.RenderDevice = RenderDevice.GdiPlus

        ' set a background fill style
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add a header
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        ' XML text format lets the header string carry formatting markup; the plain "Trend" string
        ' uses none of it.
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 14, FontStyle.Italic)
        ' The header text is filled with a gradient from slate gray to dark slate blue, and the
        ' solid white shadow set below gives it an outline against the light background.
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        ' BottomRight alignment lays the text out below and to the right of its location point
        ' rather than centred on it.
        header.ContentAlignment = ContentAlignment.BottomRight
        ' The location is 2% of the parent's width and 2% of its height from the top-left corner,
        ' so the header keeps the same relative place when the control is resized.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' set the location and dimensions of the chart
        m_Chart = chartControl.Charts(0)
        ' Stretch lets the plot area fill the bounds it is given rather than keep a fixed shape.
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' With the plot area starting 5% from the left and 15% from the top, the top band of the
        ' control is left free for the header placed above.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' set up the Y axes
        m_AxBrown_C1 = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Only the primary Y axis (channel 1) stays visible. The secondary Y axis and the fifteen
        ' custom axes below are all created hidden, so at start the chart shows a single Y scale.
        m_AxDarkBlue_C2 = m_Chart.Axis(StandardAxis.SecondaryY) : m_AxDarkBlue_C2.Visible = False
        ' Each AddCustomAxis call adds a new vertical axis in the front-left dock zone, so these
        ' fifteen axes share that zone whenever they are shown. Running Initialize a second time
        ' would add fifteen more.
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkCyan_C3.Visible = False
        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkGoldenrod_C4.Visible = False
        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkGray_C5.Visible = False
        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkGreen_C6.Visible = False
        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkKhaki_C7.Visible = False
        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkMagenta_C8.Visible = False
        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkOrange_C9.Visible = False
        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkRed_C10.Visible = False
        m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkSalmon_C11.Visible = False
        m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkSeaGreen_C12.Visible = False
        m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkTurquoise_C13.Visible = False
        m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDarkViolet_C14.Visible = False
        m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxDeepPink_C15.Visible = False
        m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxLightBlue_C16.Visible = False
        ' Seventeen Y axes exist after this line: primary, secondary and fifteen custom ones, one
        ' per channel plus the ambient-temperature axis.
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft) : m_AxMagenta_TEMP.Visible = False

        ' Add line series
        NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
        ' Every series, including Temp Amb below, is bound to the primary Y axis, so at the end of
        ' this method all seventeen lines are scaled against the channel 1 axis. Only channel 1
        ' gets a "#0.##" formatter for its data labels; the other series keep the library default.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal1.Name = "Canal 1" : NlineCanal1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")
        NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal2.Name = "Canal 2"
        NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal3.Name = "Canal 3"
        NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal4.Name = "Canal 4"
        NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal5.Name = "Canal 5"
        NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal6.Name = "Canal 6"
        NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal7.Name = "Canal 7"
        NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal8.Name = "Canal 8"
        NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal9.Name = "Canal 9"
        NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal10.Name = "Canal 10"
        NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal11.Name = "Canal 11"
        NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal12.Name = "Canal 12"
        NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal13.Name = "Canal 13"
        NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal14.Name = "Canal 14"
        NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal15.Name = "Canal 15"
        NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineCanal16.Name = "Canal 16"
        NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
        ' Temp Amb is the seventeenth series and uses Magenta, the same colour as the last custom
        ' axis.
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True) : NlineTempAmb.Name = "Temp Amb"

        ' Configure AxBrown_C1
        Dim scaleConfigurator_AxBrown_C1 As New NLinearScaleConfigurator()
        ' Each axis gets its own NLinearScaleConfigurator. The one local variable is reassigned to
        ' a new instance before each axis, so no style set for one axis carries over to the next.
        m_AxBrown_C1.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        ' Ruler fill and border, inner and outer major ticks and label text all take the same
        ' colour that was passed to CreateLineSeries for that channel.
        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.Brown
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.Brown : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Major grid lines for this axis are drawn on the back and left walls. Channels 2 and 3
        ' below leave ShowAtWalls unset, while channels 4 to 16 and the temperature axis repeat
        ' this setting.
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' "#0.##" prints at least one integer digit and at most two decimals, dropping trailing
        ' zeros: 3.14159 shows as 3.14, 0.5 as 0.5 and 12 as 12. AutoMaxCount, set only on this
        ' axis, lets the scale place its major ticks automatically while keeping their number
        ' within a maximum count.
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##") : scaleConfigurator_AxBrown_C1.MajorTickMode = MajorTickMode.AutoMaxCount

        ' Configure AxDarkBlue_C2
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' The secondary Y axis gets the same colour treatment in dark blue. It sets no wall grid
        ' and no MajorTickMode, so it keeps the configurator's defaults for both.
        m_AxDarkBlue_C2.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkBlue
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        ' Channel 2 labels use the same "#0.##" format as channel 1, e.g. 7.0 shows as 7.
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Configure AxDarkCyan_C3
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' Custom axis for channel 3 is styled like channel 2, with colour, ticks, labels and
        ' format but no wall grid lines.
        m_AxDarkCyan_C3.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkCyan
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Configure AxDarkGoldenrod_C4
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' From channel 4 on, each block repeats the channel 1 pattern: coloured ruler, ticks and
        ' labels, back and left wall grid, and "#0.##" labels. MajorTickMode is left at the
        ' configurator default.
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        ' Grid lines from every axis that shows them are drawn on the same back and left walls, so
        ' they overlap once more than one of these axes is visible.
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkGray_C5
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkGray
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkGreen_C6
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkGreen
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkKhaki_C7
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkMagenta_C8
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkOrange_C9
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' Channel 9 follows the same pattern in dark orange, matching NlineCanal9.
        m_AxDarkOrange_C9.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkOrange
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkRed_C10
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkRed
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Configure AxDarkSalmon_C11
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkSalmon_C11.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkSeaGreen_C12
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkSeaGreen_C12.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Configure AxDarkTurquoise_C13
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' Channel 13 follows the same pattern in dark turquoise, matching NlineCanal13.
        m_AxDarkTurquoise_C13.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDarkViolet_C14
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDarkViolet_C14.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DarkViolet
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxDeepPink_C15
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxDeepPink_C15.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.DeepPink
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxLightBlue_C16
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        m_AxLightBlue_C16.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.LightBlue
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Configure AxMagenta_TEMP
        scaleConfigurator_AxBrown_C1 = New NLinearScaleConfigurator()
        ' The ambient-temperature axis uses Magenta, the colour given to NlineTempAmb. Like every
        ' axis except channel 1, it starts hidden.
        m_AxMagenta_TEMP.ScaleConfigurator = scaleConfigurator_AxBrown_C1

        scaleConfigurator_AxBrown_C1.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta) : scaleConfigurator_AxBrown_C1.RulerStyle.BorderStyle.Color = Color.Magenta
        scaleConfigurator_AxBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.Magenta : scaleConfigurator_AxBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfigurator_AxBrown_C1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left} : scaleConfigurator_AxBrown_C1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        ' Labels on the temperature axis use the same two-decimal format, so 21.456 shows as
        ' 21.46.
        scaleConfigurator_AxBrown_C1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' UpdateAxisAnchors runs only after all seventeen axes exist and carry their scale
        ' configurators, and before the control is redrawn.
        UpdateAxisAnchors()

        ' Refresh invalidates the control and repaints it at once, so the chart is drawn with the
        ' finished axis setup.
        chartControl.Refresh()

        ' retrieve a reference to the primary X axis
        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        ' hookup the events
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        ' The axis field keeps the primary X axis so its scroll bar handlers stay reachable.
        ' AddHandler does not check for duplicates, so each further call of Initialize would make
        ' ScrollBar_ValueChanged and ScrollBar_Reset run one extra time per event.
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Component for Printing
        m_PrintDocument = New PrintDocument()
        ' A single PrintDocument is created here and kept in m_PrintDocument. Each page it prints
        ' is drawn by OnPrintPage.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

        Dim lLegend As NLegend = chartControl.Legends(0)
        ' The chart's first legend is hidden, so series names such as "Canal 1" are not listed on
        ' the chart itself.
        lLegend.Visible = False

        Dim indice As Integer = 0
        ' ReDim with upper bound 17 gives indices 0 to 17. Index 0 is never filled, so these
        ' arrays are used 1-based: 1 to 16 for the channels and 17 for ambient temperature.
        ReDim fArrayOfCheckBox(17)
        ReDim fArrayOfTextBox(17)
        ' The unit-label array stops at 16. Ambient temperature has a check box and a text box but
        ' no unit label, so index 17 is out of range for this array.
        ReDim fArrayOfUnitLabel(16)

        ' Index n holds the check box for channel n, the same numbering used in the series names
        ' "Canal n" and the _Cn axis fields.
        fArrayOfCheckBox(1) = chkCanal_1 : fArrayOfCheckBox(2) = chkCanal_2 : fArrayOfCheckBox(3) = chkCanal_3 : fArrayOfCheckBox(4) = chkCanal_4 : fArrayOfCheckBox(5) = chkCanal_5 : fArrayOfCheckBox(6) = chkCanal_6 : fArrayOfCheckBox(7) = chkCanal_7 : fArrayOfCheckBox(8) = chkCanal_8 : fArrayOfCheckBox(9) = chkCanal_9 : fArrayOfCheckBox(10) = chkCanal_10
        fArrayOfCheckBox(11) = chkCanal_11 : fArrayOfCheckBox(12) = chkCanal_12 : fArrayOfCheckBox(13) = chkCanal_13 : fArrayOfCheckBox(14) = chkCanal_14 : fArrayOfCheckBox(15) = chkCanal_15 : fArrayOfCheckBox(16) = chkCanal_16
        ' Slot 17 pairs with NlineTempAmb and m_AxMagenta_TEMP.
        fArrayOfCheckBox(17) = chkTempAmb

        ' Text boxes follow the same 1-to-16 channel numbering as the check boxes above.
        fArrayOfTextBox(1) = txtCanal_1 : fArrayOfTextBox(2) = txtCanal_2 : fArrayOfTextBox(3) = txtCanal_3 : fArrayOfTextBox(4) = txtCanal_4 : fArrayOfTextBox(5) = txtCanal_5 : fArrayOfTextBox(6) = txtCanal_6 : fArrayOfTextBox(7) = txtCanal_7 : fArrayOfTextBox(8) = txtCanal_8 : fArrayOfTextBox(9) = txtCanal_9 : fArrayOfTextBox(10) = txtCanal_10
        fArrayOfTextBox(11) = txtCanal_11 : fArrayOfTextBox(12) = txtCanal_12 : fArrayOfTextBox(13) = txtCanal_13 : fArrayOfTextBox(14) = txtCanal_14 : fArrayOfTextBox(15) = txtCanal_15 : fArrayOfTextBox(16) = txtCanal_16
        ' The temperature text box takes slot 17, matching chkTempAmb.
        fArrayOfTextBox(17) = txtTempAmb

        ' Unit labels 1 to 16 follow the same channel numbering. Slot 0 stays Nothing in all three
        ' arrays, so any loop over them must start at 1.
        fArrayOfUnitLabel(1) = lblUnit_1 : fArrayOfUnitLabel(2) = lblUnit_2 : fArrayOfUnitLabel(3) = lblUnit_3 : fArrayOfUnitLabel(4) = lblUnit_4 : fArrayOfUnitLabel(5) = lblUnit_5 : fArrayOfUnitLabel(6) = lblUnit_6 : fArrayOfUnitLabel(7) = lblUnit_7 : fArrayOfUnitLabel(8) = lblUnit_8 : fArrayOfUnitLabel(9) = lblUnit_9 : fArrayOfUnitLabel(10) = lblUnit_10 : fArrayOfUnitLabel(11) = lblUnit_11 : fArrayOfUnitLabel(12) = lblUnit_12 : fArrayOfUnitLabel(13) = lblUnit_13 : fArrayOfUnitLabel(14) = lblUnit_14 : fArrayOfUnitLabel(15) = lblUnit_15 : fArrayOfUnitLabel(16) = lblUnit_16
    End Sub


#End Region

End Class
