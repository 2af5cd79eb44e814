<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVBChartPSM750A
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim AxisX1 As GraphicsServer.GSNet.Charting.AxisX = New GraphicsServer.GSNet.Charting.AxisX
        Dim AxisXPrime1 As GraphicsServer.GSNet.Charting.AxisXPrime = New GraphicsServer.GSNet.Charting.AxisXPrime
        Dim AxisY1 As GraphicsServer.GSNet.Charting.AxisY = New GraphicsServer.GSNet.Charting.AxisY
        Dim AxisYPrime1 As GraphicsServer.GSNet.Charting.AxisYPrime = New GraphicsServer.GSNet.Charting.AxisYPrime
        Dim SeriesDrawing1 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing
        Dim SeriesDrawing2 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing
        Me.VbChartWin1 = New GraphicsServer.GSNet.Charting.VBChartWin
        Me.chkSetPoint = New System.Windows.Forms.CheckBox
        Me.chkPV = New System.Windows.Forms.CheckBox
        Me.cmdHistorico = New System.Windows.Forms.Button
        Me.cmdEscUser = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.gbPontos = New System.Windows.Forms.GroupBox
        Me.txtPV = New System.Windows.Forms.TextBox
        Me.txtSP = New System.Windows.Forms.TextBox
        Me.tmrTrendPSM750A = New System.Windows.Forms.Timer(Me.components)
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.cmdZoomOut = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPontos.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbChartWin1
        '
        Me.VbChartWin1.AlternateContextMenu = Nothing
        Me.VbChartWin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.VbChartWin1.Chart.Background.Color = System.Drawing.SystemColors.Window
        Me.VbChartWin1.Chart.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.VbChartWin1.Chart.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.VbChartWin1.Chart.ChartTitle.Anchor = CType(1, GraphicsServer.GSNet.Charting.GSAnchorStyles)
        Me.VbChartWin1.Chart.ChartTitle.Background.Transparency = 100
        Me.VbChartWin1.Chart.ChartTitle.Location = New System.Drawing.Point(202, 4)
        Me.VbChartWin1.Chart.ChartTitle.Size = New System.Drawing.Size(198, 27)
        Me.VbChartWin1.Chart.ChartTitle.Text = ""
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.Font = New System.Drawing.Font("Arial", 32.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Grid.Anchor = CType(15, GraphicsServer.GSNet.Charting.GSAnchorStyles)
        Me.VbChartWin1.Chart.Grid.Axis3DX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Dynamic
        Me.VbChartWin1.Chart.Grid.Axis3DX.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLinesOn = True
        CType(Me.VbChartWin1.Chart.Grid.Axis3DX, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1.0R
        Me.VbChartWin1.Chart.Grid.Axis3DY.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.Axis3DY.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.Axis3DY.LabelFormatMask = "#0."
        CType(Me.VbChartWin1.Chart.Grid.Axis3DY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 5
        Me.VbChartWin1.Chart.Grid.Axis3DZ.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Dynamic
        Me.VbChartWin1.Chart.Grid.Axis3DZ.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.AxisAngular.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.AxisAngular.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineEndRadius = -1.0R
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineStartRadius = -1.0R
        Me.VbChartWin1.Chart.Grid.AxisAngular.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientStartColor = System.Drawing.Color.Transparent
        Me.VbChartWin1.Chart.Grid.AxisBackgroundEnabled = True
        Me.VbChartWin1.Chart.Grid.AxisFunnel.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisPie.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Dynamic
        Me.VbChartWin1.Chart.Grid.AxisPie.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.AxisRadar.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisRadial.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.AxisRadial.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadial.LineWidth = 2
        AxisX1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        CType(AxisX1, GraphicsServer.GSNet.Charting.Axis2DLinear).AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.AxisMinimum
        AxisX1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisX1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisX1.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisX1.GridLinesOn = True
        AxisX1.LineWidth = 2
        CType(AxisX1, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1.0R
        Me.VbChartWin1.Chart.Grid.AxisX = AxisX1
        AxisXPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Dynamic
        AxisXPrime1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisXPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisXPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisXPrime = AxisXPrime1
        AxisY1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        CType(AxisY1, GraphicsServer.GSNet.Charting.Axis2DLinear).AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.AxisMinimum
        AxisY1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisY1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisY1.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisY1.GridLinesOn = True
        AxisY1.LabelFormatMask = "#0."
        AxisY1.LineWidth = 2
        CType(AxisY1, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 5
        Me.VbChartWin1.Chart.Grid.AxisY = AxisY1
        AxisYPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        AxisYPrime1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisYPrime = AxisYPrime1
        Me.VbChartWin1.Chart.Grid.Background.Transparency = 100
        Me.VbChartWin1.Chart.Grid.Cage.Outline.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.IsVisible = False
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.IsVisible = False
        Me.VbChartWin1.Chart.Grid.Cage.WallThickness = 8
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.IsVisible = False
        Me.VbChartWin1.Chart.Grid.Location = New System.Drawing.Point(13, 4)
        Me.VbChartWin1.Chart.Grid.Size = New System.Drawing.Size(544, 341)
        Me.VbChartWin1.Chart.Grid.SurfaceChart.SideWallsFill.Color = System.Drawing.Color.PaleGoldenrod
        Me.VbChartWin1.Chart.Legend.Anchor = CType(8, GraphicsServer.GSNet.Charting.GSAnchorStyles)
        Me.VbChartWin1.Chart.Legend.AutoTextColor = False
        Me.VbChartWin1.Chart.Legend.Background.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Legend.Background.GradientStartColor = System.Drawing.Color.Transparent
        Me.VbChartWin1.Chart.Legend.Background.Transparency = 100
        Me.VbChartWin1.Chart.Legend.Border.SimpleColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Legend.Border.SimpleWidth = 2
        Me.VbChartWin1.Chart.Legend.BoxMode = GraphicsServer.GSNet.Charting.LegendBoxMode.ScaledForText
        Me.VbChartWin1.Chart.Legend.BoxSize = New System.Drawing.Size(10, 10)
        Me.VbChartWin1.Chart.Legend.Location = New System.Drawing.Point(520, 58)
        Me.VbChartWin1.Chart.Legend.Size = New System.Drawing.Size(99, 64)
        Me.VbChartWin1.Chart.Legend.TextFormat.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.VbChartWin1.Chart.Legend.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Legend.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.RunTimeProperties.ContextMenuItems = CType(0, GraphicsServer.GSNet.Charting.ContextMenuItem)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(71, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(157, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(230, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerLineThickness = 2.0!
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerOutlineEnabled = False
        Me.VbChartWin1.Chart.SeriesDefaults.PaletteType = CType(175, GraphicsServer.GSNet.Charting.PaletteType)
        Me.VbChartWin1.Chart.SeriesDefaults.SymbolsOn = True
        SeriesDrawing1.LinesOn = True
        SeriesDrawing1.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.DiagonalCenterOut
        SeriesDrawing1.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Rectangle
        SeriesDrawing1.PieLabelLineLength = 20
        SeriesDrawing1.SeriesName = "Series 1"
        SeriesDrawing1.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.VerticalRectangle
        SeriesDrawing1.SymbolsOn = True
        SeriesDrawing2.LinesOn = True
        SeriesDrawing2.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(57, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(26, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.DiagonalCenterOut
        SeriesDrawing2.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(19, Byte), Integer))
        SeriesDrawing2.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Rectangle
        SeriesDrawing2.SeriesName = "Series 2"
        SeriesDrawing2.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(57, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(26, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(19, Byte), Integer))
        SeriesDrawing2.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(38, Byte), Integer))
        SeriesDrawing2.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.VerticalEllipse
        SeriesDrawing2.SymbolsOn = True
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing1)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing2)
        Me.VbChartWin1.Chart.Size = New System.Drawing.Size(615, 363)
        Me.VbChartWin1.EnableDesignTimeDragResize = False
        Me.VbChartWin1.Location = New System.Drawing.Point(0, 0)
        Me.VbChartWin1.LockChartObjects = True
        Me.VbChartWin1.Name = "VbChartWin1"
        Me.VbChartWin1.Size = New System.Drawing.Size(615, 363)
        Me.VbChartWin1.TabIndex = 0
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(2, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(3, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(4, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(5, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(8, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(6, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(CType(7, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(2, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(3, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(4, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(5, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(8, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(6, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(CType(7, GraphicsServer.GSNet.SeriesData.SeriesComponent), Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.ReconcileDataAndRecalcForCodeGen()
        '
        'chkSetPoint
        '
        Me.chkSetPoint.AutoSize = True
        Me.chkSetPoint.Location = New System.Drawing.Point(16, 52)
        Me.chkSetPoint.Name = "chkSetPoint"
        Me.chkSetPoint.Size = New System.Drawing.Size(94, 17)
        Me.chkSetPoint.TabIndex = 1
        Me.chkSetPoint.Text = "Set point (rpm)"
        Me.chkSetPoint.UseVisualStyleBackColor = True
        '
        'chkPV
        '
        Me.chkPV.AutoSize = True
        Me.chkPV.Location = New System.Drawing.Point(15, 19)
        Me.chkPV.Name = "chkPV"
        Me.chkPV.Size = New System.Drawing.Size(66, 17)
        Me.chkPV.TabIndex = 2
        Me.chkPV.Text = "PV (rpm)"
        Me.chkPV.UseVisualStyleBackColor = True
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(632, 355)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(78, 27)
        Me.cmdHistorico.TabIndex = 16
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'cmdEscUser
        '
        Me.cmdEscUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEscUser.Location = New System.Drawing.Point(716, 289)
        Me.cmdEscUser.Name = "cmdEscUser"
        Me.cmdEscUser.Size = New System.Drawing.Size(78, 27)
        Me.cmdEscUser.TabIndex = 15
        Me.cmdEscUser.Text = "Prm"
        Me.cmdEscUser.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(716, 355)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 27)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "Sair"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.Location = New System.Drawing.Point(632, 322)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(78, 27)
        Me.cmdStop.TabIndex = 15
        Me.cmdStop.Text = "Parar"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(632, 289)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(78, 27)
        Me.cmdStart.TabIndex = 14
        Me.cmdStart.Text = "Iniciar"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'gbPontos
        '
        Me.gbPontos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPontos.Controls.Add(Me.txtPV)
        Me.gbPontos.Controls.Add(Me.txtSP)
        Me.gbPontos.Controls.Add(Me.chkSetPoint)
        Me.gbPontos.Controls.Add(Me.chkPV)
        Me.gbPontos.Location = New System.Drawing.Point(632, 12)
        Me.gbPontos.Name = "gbPontos"
        Me.gbPontos.Size = New System.Drawing.Size(162, 93)
        Me.gbPontos.TabIndex = 18
        Me.gbPontos.TabStop = False
        Me.gbPontos.Text = "Variáveis"
        '
        'txtPV
        '
        Me.txtPV.Location = New System.Drawing.Point(110, 16)
        Me.txtPV.Name = "txtPV"
        Me.txtPV.ReadOnly = True
        Me.txtPV.Size = New System.Drawing.Size(47, 20)
        Me.txtPV.TabIndex = 14
        '
        'txtSP
        '
        Me.txtSP.Location = New System.Drawing.Point(111, 52)
        Me.txtSP.Name = "txtSP"
        Me.txtSP.ReadOnly = True
        Me.txtSP.Size = New System.Drawing.Size(47, 20)
        Me.txtSP.TabIndex = 13
        '
        'tmrTrendPSM750A
        '
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.Enabled = False
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 366)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(615, 18)
        Me.HScrollBar1.TabIndex = 19
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomOut.Location = New System.Drawing.Point(716, 322)
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Size = New System.Drawing.Size(78, 27)
        Me.cmdZoomOut.TabIndex = 20
        Me.cmdZoomOut.Text = "Zoom Out"
        Me.cmdZoomOut.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'frmVBChartPSM750A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 385)
        Me.Controls.Add(Me.cmdZoomOut)
        Me.Controls.Add(Me.cmdEscUser)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.VbChartWin1)
        Me.Controls.Add(Me.gbPontos)
        Me.Name = "frmVBChartPSM750A"
        Me.Text = "TREND [PSM750A]"
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPontos.ResumeLayout(False)
        Me.gbPontos.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VbChartWin1 As GraphicsServer.GSNet.Charting.VBChartWin
    Friend WithEvents chkSetPoint As System.Windows.Forms.CheckBox
    Friend WithEvents chkPV As System.Windows.Forms.CheckBox
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents gbPontos As System.Windows.Forms.GroupBox
    Friend WithEvents txtPV As System.Windows.Forms.TextBox
    Friend WithEvents txtSP As System.Windows.Forms.TextBox
    Friend WithEvents tmrTrendPSM750A As System.Windows.Forms.Timer
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents cmdEscUser As System.Windows.Forms.Button
    Friend WithEvents cmdZoomOut As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
