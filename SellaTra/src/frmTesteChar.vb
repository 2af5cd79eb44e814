Imports Nevron.Chart


Public Class frmTesteChar

    Private Sub frmTesteChar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cast throws if the control's first chart is not a cartesian chart.
        Dim lChart As NCartesianChart = CType(NChartControl1.Charts(0), NCartesianChart)

        Dim lSerie As NLineSeries = CType(lChart.Series.Add(SeriesType.Line), NLineSeries)
        Dim oTable As New DataTable("Table")
        oTable.Columns.Add("ValueY1", GetType(Double))
        oTable.Columns.Add("DateTime", GetType(DateTime))

        For I As Integer = 1 To 5
            ' Waits one second per row so each timestamp differs. The labels show seconds, so
            ' closer times would share a label. This blocks the UI thread for about five seconds
            ' before the form appears.
            System.Threading.Thread.Sleep(1000)
            oTable.Rows.Add(I, DateTime.Now)
        Next

        lSerie.Values.FillFromDataTable(oTable, "ValueY1")
        lSerie.XValues.FillFromDataTable(oTable, "DateTime")
        lSerie.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        ' set some properties
        lSerie.Name = "Series 1"
        ' Without this the X values filled above are ignored, and points are placed by index
        ' rather than by time.
        lSerie.UseXValues = True
        lSerie.BorderStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        lSerie.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Red)
        lSerie.DataLabelStyle.Visible = False
        ' set this to True if you want the series to fill the whole chart area
        lSerie.InflateMargins = True

        Dim lDateTimeScaleConfigurator As New NDateTimeScaleConfigurator()
        ' switch off automatic formats
        lDateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
        ' set your custom format
        lDateTimeScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        ' set the datetime scale configurator to the X axis
        lChart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = lDateTimeScaleConfigurator

        ' AutoRefresh is off on the control, so changes are not drawn until this call.
        lChart.Refresh()

    End Sub

    Private Sub Funciona()
        Dim lChart As NCartesianChart = CType(NChartControl1.Charts(0), NCartesianChart)

        ' create a scatter series
        Dim lSerie As New NPointSeries()
        ' set some properties
        lSerie.Name = "Series 1"
        lSerie.UseXValues = True
        lSerie.BorderStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        lSerie.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Red)
        lSerie.DataLabelStyle.Visible = False
        ' set this to True if you want the series to fill the whole chart area
        lSerie.InflateMargins = True

        ' generate some variant random data
        Dim lRandom As New System.Random()
        Dim lDateTime As Date = Date.Now
        ' 0 To 10 is inclusive, giving 11 points one minute apart that span ten minutes.
        For I As Integer = 0 To 10
            ' Next(100) yields 0 to 99.
            lSerie.Values.Add(lRandom.Next(100))
            lSerie.XValues.Add(lDateTime)
            lDateTime += New TimeSpan(0, 1, 0)
        Next
        ' add the series to the chart
        lChart.Series.Add(lSerie)

        Dim lDateTimeScaleConfigurator As New NDateTimeScaleConfigurator()
        ' switch off automatic formats
        lDateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
        ' set your custom format
        lDateTimeScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        ' set the datetime scale configurator to the X axis
        lChart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = lDateTimeScaleConfigurator

        NChartControl1.Refresh()

    End Sub
End Class
