Partial Class frmVBChart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim AxisX2 As GraphicsServer.GSNet.Charting.AxisX = New GraphicsServer.GSNet.Charting.AxisX()
        Dim AxisXPrime1 As GraphicsServer.GSNet.Charting.AxisXPrime = New GraphicsServer.GSNet.Charting.AxisXPrime()
        Dim AxisY2 As GraphicsServer.GSNet.Charting.AxisY = New GraphicsServer.GSNet.Charting.AxisY()
        Dim AxisYPrime1 As GraphicsServer.GSNet.Charting.AxisYPrime = New GraphicsServer.GSNet.Charting.AxisYPrime()
        Dim SeriesDrawing1 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing2 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing3 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing4 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing5 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing6 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing7 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing8 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing9 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing10 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing10 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing11 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing11 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing12 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing12 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing13 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing13 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing14 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing14 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing15 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing15 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Dim SeriesDrawing16 As GraphicsServer.GSNet.Charting.SeriesDrawing
        SeriesDrawing16 = New GraphicsServer.GSNet.Charting.SeriesDrawing()
        Me.VbChartWin1 = New GraphicsServer.GSNet.Charting.VBChartWin()
        Me.tmrTrendDM310 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.tstTesteBind = New System.Windows.Forms.Button()
        Me.cmdEscUser = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.cmdZoomOut = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbSelectChannel = New System.Windows.Forms.GroupBox()
        Me.lblUnit_12 = New System.Windows.Forms.Label()
        Me.lblUnit_16 = New System.Windows.Forms.Label()
        Me.lblUnit_15 = New System.Windows.Forms.Label()
        Me.lblUnit_14 = New System.Windows.Forms.Label()
        Me.lblUnit_13 = New System.Windows.Forms.Label()
        Me.lblUnit_11 = New System.Windows.Forms.Label()
        Me.txtCanal_16 = New System.Windows.Forms.TextBox()
        Me.txtCanal_15 = New System.Windows.Forms.TextBox()
        Me.txtCanal_14 = New System.Windows.Forms.TextBox()
        Me.txtCanal_13 = New System.Windows.Forms.TextBox()
        Me.txtCanal_12 = New System.Windows.Forms.TextBox()
        Me.txtCanal_11 = New System.Windows.Forms.TextBox()
        Me.chkCanal_16 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_15 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_14 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_13 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_12 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_11 = New System.Windows.Forms.CheckBox()
        Me.lblUnit_4 = New System.Windows.Forms.Label()
        Me.lblUnit_10 = New System.Windows.Forms.Label()
        Me.lblUnit_9 = New System.Windows.Forms.Label()
        Me.lblUnit_8 = New System.Windows.Forms.Label()
        Me.lblUnit_7 = New System.Windows.Forms.Label()
        Me.lblUnit_6 = New System.Windows.Forms.Label()
        Me.lblUnit_5 = New System.Windows.Forms.Label()
        Me.lblUnit_3 = New System.Windows.Forms.Label()
        Me.lblUnit_2 = New System.Windows.Forms.Label()
        Me.lblUnit_1 = New System.Windows.Forms.Label()
        Me.txtCanal_10 = New System.Windows.Forms.TextBox()
        Me.txtCanal_9 = New System.Windows.Forms.TextBox()
        Me.txtCanal_8 = New System.Windows.Forms.TextBox()
        Me.txtCanal_7 = New System.Windows.Forms.TextBox()
        Me.txtCanal_6 = New System.Windows.Forms.TextBox()
        Me.txtCanal_5 = New System.Windows.Forms.TextBox()
        Me.txtCanal_4 = New System.Windows.Forms.TextBox()
        Me.txtCanal_3 = New System.Windows.Forms.TextBox()
        Me.txtCanal_2 = New System.Windows.Forms.TextBox()
        Me.txtCanal_1 = New System.Windows.Forms.TextBox()
        Me.chkCanal_10 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_9 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_8 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_7 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_6 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_5 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_4 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_3 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_2 = New System.Windows.Forms.CheckBox()
        Me.chkCanal_1 = New System.Windows.Forms.CheckBox()
        Me.gbTemAmb = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTempAmb = New System.Windows.Forms.TextBox()
        Me.chkTempAmb = New System.Windows.Forms.CheckBox()
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectChannel.SuspendLayout()
        Me.gbTemAmb.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbChartWin1
        '
        Me.VbChartWin1.AlternateContextMenu = Nothing
        Me.VbChartWin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.VbChartWin1.Chart.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Background.GradientEndColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Background.GradientStartColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Background.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        Me.VbChartWin1.Chart.ChartTitle.Anchor = GraphicsServer.GSNet.Charting.GSAnchorStyles.Top
        Me.VbChartWin1.Chart.ChartTitle.AutoSizeText = False
        Me.VbChartWin1.Chart.ChartTitle.Background.Transparency = CType(100, Short)
        Me.VbChartWin1.Chart.ChartTitle.Location = New System.Drawing.Point(250, 4)
        Me.VbChartWin1.Chart.ChartTitle.Size = New System.Drawing.Size(198, 40)
        Me.VbChartWin1.Chart.ChartTitle.Text = "Trend"
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Grid.Anchor = CType(((GraphicsServer.GSNet.Charting.GSAnchorStyles.Left Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Top) _
                    Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Right) _
                    Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Bottom, GraphicsServer.GSNet.Charting.GSAnchorStyles)
        Me.VbChartWin1.Chart.Grid.Axis3DX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.Axis3DX.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLinesOn = True
        CType(Me.VbChartWin1.Chart.Grid.Axis3DX, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1.0R
        Me.VbChartWin1.Chart.Grid.Axis3DY.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        Me.VbChartWin1.Chart.Grid.Axis3DY.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.Axis3DY.LabelFormatMask = "#0."
        CType(Me.VbChartWin1.Chart.Grid.Axis3DY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 5
        Me.VbChartWin1.Chart.Grid.Axis3DZ.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.Axis3DZ.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.AxisAngular.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        Me.VbChartWin1.Chart.Grid.AxisAngular.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineEndRadius = -1.0R
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineStartRadius = -1.0R
        Me.VbChartWin1.Chart.Grid.AxisAngular.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisBackground.Color = System.Drawing.Color.Black
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisBackgroundEnabled = True
        Me.VbChartWin1.Chart.Grid.AxisFunnel.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisPie.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.AxisPie.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        Me.VbChartWin1.Chart.Grid.AxisRadar.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisRadial.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        Me.VbChartWin1.Chart.Grid.AxisRadial.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadial.LineWidth = 2
        AxisX2.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        AxisX2.AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.Normal
        AxisX2.Color = System.Drawing.Color.DarkCyan
        AxisX2.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(CType(153, Byte), Integer), Byte), CType(CType(0, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer))
        AxisX2.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisX2.GridLineProperties.Thickness = 0.1!
        AxisX2.GridLineProperties.Transparency = CType(40, Short)
        AxisX2.GridLinesOn = True
        AxisX2.LabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        AxisX2.LineWidth = 2
        CType(AxisX2, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1.0R
        Me.VbChartWin1.Chart.Grid.AxisX = AxisX2
        AxisXPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        AxisXPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        AxisXPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisXPrime = AxisXPrime1
        AxisY2.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        AxisY2.AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.Normal
        AxisY2.Color = System.Drawing.Color.DarkCyan
        AxisY2.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(CType(153, Byte), Integer), Byte), CType(CType(0, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer))
        AxisY2.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisY2.GridLineProperties.Thickness = 0.1!
        AxisY2.GridLineProperties.Transparency = CType(40, Short)
        AxisY2.GridLinesOn = True
        AxisY2.LabelFormatMask = "#0."
        AxisY2.LabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        AxisY2.LineWidth = 2
        CType(AxisY2, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 10
        Me.VbChartWin1.Chart.Grid.AxisY = AxisY2
        AxisYPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Normal
        AxisYPrime1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisYPrime = AxisYPrime1
        Me.VbChartWin1.Chart.Grid.Background.Transparency = CType(100, Short)
        Me.VbChartWin1.Chart.Grid.Cage.Outline.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBack.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallBottom.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallFront.IsVisible = False
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallLeft.IsVisible = True
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallRight.IsVisible = False
        Me.VbChartWin1.Chart.Grid.Cage.WallThickness = 8
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.ExteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.InteriorBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Cage.WallTop.IsVisible = False
        Me.VbChartWin1.Chart.Grid.LimitLines.LimitLineMode = GraphicsServer.GSNet.Charting.LimitLineMode.LimitLineModeBoth
        Me.VbChartWin1.Chart.Grid.Location = New System.Drawing.Point(12, 2)
        Me.VbChartWin1.Chart.Grid.Size = New System.Drawing.Size(620, 496)
        Me.VbChartWin1.Chart.Grid.SurfaceChart.SideWallsFill.Color = System.Drawing.Color.PaleGoldenrod
        Me.VbChartWin1.Chart.Legend.Anchor = GraphicsServer.GSNet.Charting.GSAnchorStyles.Right
        Me.VbChartWin1.Chart.Legend.AutoTextColor = False
        Me.VbChartWin1.Chart.Legend.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        Me.VbChartWin1.Chart.Legend.Background.GradientEndColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Legend.Background.GradientStartColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Legend.Border.SimpleColor = System.Drawing.Color.Transparent
        Me.VbChartWin1.Chart.Legend.Border.SimpleTransparency = CType(1, Short)
        Me.VbChartWin1.Chart.Legend.BoxMode = GraphicsServer.GSNet.Charting.LegendBoxMode.ManualSize
        Me.VbChartWin1.Chart.Legend.BoxSize = New System.Drawing.Size(15, 10)
        Me.VbChartWin1.Chart.Legend.Location = New System.Drawing.Point(606, 74)
        Me.VbChartWin1.Chart.Legend.Size = New System.Drawing.Size(100, 248)
        Me.VbChartWin1.Chart.Legend.TextFormat.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.VbChartWin1.Chart.Legend.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Legend.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Legend.TooltipText = "Legenda"
        Me.VbChartWin1.Chart.OleDBConnect.ConnectString = ""
        Me.VbChartWin1.Chart.OleDBConnect.SelectString = ""
        Me.VbChartWin1.Chart.RunTimeProperties.ContextMenuItems = CType(0, GraphicsServer.GSNet.Charting.ContextMenuItem)
        Me.VbChartWin1.Chart.SeriesDefaults.LinesOn = True
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.OldLace)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer)))
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.LemonChiffon)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.LightGreen)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.Cyan)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.Azure)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerColorList.Add(System.Drawing.Color.Fuchsia)
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerLineThickness = 2!
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerOutlineEnabled = False
        Me.VbChartWin1.Chart.SeriesDefaults.PaletteType = GraphicsServer.GSNet.Charting.PaletteType.Palette11
        SeriesDrawing1.LinesOn = True
        SeriesDrawing1.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing1.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.Transparency = CType(100, Short)
        SeriesDrawing1.MarkerLabelProperties.Color = System.Drawing.Color.Red
        SeriesDrawing1.MarkerLabelsOn = True
        SeriesDrawing1.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerLine.Thickness = 2.0!
        SeriesDrawing1.MarkerOutlineEnabled = True
        SeriesDrawing1.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing1.PieLabelLineLength = 20
        SeriesDrawing1.SeriesName = "Series 1"
        SeriesDrawing1.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Square
        SeriesDrawing1.SymbolsOn = True
        SeriesDrawing2.LinesOn = True
        SeriesDrawing2.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing2.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLabelsOn = True
        SeriesDrawing2.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLine.Thickness = 2.0!
        SeriesDrawing2.MarkerOutlineEnabled = True
        SeriesDrawing2.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing2.SeriesName = "Series 2"
        SeriesDrawing2.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Star
        SeriesDrawing3.LinesOn = True
        SeriesDrawing3.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing3.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerLabelProperties.Color = System.Drawing.Color.Yellow
        SeriesDrawing3.MarkerLabelsOn = True
        SeriesDrawing3.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerLine.Thickness = 2.0!
        SeriesDrawing3.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing3.SeriesName = "Series 3"
        SeriesDrawing3.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Club
        SeriesDrawing4.LinesOn = True
        SeriesDrawing4.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing4.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerLabelsOn = True
        SeriesDrawing4.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.MarkerLine.Thickness = 2.0!
        SeriesDrawing4.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing4.SeriesName = "Series 4"
        SeriesDrawing4.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing4.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Triangle
        SeriesDrawing5.LinesOn = True
        SeriesDrawing5.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing5.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing5.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.MarkerLine.Thickness = 2.0!
        SeriesDrawing5.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing5.SeriesName = "Series 5"
        SeriesDrawing5.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing5.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing5.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing6.LinesOn = True
        SeriesDrawing6.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing6.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(75, Byte), Integer))
        SeriesDrawing6.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.MarkerLine.Thickness = 2.0!
        SeriesDrawing6.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing6.SeriesName = "Series 6"
        SeriesDrawing6.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing6.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(75, Byte), Integer))
        SeriesDrawing6.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing7.LinesOn = True
        SeriesDrawing7.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing7.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer))
        SeriesDrawing7.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing7.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer))
        SeriesDrawing7.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.MarkerLine.Thickness = 2.0!
        SeriesDrawing7.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing7.SeriesName = "Series 7"
        SeriesDrawing7.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing7.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer))
        SeriesDrawing7.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing7.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer))
        SeriesDrawing7.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.LinesOn = True
        SeriesDrawing8.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing8.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(70, Byte), Integer))
        SeriesDrawing8.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing8.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(50, Byte), Integer))
        SeriesDrawing8.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.MarkerLine.Thickness = 2.0!
        SeriesDrawing8.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing8.SeriesName = "Series 8"
        SeriesDrawing8.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing8.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(70, Byte), Integer))
        SeriesDrawing8.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing8.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(50, Byte), Integer))
        SeriesDrawing8.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing9.LinesOn = True
        SeriesDrawing9.MarkerFill.Color = System.Drawing.Color.OldLace
        SeriesDrawing9.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing9.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(161, Byte), Integer))
        SeriesDrawing9.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing9.MarkerFill.PatternBackgroundColor = System.Drawing.Color.OldLace
        SeriesDrawing9.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(115, Byte), Integer))
        SeriesDrawing9.MarkerLabelProperties.Color = System.Drawing.Color.OldLace
        SeriesDrawing9.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(230, Byte), Integer))
        SeriesDrawing9.MarkerLine.Thickness = 2.0!
        SeriesDrawing9.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing9.SeriesName = "Series 9"
        SeriesDrawing9.Symbol.Background.Color = System.Drawing.Color.OldLace
        SeriesDrawing9.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing9.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(161, Byte), Integer))
        SeriesDrawing9.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.OldLace
        SeriesDrawing9.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(123, Byte), Integer), CType(CType(115, Byte), Integer))
        SeriesDrawing9.Symbol.PatternColor = System.Drawing.Color.OldLace
        SeriesDrawing10.LinesOn = True
        SeriesDrawing10.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing10.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(75, Byte), Integer))
        SeriesDrawing10.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.MarkerLine.Thickness = 2.0!
        SeriesDrawing10.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Solid
        SeriesDrawing10.SeriesName = "Series 10"
        SeriesDrawing10.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing10.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(75, Byte), Integer))
        SeriesDrawing10.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        SeriesDrawing11.LinesOn = True
        SeriesDrawing11.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing11.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing11.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.MarkerLine.Thickness = 2.0!
        SeriesDrawing11.SeriesName = "Series 11"
        SeriesDrawing11.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing11.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing11.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing12.LinesOn = True
        SeriesDrawing12.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing12.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing12.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.MarkerLine.Thickness = 2.0!
        SeriesDrawing12.SeriesName = "Series 12"
        SeriesDrawing12.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing12.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing12.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer))
        SeriesDrawing13.LinesOn = True
        SeriesDrawing13.MarkerFill.Color = System.Drawing.Color.LemonChiffon
        SeriesDrawing13.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing13.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(143, Byte), Integer))
        SeriesDrawing13.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing13.MarkerFill.PatternBackgroundColor = System.Drawing.Color.LemonChiffon
        SeriesDrawing13.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(103, Byte), Integer))
        SeriesDrawing13.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        SeriesDrawing13.MarkerLine.Thickness = 2.0!
        SeriesDrawing13.SeriesName = "Series 13"
        SeriesDrawing13.Symbol.Background.Color = System.Drawing.Color.LemonChiffon
        SeriesDrawing13.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing13.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(143, Byte), Integer))
        SeriesDrawing13.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.LemonChiffon
        SeriesDrawing13.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(103, Byte), Integer))
        SeriesDrawing13.Symbol.PatternColor = System.Drawing.Color.LemonChiffon
        SeriesDrawing14.LinesOn = True
        SeriesDrawing14.MarkerFill.Color = System.Drawing.Color.LightGreen
        SeriesDrawing14.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(216, Byte), Integer))
        SeriesDrawing14.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing14.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing14.MarkerFill.PatternBackgroundColor = System.Drawing.Color.LightGreen
        SeriesDrawing14.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(72, Byte), Integer))
        SeriesDrawing14.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(144, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(144, Byte), Integer))
        SeriesDrawing14.MarkerLine.Thickness = 2.0!
        SeriesDrawing14.SeriesName = "Series 14"
        SeriesDrawing14.Symbol.Background.Color = System.Drawing.Color.LightGreen
        SeriesDrawing14.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(216, Byte), Integer))
        SeriesDrawing14.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(100, Byte), Integer))
        SeriesDrawing14.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.LightGreen
        SeriesDrawing14.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(72, Byte), Integer))
        SeriesDrawing14.Symbol.PatternColor = System.Drawing.Color.LightGreen
        SeriesDrawing15.LinesOn = True
        SeriesDrawing15.MarkerFill.Color = System.Drawing.Color.Cyan
        SeriesDrawing15.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing15.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing15.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing15.MarkerFill.PatternBackgroundColor = System.Drawing.Color.Cyan
        SeriesDrawing15.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing15.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing15.MarkerLine.Thickness = 2.0!
        SeriesDrawing15.SeriesName = "Series 15"
        SeriesDrawing15.Symbol.Background.Color = System.Drawing.Color.Cyan
        SeriesDrawing15.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing15.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing15.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.Cyan
        SeriesDrawing15.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing15.Symbol.PatternColor = System.Drawing.Color.Cyan
        SeriesDrawing16.LinesOn = True
        SeriesDrawing16.MarkerFill.Color = System.Drawing.Color.Azure
        SeriesDrawing16.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing16.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing16.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Vertical
        SeriesDrawing16.MarkerFill.PatternBackgroundColor = System.Drawing.Color.Azure
        SeriesDrawing16.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing16.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing16.MarkerLine.Thickness = 2.0!
        SeriesDrawing16.SeriesName = "Series 16"
        SeriesDrawing16.Symbol.Background.Color = System.Drawing.Color.Azure
        SeriesDrawing16.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing16.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(255, Byte), Integer))
        SeriesDrawing16.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.Azure
        SeriesDrawing16.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        SeriesDrawing16.Symbol.PatternColor = System.Drawing.Color.Azure
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing1)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing2)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing3)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing4)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing5)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing6)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing7)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing8)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing9)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing10)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing11)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing12)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing13)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing14)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing15)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing16)
        Me.VbChartWin1.Chart.Size = New System.Drawing.Size(719, 526)
        Me.VbChartWin1.Location = New System.Drawing.Point(-3, -4)
        Me.VbChartWin1.LockChartObjects = True
        Me.VbChartWin1.Name = "VbChartWin1"
        Me.VbChartWin1.Size = New System.Drawing.Size(719, 526)
        Me.VbChartWin1.TabIndex = 0
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(3).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(4).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(5).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(6).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(7).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(8).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(9).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(10).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(11).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(12).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(13).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(14).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.X_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Y_PrimeValues, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Z_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Radius_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Bubble_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.Rotation_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.VertAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(15).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.HorizAngle_Values, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.ReconcileDataAndRecalcForCodeGen()
        '
        'tmrTrendDM310
        '
        Me.tmrTrendDM310.Interval = 500
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(728, 513)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(78, 27)
        Me.cmdHistorico.TabIndex = 11
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'tstTesteBind
        '
        Me.tstTesteBind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tstTesteBind.Location = New System.Drawing.Point(728, 533)
        Me.tstTesteBind.Name = "tstTesteBind"
        Me.tstTesteBind.Size = New System.Drawing.Size(52, 20)
        Me.tstTesteBind.TabIndex = 17
        Me.tstTesteBind.Text = "Teste"
        Me.tstTesteBind.UseVisualStyleBackColor = True
        Me.tstTesteBind.Visible = False
        '
        'cmdEscUser
        '
        Me.cmdEscUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEscUser.Location = New System.Drawing.Point(812, 450)
        Me.cmdEscUser.Name = "cmdEscUser"
        Me.cmdEscUser.Size = New System.Drawing.Size(78, 27)
        Me.cmdEscUser.TabIndex = 12
        Me.cmdEscUser.Text = "Prm"
        Me.cmdEscUser.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(812, 513)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 27)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "Sair"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStop.Location = New System.Drawing.Point(728, 480)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(78, 27)
        Me.cmdStop.TabIndex = 10
        Me.cmdStop.Text = "Parar"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(728, 450)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(78, 27)
        Me.cmdStart.TabIndex = 9
        Me.cmdStart.Text = "Iniciar"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 521)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(716, 18)
        Me.HScrollBar1.TabIndex = 13
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZoomOut.Location = New System.Drawing.Point(812, 480)
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Size = New System.Drawing.Size(78, 27)
        Me.cmdZoomOut.TabIndex = 18
        Me.cmdZoomOut.Text = "Zoom Out"
        Me.cmdZoomOut.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'gbSelectChannel
        '
        Me.gbSelectChannel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_12)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_16)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_15)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_14)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_13)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_11)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_4)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_10)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_9)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_8)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_7)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_6)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_5)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_3)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_2)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_1)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_1)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_1)
        Me.gbSelectChannel.Location = New System.Drawing.Point(722, 5)
        Me.gbSelectChannel.Name = "gbSelectChannel"
        Me.gbSelectChannel.Size = New System.Drawing.Size(178, 386)
        Me.gbSelectChannel.TabIndex = 7
        Me.gbSelectChannel.TabStop = False
        Me.gbSelectChannel.Text = "Seleciona Canais"
        '
        'lblUnit_12
        '
        Me.lblUnit_12.AutoSize = True
        Me.lblUnit_12.Location = New System.Drawing.Point(145, 274)
        Me.lblUnit_12.Name = "lblUnit_12"
        Me.lblUnit_12.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_12.TabIndex = 42
        Me.lblUnit_12.Text = "Un"
        '
        'lblUnit_16
        '
        Me.lblUnit_16.AutoSize = True
        Me.lblUnit_16.Location = New System.Drawing.Point(145, 366)
        Me.lblUnit_16.Name = "lblUnit_16"
        Me.lblUnit_16.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_16.TabIndex = 46
        Me.lblUnit_16.Text = "Un"
        '
        'lblUnit_15
        '
        Me.lblUnit_15.AutoSize = True
        Me.lblUnit_15.Location = New System.Drawing.Point(145, 343)
        Me.lblUnit_15.Name = "lblUnit_15"
        Me.lblUnit_15.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_15.TabIndex = 45
        Me.lblUnit_15.Text = "Un"
        '
        'lblUnit_14
        '
        Me.lblUnit_14.AutoSize = True
        Me.lblUnit_14.Location = New System.Drawing.Point(145, 319)
        Me.lblUnit_14.Name = "lblUnit_14"
        Me.lblUnit_14.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_14.TabIndex = 44
        Me.lblUnit_14.Text = "Un"
        '
        'lblUnit_13
        '
        Me.lblUnit_13.AutoSize = True
        Me.lblUnit_13.Location = New System.Drawing.Point(145, 297)
        Me.lblUnit_13.Name = "lblUnit_13"
        Me.lblUnit_13.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_13.TabIndex = 43
        Me.lblUnit_13.Text = "Un"
        '
        'lblUnit_11
        '
        Me.lblUnit_11.AutoSize = True
        Me.lblUnit_11.Location = New System.Drawing.Point(145, 251)
        Me.lblUnit_11.Name = "lblUnit_11"
        Me.lblUnit_11.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_11.TabIndex = 41
        Me.lblUnit_11.Text = "Un"
        '
        'txtCanal_16
        '
        Me.txtCanal_16.Location = New System.Drawing.Point(90, 363)
        Me.txtCanal_16.Name = "txtCanal_16"
        Me.txtCanal_16.ReadOnly = True
        Me.txtCanal_16.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_16.TabIndex = 40
        '
        'txtCanal_15
        '
        Me.txtCanal_15.Location = New System.Drawing.Point(90, 340)
        Me.txtCanal_15.Name = "txtCanal_15"
        Me.txtCanal_15.ReadOnly = True
        Me.txtCanal_15.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_15.TabIndex = 39
        '
        'txtCanal_14
        '
        Me.txtCanal_14.Location = New System.Drawing.Point(90, 316)
        Me.txtCanal_14.Name = "txtCanal_14"
        Me.txtCanal_14.ReadOnly = True
        Me.txtCanal_14.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_14.TabIndex = 38
        '
        'txtCanal_13
        '
        Me.txtCanal_13.Location = New System.Drawing.Point(90, 294)
        Me.txtCanal_13.Name = "txtCanal_13"
        Me.txtCanal_13.ReadOnly = True
        Me.txtCanal_13.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_13.TabIndex = 37
        '
        'txtCanal_12
        '
        Me.txtCanal_12.Location = New System.Drawing.Point(90, 271)
        Me.txtCanal_12.Name = "txtCanal_12"
        Me.txtCanal_12.ReadOnly = True
        Me.txtCanal_12.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_12.TabIndex = 36
        '
        'txtCanal_11
        '
        Me.txtCanal_11.Location = New System.Drawing.Point(90, 248)
        Me.txtCanal_11.Name = "txtCanal_11"
        Me.txtCanal_11.ReadOnly = True
        Me.txtCanal_11.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_11.TabIndex = 35
        '
        'chkCanal_16
        '
        Me.chkCanal_16.AutoSize = True
        Me.chkCanal_16.Location = New System.Drawing.Point(6, 366)
        Me.chkCanal_16.Name = "chkCanal_16"
        Me.chkCanal_16.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_16.TabIndex = 34
        Me.chkCanal_16.Text = "Canal 16"
        Me.chkCanal_16.UseVisualStyleBackColor = True
        '
        'chkCanal_15
        '
        Me.chkCanal_15.AutoSize = True
        Me.chkCanal_15.Location = New System.Drawing.Point(6, 343)
        Me.chkCanal_15.Name = "chkCanal_15"
        Me.chkCanal_15.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_15.TabIndex = 33
        Me.chkCanal_15.Text = "Canal 15"
        Me.chkCanal_15.UseVisualStyleBackColor = True
        '
        'chkCanal_14
        '
        Me.chkCanal_14.AutoSize = True
        Me.chkCanal_14.Location = New System.Drawing.Point(6, 320)
        Me.chkCanal_14.Name = "chkCanal_14"
        Me.chkCanal_14.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_14.TabIndex = 32
        Me.chkCanal_14.Text = "Canal 14"
        Me.chkCanal_14.UseVisualStyleBackColor = True
        '
        'chkCanal_13
        '
        Me.chkCanal_13.AutoSize = True
        Me.chkCanal_13.Location = New System.Drawing.Point(6, 297)
        Me.chkCanal_13.Name = "chkCanal_13"
        Me.chkCanal_13.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_13.TabIndex = 31
        Me.chkCanal_13.Text = "Canal 13"
        Me.chkCanal_13.UseVisualStyleBackColor = True
        '
        'chkCanal_12
        '
        Me.chkCanal_12.AutoSize = True
        Me.chkCanal_12.Location = New System.Drawing.Point(6, 274)
        Me.chkCanal_12.Name = "chkCanal_12"
        Me.chkCanal_12.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_12.TabIndex = 30
        Me.chkCanal_12.Text = "Canal 12"
        Me.chkCanal_12.UseVisualStyleBackColor = True
        '
        'chkCanal_11
        '
        Me.chkCanal_11.AutoSize = True
        Me.chkCanal_11.Location = New System.Drawing.Point(6, 251)
        Me.chkCanal_11.Name = "chkCanal_11"
        Me.chkCanal_11.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_11.TabIndex = 29
        Me.chkCanal_11.Text = "Canal 11"
        Me.chkCanal_11.UseVisualStyleBackColor = True
        '
        'lblUnit_4
        '
        Me.lblUnit_4.AutoSize = True
        Me.lblUnit_4.Location = New System.Drawing.Point(145, 88)
        Me.lblUnit_4.Name = "lblUnit_4"
        Me.lblUnit_4.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_4.TabIndex = 23
        Me.lblUnit_4.Text = "Un"
        '
        'lblUnit_10
        '
        Me.lblUnit_10.AutoSize = True
        Me.lblUnit_10.Location = New System.Drawing.Point(143, 227)
        Me.lblUnit_10.Name = "lblUnit_10"
        Me.lblUnit_10.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_10.TabIndex = 28
        Me.lblUnit_10.Text = "Un"
        '
        'lblUnit_9
        '
        Me.lblUnit_9.AutoSize = True
        Me.lblUnit_9.Location = New System.Drawing.Point(145, 203)
        Me.lblUnit_9.Name = "lblUnit_9"
        Me.lblUnit_9.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_9.TabIndex = 27
        Me.lblUnit_9.Text = "Un"
        '
        'lblUnit_8
        '
        Me.lblUnit_8.AutoSize = True
        Me.lblUnit_8.Location = New System.Drawing.Point(145, 180)
        Me.lblUnit_8.Name = "lblUnit_8"
        Me.lblUnit_8.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_8.TabIndex = 26
        Me.lblUnit_8.Text = "Un"
        '
        'lblUnit_7
        '
        Me.lblUnit_7.AutoSize = True
        Me.lblUnit_7.Location = New System.Drawing.Point(145, 157)
        Me.lblUnit_7.Name = "lblUnit_7"
        Me.lblUnit_7.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_7.TabIndex = 25
        Me.lblUnit_7.Text = "Un"
        '
        'lblUnit_6
        '
        Me.lblUnit_6.AutoSize = True
        Me.lblUnit_6.Location = New System.Drawing.Point(145, 133)
        Me.lblUnit_6.Name = "lblUnit_6"
        Me.lblUnit_6.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_6.TabIndex = 24
        Me.lblUnit_6.Text = "Un"
        '
        'lblUnit_5
        '
        Me.lblUnit_5.AutoSize = True
        Me.lblUnit_5.Location = New System.Drawing.Point(145, 111)
        Me.lblUnit_5.Name = "lblUnit_5"
        Me.lblUnit_5.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_5.TabIndex = 23
        Me.lblUnit_5.Text = "Un"
        '
        'lblUnit_3
        '
        Me.lblUnit_3.AutoSize = True
        Me.lblUnit_3.Location = New System.Drawing.Point(145, 65)
        Me.lblUnit_3.Name = "lblUnit_3"
        Me.lblUnit_3.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_3.TabIndex = 22
        Me.lblUnit_3.Text = "Un"
        '
        'lblUnit_2
        '
        Me.lblUnit_2.AutoSize = True
        Me.lblUnit_2.Location = New System.Drawing.Point(143, 39)
        Me.lblUnit_2.Name = "lblUnit_2"
        Me.lblUnit_2.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_2.TabIndex = 21
        Me.lblUnit_2.Text = "Un"
        '
        'lblUnit_1
        '
        Me.lblUnit_1.AutoSize = True
        Me.lblUnit_1.Location = New System.Drawing.Point(143, 16)
        Me.lblUnit_1.Name = "lblUnit_1"
        Me.lblUnit_1.Size = New System.Drawing.Size(21, 13)
        Me.lblUnit_1.TabIndex = 20
        Me.lblUnit_1.Text = "Un"
        '
        'txtCanal_10
        '
        Me.txtCanal_10.Location = New System.Drawing.Point(90, 224)
        Me.txtCanal_10.Name = "txtCanal_10"
        Me.txtCanal_10.ReadOnly = True
        Me.txtCanal_10.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_10.TabIndex = 0
        '
        'txtCanal_9
        '
        Me.txtCanal_9.Location = New System.Drawing.Point(90, 200)
        Me.txtCanal_9.Name = "txtCanal_9"
        Me.txtCanal_9.ReadOnly = True
        Me.txtCanal_9.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_9.TabIndex = 19
        '
        'txtCanal_8
        '
        Me.txtCanal_8.Location = New System.Drawing.Point(90, 177)
        Me.txtCanal_8.Name = "txtCanal_8"
        Me.txtCanal_8.ReadOnly = True
        Me.txtCanal_8.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_8.TabIndex = 18
        '
        'txtCanal_7
        '
        Me.txtCanal_7.Location = New System.Drawing.Point(90, 154)
        Me.txtCanal_7.Name = "txtCanal_7"
        Me.txtCanal_7.ReadOnly = True
        Me.txtCanal_7.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_7.TabIndex = 17
        '
        'txtCanal_6
        '
        Me.txtCanal_6.Location = New System.Drawing.Point(90, 130)
        Me.txtCanal_6.Name = "txtCanal_6"
        Me.txtCanal_6.ReadOnly = True
        Me.txtCanal_6.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_6.TabIndex = 16
        '
        'txtCanal_5
        '
        Me.txtCanal_5.Location = New System.Drawing.Point(90, 108)
        Me.txtCanal_5.Name = "txtCanal_5"
        Me.txtCanal_5.ReadOnly = True
        Me.txtCanal_5.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_5.TabIndex = 15
        '
        'txtCanal_4
        '
        Me.txtCanal_4.Location = New System.Drawing.Point(90, 85)
        Me.txtCanal_4.Name = "txtCanal_4"
        Me.txtCanal_4.ReadOnly = True
        Me.txtCanal_4.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_4.TabIndex = 14
        '
        'txtCanal_3
        '
        Me.txtCanal_3.Location = New System.Drawing.Point(90, 62)
        Me.txtCanal_3.Name = "txtCanal_3"
        Me.txtCanal_3.ReadOnly = True
        Me.txtCanal_3.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_3.TabIndex = 13
        '
        'txtCanal_2
        '
        Me.txtCanal_2.Location = New System.Drawing.Point(90, 39)
        Me.txtCanal_2.Name = "txtCanal_2"
        Me.txtCanal_2.ReadOnly = True
        Me.txtCanal_2.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_2.TabIndex = 12
        '
        'txtCanal_1
        '
        Me.txtCanal_1.Location = New System.Drawing.Point(90, 16)
        Me.txtCanal_1.Name = "txtCanal_1"
        Me.txtCanal_1.ReadOnly = True
        Me.txtCanal_1.Size = New System.Drawing.Size(47, 20)
        Me.txtCanal_1.TabIndex = 11
        '
        'chkCanal_10
        '
        Me.chkCanal_10.AutoSize = True
        Me.chkCanal_10.Location = New System.Drawing.Point(6, 226)
        Me.chkCanal_10.Name = "chkCanal_10"
        Me.chkCanal_10.Size = New System.Drawing.Size(68, 17)
        Me.chkCanal_10.TabIndex = 10
        Me.chkCanal_10.Text = "Canal 10"
        Me.chkCanal_10.UseVisualStyleBackColor = True
        '
        'chkCanal_9
        '
        Me.chkCanal_9.AutoSize = True
        Me.chkCanal_9.Location = New System.Drawing.Point(6, 203)
        Me.chkCanal_9.Name = "chkCanal_9"
        Me.chkCanal_9.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_9.TabIndex = 9
        Me.chkCanal_9.Text = "Canal 9"
        Me.chkCanal_9.UseVisualStyleBackColor = True
        '
        'chkCanal_8
        '
        Me.chkCanal_8.AutoSize = True
        Me.chkCanal_8.Location = New System.Drawing.Point(6, 180)
        Me.chkCanal_8.Name = "chkCanal_8"
        Me.chkCanal_8.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_8.TabIndex = 8
        Me.chkCanal_8.Text = "Canal 8"
        Me.chkCanal_8.UseVisualStyleBackColor = True
        '
        'chkCanal_7
        '
        Me.chkCanal_7.AutoSize = True
        Me.chkCanal_7.Location = New System.Drawing.Point(6, 157)
        Me.chkCanal_7.Name = "chkCanal_7"
        Me.chkCanal_7.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_7.TabIndex = 7
        Me.chkCanal_7.Text = "Canal 7"
        Me.chkCanal_7.UseVisualStyleBackColor = True
        '
        'chkCanal_6
        '
        Me.chkCanal_6.AutoSize = True
        Me.chkCanal_6.Location = New System.Drawing.Point(6, 134)
        Me.chkCanal_6.Name = "chkCanal_6"
        Me.chkCanal_6.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_6.TabIndex = 6
        Me.chkCanal_6.Text = "Canal 6"
        Me.chkCanal_6.UseVisualStyleBackColor = True
        '
        'chkCanal_5
        '
        Me.chkCanal_5.AutoSize = True
        Me.chkCanal_5.Location = New System.Drawing.Point(6, 111)
        Me.chkCanal_5.Name = "chkCanal_5"
        Me.chkCanal_5.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_5.TabIndex = 5
        Me.chkCanal_5.Text = "Canal 5"
        Me.chkCanal_5.UseVisualStyleBackColor = True
        '
        'chkCanal_4
        '
        Me.chkCanal_4.AutoSize = True
        Me.chkCanal_4.Location = New System.Drawing.Point(6, 88)
        Me.chkCanal_4.Name = "chkCanal_4"
        Me.chkCanal_4.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_4.TabIndex = 4
        Me.chkCanal_4.Text = "Canal 4"
        Me.chkCanal_4.UseVisualStyleBackColor = True
        '
        'chkCanal_3
        '
        Me.chkCanal_3.AutoSize = True
        Me.chkCanal_3.Location = New System.Drawing.Point(6, 65)
        Me.chkCanal_3.Name = "chkCanal_3"
        Me.chkCanal_3.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_3.TabIndex = 3
        Me.chkCanal_3.Text = "Canal 3"
        Me.chkCanal_3.UseVisualStyleBackColor = True
        '
        'chkCanal_2
        '
        Me.chkCanal_2.AutoSize = True
        Me.chkCanal_2.Location = New System.Drawing.Point(6, 42)
        Me.chkCanal_2.Name = "chkCanal_2"
        Me.chkCanal_2.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_2.TabIndex = 2
        Me.chkCanal_2.Text = "Canal 2"
        Me.chkCanal_2.UseVisualStyleBackColor = True
        '
        'chkCanal_1
        '
        Me.chkCanal_1.AutoSize = True
        Me.chkCanal_1.Location = New System.Drawing.Point(6, 19)
        Me.chkCanal_1.Name = "chkCanal_1"
        Me.chkCanal_1.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal_1.TabIndex = 1
        Me.chkCanal_1.Text = "Canal 1"
        Me.chkCanal_1.UseVisualStyleBackColor = True
        '
        'gbTemAmb
        '
        Me.gbTemAmb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTemAmb.Controls.Add(Me.Label1)
        Me.gbTemAmb.Controls.Add(Me.txtTempAmb)
        Me.gbTemAmb.Controls.Add(Me.chkTempAmb)
        Me.gbTemAmb.Location = New System.Drawing.Point(722, 396)
        Me.gbTemAmb.Name = "gbTemAmb"
        Me.gbTemAmb.Size = New System.Drawing.Size(178, 48)
        Me.gbTemAmb.TabIndex = 19
        Me.gbTemAmb.TabStop = False
        Me.gbTemAmb.Text = "Temp Ambiente"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(143, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "ºC"
        '
        'txtTempAmb
        '
        Me.txtTempAmb.Location = New System.Drawing.Point(90, 19)
        Me.txtTempAmb.Name = "txtTempAmb"
        Me.txtTempAmb.ReadOnly = True
        Me.txtTempAmb.Size = New System.Drawing.Size(47, 20)
        Me.txtTempAmb.TabIndex = 22
        '
        'chkTempAmb
        '
        Me.chkTempAmb.AutoSize = True
        Me.chkTempAmb.Location = New System.Drawing.Point(6, 22)
        Me.chkTempAmb.Name = "chkTempAmb"
        Me.chkTempAmb.Size = New System.Drawing.Size(53, 17)
        Me.chkTempAmb.TabIndex = 21
        Me.chkTempAmb.Text = "Temp"
        Me.chkTempAmb.UseVisualStyleBackColor = True
        '
        'frmVBChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 543)
        Me.Controls.Add(Me.gbTemAmb)
        Me.Controls.Add(Me.cmdZoomOut)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.tstTesteBind)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.gbSelectChannel)
        Me.Controls.Add(Me.cmdEscUser)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.VbChartWin1)
        Me.Name = "frmVBChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectChannel.ResumeLayout(False)
        Me.gbSelectChannel.PerformLayout()
        Me.gbTemAmb.ResumeLayout(False)
        Me.gbTemAmb.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
