' Builds the form's trend chart in one pass. It styles the chart control and its header, makes one
' vertical axis and one line series per channel (sixteen "Canal" channels plus "Temp Amb"), and
' gives each axis a linear scale in that channel's colour. Channel n uses the same colour for its
' axis field, its series field and its scale. The checkbox, text box and unit label arrays filled
' at the end use the same index n, so all four must stay aligned when a channel is added or
' reordered. Initialize stores the chart, axes, series, print document and control arrays in form
' fields, so it must run before any member reads them; it also wires the X-axis scroll bar and
' print page events to this form's handlers.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything here adds to the control rather than replacing it: each call adds another header
    ''' label and fifteen more custom axes, and subscribes the scroll bar and print handlers again.
    ''' It is meant to run once per form instance.
    ''' </summary>
    Public Sub Initialize()

        ' The render device is chosen first, before any styles are applied to the control.
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        'gradient background style
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
                                                                                                    GradientVariant.Variant2, _
                                                                                                    Color.White, _
                                                                                                    Color.FromArgb(234, 234, 244))

        'adding chart label
        With chartControl.Labels.AddHeader("Trend")
            ' The header text is parsed as XML-formatted text, so any markup placed in the header
            ' string is read as formatting rather than shown literally.
            .TextStyle.TextFormat = TextFormat.XML
            ' The header gets its own italic 14-point font, independent of the axis label styles
            ' set further down.
            .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 14, FontStyle.Italic)

            'set up text style
            .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
            .TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
            ' The solid shadow is drawn in white behind the gradient-filled header text.
            .TextStyle.ShadowStyle.Type = ShadowType.Solid
            .TextStyle.ShadowStyle.Color = Color.White

            'align it in the upper right corner of the chart window
            .ContentAlignment = ContentAlignment.BottomRight
            ' Both offsets are percentages of the control, so the label moves with resizing; on an
            ' 800x600 control, 2% is 16 px across and 12 px down.
            .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        End With

        ' now take a reference to the chart and set up more chart properties
        m_Chart = chartControl.Charts(0)
        ' In stretch mode the chart fills its layout area instead of keeping a fixed aspect ratio.
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' On an 800x600 control the chart starts 40 px from the left (5%) and 90 px from the top
        ' (15%), below the header's 2% offset.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))


        ' take a references to the charts default axes
        m_AxBrown_C1 = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Only the primary Y axis stays visible after setup; the secondary Y axis and every custom
        ' axis below start hidden, so any other axis must be made visible explicitly.
        m_AxDarkBlue_C2 = m_Chart.Axis(StandardAxis.SecondaryY)
        m_AxDarkBlue_C2.Visible = False

        ' Add 15 custom axes to the chart, all with visibility set to false
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        ' All fifteen custom axes share the FrontLeft dock zone with the same vertical
        ' orientation, so without the anchor update below they would be placed on top of one
        ' another.
        m_AxDarkCyan_C3.Visible = False
        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGoldenrod_C4.Visible = False
        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGray_C5.Visible = False
        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGreen_C6.Visible = False
        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkKhaki_C7.Visible = False
        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkMagenta_C8.Visible = False
        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkOrange_C9.Visible = False
        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkRed_C10.Visible = False
        m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkSalmon_C11.Visible = False
        m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkSeaGreen_C12.Visible = False
        m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkTurquoise_C13.Visible = False
        m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkViolet_C14.Visible = False
        m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDeepPink_C15.Visible = False
        m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxLightBlue_C16.Visible = False
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxMagenta_TEMP.Visible = False

        'Create the line series then set up we which axes these should display against

        NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
        ' Every series in this method, including Temp Amb, is bound to the primary Y axis, so all
        ' channels are plotted against the brown scale. No series is attached to a custom axis
        ' here.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal1.Name = "Canal 1"
        ' Only Canal 1 gets a value formatter on its data labels; the other sixteen series keep
        ' the library default.
        NlineCanal1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"

        NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"

        NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        ' Temp Amb is the seventeenth series; its magenta colour matches m_AxMagenta_TEMP and slot
        ' 17 of the checkbox and text box arrays.
        NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' set up the appearance of each axis
        Dim sclDefInit As New NLinearScaleConfigurator
        ' The configurator is assigned first and configured after; sclDefInit is replaced by a new
        ' instance in every block, so each axis owns a separate scale and a change in one block
        ' affects only that axis.
        m_AxBrown_C1.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.Brown
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Major grid lines for this scale are drawn on the floor and back walls; since this is the
        ' only visible axis, these are the grid lines seen at startup.
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' "#0.##" always shows at least one integer digit and at most two decimals without
        ' trailing zeros: 7 prints as "7", 3.5 as "3.5", 0.456 as "0.46".
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ' Of all seventeen scales, only the primary Y scale switches to a custom major tick step;
        ' the others keep their default tick mode.
        sclDefInit.MajorTickMode = MajorTickMode.CustomStep

        sclDefInit = New NLinearScaleConfigurator
        ' Unlike the primary scale and the fifteen custom-axis scales, this secondary Y block sets
        ' no ShowAtWalls grid, so this axis draws no wall grid lines when made visible.
        m_AxDarkBlue_C2.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkBlue
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        ' From here on each block repeats one pattern for its axis: ruler fill and border, inner
        ' and outer major ticks, floor and back grid, label colour and the "#0.##" label format,
        ' all in the channel's colour.
        m_AxDarkCyan_C3.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkCyan
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkGray
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkGreen
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkOrange
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkRed
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkSalmon_C11.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkSeaGreen_C12.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkTurquoise_C13.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDarkViolet_C14.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DarkViolet
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxDeepPink_C15.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.DeepPink
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        m_AxLightBlue_C16.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.LightBlue
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        sclDefInit = New NLinearScaleConfigurator
        ' The last scale belongs to the ambient temperature axis; it follows the same pattern as
        ' the channel axes.
        m_AxMagenta_TEMP.ScaleConfigurator = sclDefInit
        sclDefInit.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        sclDefInit.RulerStyle.BorderStyle.Color = Color.Magenta
        sclDefInit.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        sclDefInit.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        sclDefInit.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        sclDefInit.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        sclDefInit.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' adjust the axes anchor-points so that each is closer
        ' to the chart without overlapping with each other
        UpdateAxisAnchors()

        ' The control is redrawn with the finished axis and series setup before the event wiring
        ' and control arrays are set up.
        chartControl.Refresh()

        ' The primary X axis is kept in the form field named axis, and its scroll bar events are
        ' subscribed to below.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        'add a paging scroll-bar to the x-axis
        AddHandler axis.ScrollBar.ValueChanged, AddressOf Me.ScrollBar_ValueChanged
        ' AddHandler does not remove earlier subscriptions, so each call of Initialize adds
        ' another call of these handlers per scroll event.
        AddHandler axis.ScrollBar.Reset, AddressOf Me.ScrollBar_Reset

        ' The print document is created once here; OnPrintPage is called for each page it prints,
        ' so m_PrintDocument is Nothing until Initialize has run.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage

        ' The first legend is hidden, so the series names assigned above are not shown in a chart
        ' legend.
        With chartControl.Legends(0)
            .Visible = False
        End With
        Dim Index As Integer

        Index = 0
        ' ReDim with upper bound 17 gives indices 0 to 17; slot 0 is left empty so that index n
        ' matches Canal n, with 17 for Temp Amb.
        ReDim fArrayOfCheckBox(17)
        ReDim fArrayOfTextBox(17)
        ' The unit label array stops at 16, so it has no slot for ambient temperature; reading
        ' index 17 raises IndexOutOfRangeException.
        ReDim fArrayOfUnitLabel(16)
        ' The checkbox for channel n goes in slot n, from chkCanal_1 through chkCanal_16, with
        ' chkTempAmb last in slot 17.
        fArrayOfCheckBox(1) = Me.chkCanal_1
        fArrayOfCheckBox(2) = Me.chkCanal_2
        fArrayOfCheckBox(3) = Me.chkCanal_3
        fArrayOfCheckBox(4) = Me.chkCanal_4
        fArrayOfCheckBox(5) = Me.chkCanal_5
        fArrayOfCheckBox(6) = Me.chkCanal_6
        fArrayOfCheckBox(7) = Me.chkCanal_7
        fArrayOfCheckBox(8) = Me.chkCanal_8
        fArrayOfCheckBox(9) = Me.chkCanal_9
        fArrayOfCheckBox(10) = Me.chkCanal_10
        fArrayOfCheckBox(11) = Me.chkCanal_11
        fArrayOfCheckBox(12) = Me.chkCanal_12
        fArrayOfCheckBox(13) = Me.chkCanal_13
        fArrayOfCheckBox(14) = Me.chkCanal_14
        fArrayOfCheckBox(15) = Me.chkCanal_15
        fArrayOfCheckBox(16) = Me.chkCanal_16
        fArrayOfCheckBox(17) = Me.chkTempAmb

        ' The text boxes follow the same numbering as the checkboxes, so fArrayOfCheckBox(n) and
        ' fArrayOfTextBox(n) belong to the same channel.
        fArrayOfTextBox(1) = Me.txtCanal_1
        fArrayOfTextBox(2) = Me.txtCanal_2
        fArrayOfTextBox(3) = Me.txtCanal_3
        fArrayOfTextBox(4) = Me.txtCanal_4
        fArrayOfTextBox(5) = Me.txtCanal_5
        fArrayOfTextBox(6) = Me.txtCanal_6
        fArrayOfTextBox(7) = Me.txtCanal_7
        fArrayOfTextBox(8) = Me.txtCanal_8
        fArrayOfTextBox(9) = Me.txtCanal_9
        fArrayOfTextBox(10) = Me.txtCanal_10
        fArrayOfTextBox(11) = Me.txtCanal_11
        fArrayOfTextBox(12) = Me.txtCanal_12
        fArrayOfTextBox(13) = Me.txtCanal_13
        fArrayOfTextBox(14) = Me.txtCanal_14
        fArrayOfTextBox(15) = Me.txtCanal_15
        fArrayOfTextBox(16) = Me.txtCanal_16
        fArrayOfTextBox(17) = Me.txtTempAmb

        ' The unit labels cover only the sixteen Canal channels, in slots 1 to 16.
        fArrayOfUnitLabel(1) = Me.lblUnit_1
        fArrayOfUnitLabel(2) = Me.lblUnit_2
        fArrayOfUnitLabel(3) = Me.lblUnit_3
        fArrayOfUnitLabel(4) = Me.lblUnit_4
        fArrayOfUnitLabel(5) = Me.lblUnit_5
        fArrayOfUnitLabel(6) = Me.lblUnit_6
        fArrayOfUnitLabel(7) = Me.lblUnit_7
        fArrayOfUnitLabel(8) = Me.lblUnit_8
        fArrayOfUnitLabel(9) = Me.lblUnit_9
        fArrayOfUnitLabel(10) = Me.lblUnit_10
        fArrayOfUnitLabel(11) = Me.lblUnit_11
        fArrayOfUnitLabel(12) = Me.lblUnit_12
        fArrayOfUnitLabel(13) = Me.lblUnit_13
        fArrayOfUnitLabel(14) = Me.lblUnit_14
        fArrayOfUnitLabel(15) = Me.lblUnit_15
        fArrayOfUnitLabel(16) = Me.lblUnit_16
    End Sub

End Class
