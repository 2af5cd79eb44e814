<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenRef
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Meter1 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter
        Dim BorderLabel1 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel2 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim MeterZone1 As GraphicsServer.GSNet.Widgets.MeterZone = New GraphicsServer.GSNet.Widgets.MeterZone
        Dim MeterZone2 As GraphicsServer.GSNet.Widgets.MeterZone = New GraphicsServer.GSNet.Widgets.MeterZone
        Dim MeterNeedle1 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb5 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb6 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb12 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb14 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Gauge1 As GraphicsServer.GSNet.Widgets.Gauge = New GraphicsServer.GSNet.Widgets.Gauge
        Dim BorderLabel3 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim LinearNeedle1 As GraphicsServer.GSNet.Widgets.LinearNeedle = New GraphicsServer.GSNet.Widgets.LinearNeedle
        Dim LinearNeedle2 As GraphicsServer.GSNet.Widgets.LinearNeedle = New GraphicsServer.GSNet.Widgets.LinearNeedle
        Dim Meter2 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter
        Dim BorderLabel4 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel5 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim MeterNeedle2 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb16 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Bulb18 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim Thermometer1 As GraphicsServer.GSNet.Widgets.Thermometer = New GraphicsServer.GSNet.Widgets.Thermometer
        Dim BorderLabel6 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim BorderLabel7 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenRef))
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuScreen_Ref = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuScreen_Ref.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbWidgetWin1
        '
        Me.VbWidgetWin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VbWidgetWin1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VbWidgetWin1.EnableCopyButton = False
        Me.VbWidgetWin1.EnablePrintButton = False
        Me.VbWidgetWin1.EnableSaveButton = False
        Me.VbWidgetWin1.Location = New System.Drawing.Point(0, 0)
        Me.VbWidgetWin1.Name = "VbWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(633, 515)
        Me.VbWidgetWin1.TabIndex = 1
        Meter1.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter1.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        BorderLabel1.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.BottomCenter
        BorderLabel1.Text = "Bottom Aligned Scale"
        BorderLabel2.Name = "NeedleValue"
        BorderLabel2.Text = "10,00 Units"
        Meter1.BorderLabelList.Add(BorderLabel1)
        Meter1.BorderLabelList.Add(BorderLabel2)
        Meter1.DeviceName = "Meter_S"
        Meter1.Location = New System.Drawing.Point(5, 7)
        Meter1.MajorTicks = 11
        MeterZone1.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        MeterZone1.Background.GradientEndColor = System.Drawing.Color.SlateGray
        MeterZone1.Background.GradientStartColor = System.Drawing.Color.AliceBlue
        MeterZone1.Background.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        MeterZone1.Name = "Fill"
        MeterZone1.TooltipText = ""
        MeterZone1.ValueStart = 100.0R
        MeterZone2.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        MeterZone2.Background.Color = System.Drawing.Color.Green
        MeterZone2.Background.GradientEndColor = System.Drawing.Color.Lime
        MeterZone2.Background.GradientStartColor = System.Drawing.Color.Red
        MeterZone2.Background.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Horizontal
        MeterZone2.Name = "Zone 1"
        MeterZone2.ThicknessPercent = 5
        MeterZone2.TooltipText = ""
        MeterZone2.ValueEnd = 100.0R
        Meter1.MeterZoneList.Add(MeterZone1)
        Meter1.MeterZoneList.Add(MeterZone2)
        MeterNeedle1.Background.Color = System.Drawing.Color.MidnightBlue
        MeterNeedle1.BorderLabelName = "NeedleValue"
        MeterNeedle1.LabelFormatMask = "##.00 Units"
        MeterNeedle1.NeedleName = "needle1"
        MeterNeedle1.Value = 10.0R
        MeterNeedle1.WidthAtBase = 2
        Meter1.NeedleList.Add(MeterNeedle1)
        Meter1.ScaleOffsetDirection = GraphicsServer.GSNet.Widgets.ScaleOffsetDirection.Center
        Meter1.Size = New System.Drawing.Size(232, 170)
        StopLight1.Background.Color = System.Drawing.Color.SlateGray
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        Bulb1.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb1.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb1.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(114, Byte), Integer))
        Bulb1.IsActive = True
        Bulb2.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb2.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb2.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(114, Byte), Integer))
        Bulb2.IsActive = True
        Bulb3.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb3.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb3.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(114, Byte), Integer))
        Bulb3.IsActive = True
        Bulb4.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb4.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb4.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(114, Byte), Integer))
        Bulb4.IsActive = True
        Bulb5.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb5.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb5.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(114, Byte), Integer))
        Bulb5.IsActive = True
        Bulb6.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb6.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb6.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        Bulb6.IsActive = True
        Bulb7.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb7.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb7.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        Bulb7.IsActive = True
        Bulb8.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb8.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb8.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        Bulb8.IsActive = True
        Bulb9.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb9.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb9.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        Bulb10.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb10.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb10.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(117, Byte), Integer))
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb11.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer))
        Bulb12.ActiveFill.Color = System.Drawing.Color.Red
        Bulb12.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb12.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer))
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb13.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer))
        Bulb14.ActiveFill.Color = System.Drawing.Color.Red
        Bulb14.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb14.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer))
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.BulbType = GraphicsServer.GSNet.Widgets.BulbType.Rectangle
        Bulb15.InactiveFill.Color = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(130, Byte), Integer))
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.BulbList.Add(Bulb2)
        StopLight1.BulbList.Add(Bulb3)
        StopLight1.BulbList.Add(Bulb4)
        StopLight1.BulbList.Add(Bulb5)
        StopLight1.BulbList.Add(Bulb6)
        StopLight1.BulbList.Add(Bulb7)
        StopLight1.BulbList.Add(Bulb8)
        StopLight1.BulbList.Add(Bulb9)
        StopLight1.BulbList.Add(Bulb10)
        StopLight1.BulbList.Add(Bulb11)
        StopLight1.BulbList.Add(Bulb12)
        StopLight1.BulbList.Add(Bulb13)
        StopLight1.BulbList.Add(Bulb14)
        StopLight1.BulbList.Add(Bulb15)
        StopLight1.BulbSpacing = 0.0!
        StopLight1.DeviceName = "LED_Horizontal"
        StopLight1.IsVertical = False
        StopLight1.Location = New System.Drawing.Point(202, 193)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(228, 56)
        StopLight1.StopLightMode = GraphicsServer.GSNet.Widgets.StopLightMode.Independent
        Gauge1.Background.Color = System.Drawing.Color.Ivory
        Gauge1.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        BorderLabel3.OffsetTopBottom = 15
        BorderLabel3.Text = ""
        BorderLabel3.TextFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Gauge1.BorderLabelList.Add(BorderLabel3)
        Gauge1.DeviceName = "Vertical_Gauge"
        Gauge1.Location = New System.Drawing.Point(9, 187)
        Gauge1.MinorTicks = 4
        LinearNeedle1.Background.Color = System.Drawing.Color.Red
        LinearNeedle1.Height = 5
        LinearNeedle1.LabelFormatMask = "##.00 Units"
        LinearNeedle1.LabelOffset = 8
        LinearNeedle1.LabelOn = False
        LinearNeedle1.LabelProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinearNeedle1.NeedleName = "Needle 1"
        LinearNeedle1.NeedleOffset = 0
        LinearNeedle1.NeedleType = GraphicsServer.GSNet.Widgets.NeedleType.Line
        LinearNeedle1.Value = 35.0R
        LinearNeedle1.Width = 60
        LinearNeedle2.Background.Color = System.Drawing.Color.Red
        LinearNeedle2.Height = 10
        LinearNeedle2.LabelFormatMask = "##.0"
        LinearNeedle2.LabelOffset = 3
        LinearNeedle2.LabelProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinearNeedle2.NeedleName = "Needle 2"
        LinearNeedle2.NeedleOffset = 60
        LinearNeedle2.NeedleType = GraphicsServer.GSNet.Widgets.NeedleType.Triangle
        LinearNeedle2.Value = 35.0R
        LinearNeedle2.Width = 10
        Gauge1.NeedleList.Add(LinearNeedle1)
        Gauge1.NeedleList.Add(LinearNeedle2)
        Gauge1.ScaleBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Gauge1.ScaleBackground.Color = System.Drawing.Color.Gold
        Gauge1.ScaleBackground.GradientEndColor = System.Drawing.Color.Gainsboro
        Gauge1.ScaleBackground.GradientStartColor = System.Drawing.Color.LightSlateGray
        Gauge1.ScaleBackground.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.ForwardDiagonal
        Gauge1.ScaleBackground.PatternStyle = System.Drawing.Drawing2D.HatchStyle.DarkDownwardDiagonal
        Gauge1.ScaleBorder.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        Gauge1.ScaleLabelOffset = 10
        Gauge1.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Gauge1.ScalePosition = GraphicsServer.GSNet.Widgets.ScalePosition.Left
        Gauge1.ScaleThickness = 60
        Gauge1.Size = New System.Drawing.Size(160, 302)
        Gauge1.TickDrawStyle = GraphicsServer.GSNet.Charting.TickDrawStyle.Inside
        Meter2.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter2.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        BorderLabel4.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.BottomCenter
        BorderLabel4.Text = "Instrumentation"
        BorderLabel5.Name = "NeedleValue"
        BorderLabel5.Text = "30,00 Volts"
        Meter2.BorderLabelList.Add(BorderLabel4)
        Meter2.BorderLabelList.Add(BorderLabel5)
        Meter2.DeviceName = "Meter_I"
        Meter2.Location = New System.Drawing.Point(259, 9)
        Meter2.MajorTicks = 11
        Meter2.MarginTop = 60
        MeterNeedle2.Background.Color = System.Drawing.Color.Red
        MeterNeedle2.BorderLabelName = "NeedleValue"
        MeterNeedle2.LabelFormatMask = "##.00 Volts"
        MeterNeedle2.NeedleName = "needle1"
        MeterNeedle2.Value = 30.0R
        MeterNeedle2.WidthAtBase = 1
        Meter2.NeedleList.Add(MeterNeedle2)
        Meter2.ScaleOffsetDirection = GraphicsServer.GSNet.Widgets.ScaleOffsetDirection.Center
        Meter2.Size = New System.Drawing.Size(250, 169)
        Meter2.StartAngle = 200
        Meter2.SweepAngle = 140
        Meter2.TickDrawStyle = GraphicsServer.GSNet.Charting.TickDrawStyle.Inside
        Meter2.TickLineProperties.Thickness = 2.0!
        StopLight2.Background.Color = System.Drawing.Color.SlateGray
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        Bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.ActiveFill.Color = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        Bulb16.BulbName = "Stop"
        Bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        Bulb16.IsActive = True
        Bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb17.ActiveFill.Color = System.Drawing.Color.Yellow
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Gold
        Bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        Bulb17.BulbName = "Caution"
        Bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.PaleGoldenrod
        Bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        Bulb18.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb18.ActiveFill.Color = System.Drawing.Color.Lime
        Bulb18.ActiveFill.GradientEndColor = System.Drawing.Color.Lime
        Bulb18.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        Bulb18.BulbName = "Go"
        Bulb18.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb18.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb18.InactiveFill.GradientEndColor = System.Drawing.Color.DarkSeaGreen
        Bulb18.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Sphere
        StopLight2.BulbList.Add(Bulb16)
        StopLight2.BulbList.Add(Bulb17)
        StopLight2.BulbList.Add(Bulb18)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(187, 300)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(84, 152)
        Thermometer1.Background.Color = System.Drawing.Color.Silver
        Thermometer1.Background.GradientEndColor = System.Drawing.Color.Gray
        Thermometer1.Background.GradientStartColor = System.Drawing.Color.LightGray
        Thermometer1.Background.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Horizontal
        Thermometer1.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.Solid
        BorderLabel6.RelativeLocation = GraphicsServer.GSNet.Charting.RelativeLocation.BottomCenter
        BorderLabel6.Text = "Termômetro"
        BorderLabel6.TextFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BorderLabel7.Name = "NeedleValue"
        BorderLabel7.Text = "50,00 °"
        Thermometer1.BorderLabelList.Add(BorderLabel6)
        Thermometer1.BorderLabelList.Add(BorderLabel7)
        Thermometer1.BorderLabelName = "NeedleValue"
        Thermometer1.DeviceName = "Termometro_Vertical"
        Thermometer1.LabelFormatMask = "##.00 °"
        Thermometer1.Location = New System.Drawing.Point(446, 216)
        Thermometer1.MarginBottom = 30
        Thermometer1.MarginLeft = 1
        Thermometer1.MinorTicks = 4
        Thermometer1.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Thermometer1.Size = New System.Drawing.Size(143, 264)
        Thermometer1.ThermometerBackground.Color = System.Drawing.Color.WhiteSmoke
        Thermometer1.ThermometerFill.Color = System.Drawing.Color.Red
        Thermometer1.ThermometerWidth = 15
        Thermometer1.Value = 50.0R
        Me.VbWidgetWin1.Widget.DeviceList.Add(Meter1)
        Me.VbWidgetWin1.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetWin1.Widget.DeviceList.Add(Gauge1)
        Me.VbWidgetWin1.Widget.DeviceList.Add(Meter2)
        Me.VbWidgetWin1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetWin1.Widget.DeviceList.Add(Thermometer1)
        Me.VbWidgetWin1.Widget.EnableWebHotSpots = False
        Me.VbWidgetWin1.Widget.Size = New System.Drawing.Size(633, 515)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "text.ico")
        Me.ImageList1.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList1.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList1.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList1.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList1.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList1.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList1.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList1.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList1.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList1.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList1.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList1.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList1.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList1.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList1.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList1.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(20, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(21, "about.png")
        Me.ImageList1.Images.SetKeyName(22, "information.png")
        Me.ImageList1.Images.SetKeyName(23, "information.ico")
        Me.ImageList1.Images.SetKeyName(24, "about.ico")
        Me.ImageList1.Images.SetKeyName(25, "server_client_exchange.png")
        Me.ImageList1.Images.SetKeyName(26, "server_client_exchange.ico")
        Me.ImageList1.Images.SetKeyName(27, "oszillograph.png")
        Me.ImageList1.Images.SetKeyName(28, "oszillograph.ico")
        '
        'MnuScreen_Ref
        '
        Me.MnuScreen_Ref.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar})
        Me.MnuScreen_Ref.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuScreen_Ref.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuScreen_Ref.Size = New System.Drawing.Size(117, 26)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(116, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'frmScreenRef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 515)
        Me.Controls.Add(Me.VbWidgetWin1)
        Me.Name = "frmScreenRef"
        Me.Text = "frmScreenRef"
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuScreen_Ref.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuScreen_Ref As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCopiar As System.Windows.Forms.ToolStripMenuItem
End Class
