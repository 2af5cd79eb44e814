<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI200_Chart_Teste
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
        Dim AxisX1 As GraphicsServer.GSNet.Charting.AxisX = New GraphicsServer.GSNet.Charting.AxisX
        Dim AxisXPrime1 As GraphicsServer.GSNet.Charting.AxisXPrime = New GraphicsServer.GSNet.Charting.AxisXPrime
        Dim AxisY1 As GraphicsServer.GSNet.Charting.AxisY = New GraphicsServer.GSNet.Charting.AxisY
        Dim AxisYPrime1 As GraphicsServer.GSNet.Charting.AxisYPrime = New GraphicsServer.GSNet.Charting.AxisYPrime
        Dim SeriesDrawing1 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing
        Dim SeriesDrawing2 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing
        Dim SeriesDrawing3 As GraphicsServer.GSNet.Charting.SeriesDrawing = New GraphicsServer.GSNet.Charting.SeriesDrawing
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.VbChartWin1 = New GraphicsServer.GSNet.Charting.VBChartWin
        Me.chkScroll = New System.Windows.Forms.CheckBox
        Me.optSegundos = New System.Windows.Forms.RadioButton
        Me.nUDSegundos = New System.Windows.Forms.NumericUpDown
        Me.cmdHistorico = New System.Windows.Forms.Button
        Me.chkShowScale = New System.Windows.Forms.CheckBox
        Me.optDias = New System.Windows.Forms.RadioButton
        Me.optHoras = New System.Windows.Forms.RadioButton
        Me.nUDDias = New System.Windows.Forms.NumericUpDown
        Me.nUDHoras = New System.Windows.Forms.NumericUpDown
        Me.cmdParar = New System.Windows.Forms.Button
        Me.cmdIniciar = New System.Windows.Forms.Button
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker
        Me.lblDuracao = New System.Windows.Forms.Label
        Me.optMinutos = New System.Windows.Forms.RadioButton
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker
        Me.nUDMinutos = New System.Windows.Forms.NumericUpDown
        Me.dgI200Chart = New System.Windows.Forms.DataGridView
        Me.colVar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDSegundos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgI200Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.Location = New System.Drawing.Point(2, 476)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(784, 18)
        Me.HScrollBar1.TabIndex = 15
        '
        'VbChartWin1
        '
        Me.VbChartWin1.AlternateContextMenu = Nothing
        Me.VbChartWin1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VbChartWin1.Chart.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Background.GradientEndColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Background.GradientStartColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Background.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.VerticalCenter
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        Me.VbChartWin1.Chart.ChartTitle.Anchor = GraphicsServer.GSNet.Charting.GSAnchorStyles.Top
        Me.VbChartWin1.Chart.ChartTitle.AutoSizeText = False
        Me.VbChartWin1.Chart.ChartTitle.Background.Transparency = 100
        Me.VbChartWin1.Chart.ChartTitle.Location = New System.Drawing.Point(287, 4)
        Me.VbChartWin1.Chart.ChartTitle.Size = New System.Drawing.Size(198, 40)
        Me.VbChartWin1.Chart.ChartTitle.Text = "Trend"
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.ChartTitle.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Grid.Anchor = CType((((GraphicsServer.GSNet.Charting.GSAnchorStyles.Left Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Top) _
                    Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Right) _
                    Or GraphicsServer.GSNet.Charting.GSAnchorStyles.Bottom), GraphicsServer.GSNet.Charting.GSAnchorStyles)
        Me.VbChartWin1.Chart.Grid.Axis3DX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.Axis3DX.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DX.GridLinesOn = True
        CType(Me.VbChartWin1.Chart.Grid.Axis3DX, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1
        Me.VbChartWin1.Chart.Grid.Axis3DY.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        Me.VbChartWin1.Chart.Grid.Axis3DY.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DY.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.Axis3DY.LabelFormatMask = "#0."
        CType(Me.VbChartWin1.Chart.Grid.Axis3DY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 5
        Me.VbChartWin1.Chart.Grid.Axis3DZ.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.Axis3DZ.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.Axis3DZ.GridLinesOn = True
        Me.VbChartWin1.Chart.Grid.AxisAngular.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        Me.VbChartWin1.Chart.Grid.AxisAngular.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineEndRadius = -1
        Me.VbChartWin1.Chart.Grid.AxisAngular.GridLineStartRadius = -1
        Me.VbChartWin1.Chart.Grid.AxisAngular.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisBackground.Color = System.Drawing.Color.Black
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientEndColor = System.Drawing.Color.White
        Me.VbChartWin1.Chart.Grid.AxisBackground.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisBackgroundEnabled = True
        Me.VbChartWin1.Chart.Grid.AxisFunnel.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisPie.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        Me.VbChartWin1.Chart.Grid.AxisPie.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        Me.VbChartWin1.Chart.Grid.AxisRadar.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadar.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisRadial.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        Me.VbChartWin1.Chart.Grid.AxisRadial.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.VbChartWin1.Chart.Grid.AxisRadial.LineWidth = 2
        AxisX1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        AxisX1.AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.Near
        AxisX1.Color = System.Drawing.Color.DarkCyan
        AxisX1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer))
        AxisX1.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisX1.GridLineProperties.Thickness = 0.1!
        AxisX1.GridLineProperties.Transparency = 40
        AxisX1.GridLinesOn = True
        AxisX1.LabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        AxisX1.LineWidth = 2
        CType(AxisX1, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickInterval = 1
        Me.VbChartWin1.Chart.Grid.AxisX = AxisX1
        AxisXPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.None
        AxisXPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        AxisXPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisXPrime = AxisXPrime1
        AxisY1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        AxisY1.AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.Near
        AxisY1.Color = System.Drawing.Color.DarkCyan
        AxisY1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(139, Byte), Integer))
        AxisY1.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        AxisY1.GridLineProperties.Thickness = 0.1!
        AxisY1.GridLineProperties.Transparency = 40
        AxisY1.GridLinesOn = True
        AxisY1.LabelFormatMask = "#0."
        AxisY1.LabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        AxisY1.LineWidth = 2
        CType(AxisY1, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 10
        Me.VbChartWin1.Chart.Grid.AxisY = AxisY1
        AxisYPrime1.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Full
        AxisYPrime1.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.GridLineProperties.Color = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        AxisYPrime1.LineWidth = 2
        Me.VbChartWin1.Chart.Grid.AxisYPrime = AxisYPrime1
        Me.VbChartWin1.Chart.Grid.Background.Transparency = 100
        Me.VbChartWin1.Chart.Grid.Cage.Outline.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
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
        Me.VbChartWin1.Chart.Grid.LimitLines.LimitLineMode = GraphicsServer.GSNet.Charting.LimitLineMode.Both
        Me.VbChartWin1.Chart.Grid.Location = New System.Drawing.Point(12, 2)
        Me.VbChartWin1.Chart.Grid.Size = New System.Drawing.Size(685, 465)
        Me.VbChartWin1.Chart.Grid.SurfaceChart.SideWallsFill.Color = System.Drawing.Color.PaleGoldenrod
        Me.VbChartWin1.Chart.Legend.Anchor = GraphicsServer.GSNet.Charting.GSAnchorStyles.Right
        Me.VbChartWin1.Chart.Legend.AutoTextColor = False
        Me.VbChartWin1.Chart.Legend.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Me.VbChartWin1.Chart.Legend.Background.GradientEndColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Legend.Background.GradientStartColor = System.Drawing.Color.Silver
        Me.VbChartWin1.Chart.Legend.Border.SimpleColor = System.Drawing.Color.Transparent
        Me.VbChartWin1.Chart.Legend.Border.SimpleTransparency = 1
        Me.VbChartWin1.Chart.Legend.BoxMode = GraphicsServer.GSNet.Charting.LegendBoxMode.Autoscale
        Me.VbChartWin1.Chart.Legend.BoxSize = New System.Drawing.Size(15, 10)
        Me.VbChartWin1.Chart.Legend.Location = New System.Drawing.Point(671, 59)
        Me.VbChartWin1.Chart.Legend.Size = New System.Drawing.Size(100, 248)
        Me.VbChartWin1.Chart.Legend.TextFormat.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.VbChartWin1.Chart.Legend.TextFormat.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Legend.TextFormat.VerticalAlignment = System.Drawing.StringAlignment.Center
        Me.VbChartWin1.Chart.Legend.TooltipText = "Legenda"
        Me.VbChartWin1.Chart.OleDBConnect.ConnectString = ""
        Me.VbChartWin1.Chart.OleDBConnect.SelectString = ""
        Me.VbChartWin1.Chart.RunTimeProperties.ContextMenuItems = GraphicsServer.GSNet.Charting.ContextMenuItem.None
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
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerLineThickness = 2.0!
        Me.VbChartWin1.Chart.SeriesDefaults.MarkerOutlineEnabled = False
        Me.VbChartWin1.Chart.SeriesDefaults.PaletteType = GraphicsServer.GSNet.Charting.PaletteType.PaletteF4
        SeriesDrawing1.LinesOn = True
        SeriesDrawing1.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        SeriesDrawing1.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerFill.Transparency = 100
        SeriesDrawing1.MarkerLabelProperties.Color = System.Drawing.Color.Red
        SeriesDrawing1.MarkerLabelsOn = True
        SeriesDrawing1.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.MarkerLine.Thickness = 2.0!
        SeriesDrawing1.MarkerOutlineEnabled = True
        SeriesDrawing1.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Symbol
        SeriesDrawing1.PieLabelLineLength = 20
        SeriesDrawing1.SeriesName = "EAI"
        SeriesDrawing1.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing1.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Star4
        SeriesDrawing1.SymbolsOn = True
        SeriesDrawing2.LinesOn = True
        SeriesDrawing2.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        SeriesDrawing2.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLabelProperties.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLabelsOn = True
        SeriesDrawing2.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.MarkerLine.Thickness = 2.0!
        SeriesDrawing2.MarkerOutlineEnabled = True
        SeriesDrawing2.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Symbol
        SeriesDrawing2.SeriesName = "Totalização"
        SeriesDrawing2.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing2.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Cross4
        SeriesDrawing3.LinesOn = True
        SeriesDrawing3.MarkerFill.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        SeriesDrawing3.MarkerFill.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerFill.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerLabelProperties.Color = System.Drawing.Color.Yellow
        SeriesDrawing3.MarkerLabelsOn = True
        SeriesDrawing3.MarkerLine.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.MarkerLine.Thickness = 2.0!
        SeriesDrawing3.MarkerType = GraphicsServer.GSNet.Charting.MarkerType.Symbol
        SeriesDrawing3.SeriesName = "Temp Ambiente"
        SeriesDrawing3.Symbol.Background.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.PatternBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Background.PatternForegroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.PatternColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        SeriesDrawing3.Symbol.Shape = GraphicsServer.GSNet.Charting.SymbolShape.Plus4
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing1)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing2)
        Me.VbChartWin1.Chart.SeriesDrawingList.Add(SeriesDrawing3)
        Me.VbChartWin1.Chart.Size = New System.Drawing.Size(784, 472)
        Me.VbChartWin1.Location = New System.Drawing.Point(2, 2)
        Me.VbChartWin1.LockChartObjects = True
        Me.VbChartWin1.Name = "VbChartWin1"
        Me.VbChartWin1.Size = New System.Drawing.Size(784, 472)
        Me.VbChartWin1.TabIndex = 14
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentX, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentZ, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentSize, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentXStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentYStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentLabel, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentWidth, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentHeight, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentX, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentZ, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentSize, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentXStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentYStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentLabel, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentWidth, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentHeight, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentX, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentZ, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentSize, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentXStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentYStart, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentLabel, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentWidth, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(2).GetSeries.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentHeight, Me.VbChartWin1.Chart.OleDBConnect.OleDBDataProvider, "@userData")
        Me.VbChartWin1.Chart.ReconcileDataAndRecalcForCodeGen()
        '
        'chkScroll
        '
        Me.chkScroll.AutoSize = True
        Me.chkScroll.Location = New System.Drawing.Point(325, 559)
        Me.chkScroll.Name = "chkScroll"
        Me.chkScroll.Size = New System.Drawing.Size(90, 17)
        Me.chkScroll.TabIndex = 89
        Me.chkScroll.Text = "Habilita Scroll"
        Me.chkScroll.UseVisualStyleBackColor = True
        '
        'optSegundos
        '
        Me.optSegundos.AutoSize = True
        Me.optSegundos.Checked = True
        Me.optSegundos.Location = New System.Drawing.Point(12, 509)
        Me.optSegundos.Name = "optSegundos"
        Me.optSegundos.Size = New System.Drawing.Size(73, 17)
        Me.optSegundos.TabIndex = 87
        Me.optSegundos.TabStop = True
        Me.optSegundos.Text = "Segundos"
        Me.optSegundos.UseVisualStyleBackColor = True
        '
        'nUDSegundos
        '
        Me.nUDSegundos.Location = New System.Drawing.Point(88, 508)
        Me.nUDSegundos.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUDSegundos.Name = "nUDSegundos"
        Me.nUDSegundos.Size = New System.Drawing.Size(67, 20)
        Me.nUDSegundos.TabIndex = 88
        Me.nUDSegundos.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Location = New System.Drawing.Point(752, 557)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 85
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'chkShowScale
        '
        Me.chkShowScale.AutoSize = True
        Me.chkShowScale.Location = New System.Drawing.Point(325, 536)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.Size = New System.Drawing.Size(96, 17)
        Me.chkShowScale.TabIndex = 86
        Me.chkShowScale.Text = "Mostrar Scalas"
        Me.chkShowScale.UseVisualStyleBackColor = True
        '
        'optDias
        '
        Me.optDias.AutoSize = True
        Me.optDias.Location = New System.Drawing.Point(161, 539)
        Me.optDias.Name = "optDias"
        Me.optDias.Size = New System.Drawing.Size(46, 17)
        Me.optDias.TabIndex = 81
        Me.optDias.Text = "Dias"
        Me.optDias.UseVisualStyleBackColor = True
        '
        'optHoras
        '
        Me.optHoras.AutoSize = True
        Me.optHoras.Location = New System.Drawing.Point(12, 534)
        Me.optHoras.Name = "optHoras"
        Me.optHoras.Size = New System.Drawing.Size(53, 17)
        Me.optHoras.TabIndex = 80
        Me.optHoras.Text = "Horas"
        Me.optHoras.UseVisualStyleBackColor = True
        '
        'nUDDias
        '
        Me.nUDDias.Location = New System.Drawing.Point(229, 537)
        Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.Size = New System.Drawing.Size(67, 20)
        Me.nUDDias.TabIndex = 84
        Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDHoras
        '
        Me.nUDHoras.Location = New System.Drawing.Point(88, 535)
        Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.Size = New System.Drawing.Size(67, 20)
        Me.nUDHoras.TabIndex = 83
        Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdParar
        '
        Me.cmdParar.Location = New System.Drawing.Point(684, 557)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 78
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Location = New System.Drawing.Point(616, 557)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 77
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataFinal.Location = New System.Drawing.Point(722, 506)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataFinal.TabIndex = 73
        '
        'dtpTimeFinal
        '
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.Location = New System.Drawing.Point(639, 506)
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.ShowUpDown = True
        Me.dtpTimeFinal.Size = New System.Drawing.Size(77, 20)
        Me.dtpTimeFinal.TabIndex = 74
        '
        'lblDuracao
        '
        Me.lblDuracao.AutoSize = True
        Me.lblDuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuracao.Location = New System.Drawing.Point(507, 510)
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
        Me.lblDuracao.TabIndex = 76
        Me.lblDuracao.Text = "Duração:"
        '
        'optMinutos
        '
        Me.optMinutos.AutoSize = True
        Me.optMinutos.Location = New System.Drawing.Point(161, 510)
        Me.optMinutos.Name = "optMinutos"
        Me.optMinutos.Size = New System.Drawing.Size(62, 17)
        Me.optMinutos.TabIndex = 79
        Me.optMinutos.Text = "Minutos"
        Me.optMinutos.UseVisualStyleBackColor = True
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(325, 507)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 71
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(572, 507)
        Me.MaskedTextBox1.Mask = "00:00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
        Me.MaskedTextBox1.TabIndex = 75
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.Location = New System.Drawing.Point(426, 507)
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.ShowUpDown = True
        Me.dtpTimeInicial.Size = New System.Drawing.Size(75, 20)
        Me.dtpTimeInicial.TabIndex = 72
        '
        'nUDMinutos
        '
        Me.nUDMinutos.Location = New System.Drawing.Point(229, 509)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.Size = New System.Drawing.Size(67, 20)
        Me.nUDMinutos.TabIndex = 82
        Me.nUDMinutos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'dgI200Chart
        '
        Me.dgI200Chart.AllowUserToAddRows = False
        Me.dgI200Chart.AllowUserToDeleteRows = False
        Me.dgI200Chart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgI200Chart.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colVar, Me.colValor})
        Me.dgI200Chart.Location = New System.Drawing.Point(792, 2)
        Me.dgI200Chart.Name = "dgI200Chart"
        Me.dgI200Chart.ReadOnly = True
        Me.dgI200Chart.Size = New System.Drawing.Size(151, 125)
        Me.dgI200Chart.TabIndex = 90
        '
        'colVar
        '
        Me.colVar.HeaderText = "Variável"
        Me.colVar.Name = "colVar"
        Me.colVar.ReadOnly = True
        '
        'colValor
        '
        Me.colValor.HeaderText = "Valor"
        Me.colValor.Name = "colValor"
        Me.colValor.ReadOnly = True
        '
        'frmI200_Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 614)
        Me.Controls.Add(Me.dgI200Chart)
        Me.Controls.Add(Me.chkScroll)
        Me.Controls.Add(Me.optSegundos)
        Me.Controls.Add(Me.nUDSegundos)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.chkShowScale)
        Me.Controls.Add(Me.optDias)
        Me.Controls.Add(Me.optHoras)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.dtpDataFinal)
        Me.Controls.Add(Me.dtpTimeFinal)
        Me.Controls.Add(Me.lblDuracao)
        Me.Controls.Add(Me.optMinutos)
        Me.Controls.Add(Me.dtpDataInicial)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.dtpTimeInicial)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.VbChartWin1)
        Me.Name = "frmI200_Chart"
        Me.Text = "I200 Chart"
        CType(Me.VbChartWin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDSegundos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgI200Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents VbChartWin1 As GraphicsServer.GSNet.Charting.VBChartWin
    Friend WithEvents chkScroll As System.Windows.Forms.CheckBox
    Friend WithEvents optSegundos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDSegundos As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDuracao As System.Windows.Forms.Label
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgI200Chart As System.Windows.Forms.DataGridView
    Friend WithEvents colVar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
