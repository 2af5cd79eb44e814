Imports Nevron.Chart

''' <summary>
''' "Gráfico Brix" of the SD3000 data log: the lab Brix (BrixMassa) of each selected record of the
''' open log file against its XS value, the pairs "Lin XS" copies into the linearization table.
''' Each point is labelled with its TAG.
''' </summary>
Public Class frmSD3000_GrafBRIX

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub frmSD3000_GrafBRIX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim chart As NChart = m_ChartControlBrix.Charts(0)
        Dim axisconfig As NStandardScaleConfigurator

        m_ChartControlBrix.Labels.AddHeader("Valor XS x BRIX")
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator
        axisconfig = CType(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        axisconfig.Title.Text = "VALOR XS"
        axisconfig = CType(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        axisconfig.Title.Text = "BRIX"

        Sub_CarregaPontos()
    End Sub

    ''' <summary>
    ''' Reads the "&lt;equipment&gt;_Log" table of gstrFilePathLOG in ascending XS order. Records
    ''' without XS or BrixMassa are left out.
    ''' </summary>
    Private Sub Sub_CarregaPontos()
        Dim intIDEqui As Integer = 0
        Dim strEqui As String = ""
        Dim dbLog As DAO.Database
        Dim rsLog As DAO.Recordset
        Dim ds As NXYScatterSeries
        Dim newXYData As New NDataPoint
        Dim chart As NChart = m_ChartControlBrix.Charts(0)

        Call Sub_GetIDandNomeEqui(intIDEqui, strEqui)

        chart.Series.Clear()
        ds = chart.Series.Add(SeriesType.Line)
        ds.Name = "BRIXXS"
        ds.MarkerStyle.Visible = True
        ds.DataLabelStyle.Visible = True
        ds.DataLabelStyle.Format = "<label>"
        ' The points are placed by their XS value, not by their order.
        ds.UseXValues = True

        dbLog = DAODBEngine_definst.OpenDatabase(gstrFilePathLOG)
        ' In Jet, True is stored as -1, so this keeps only rows with Sel checked.
        rsLog = dbLog.OpenRecordset("SELECT * FROM [" & strEqui & "_Log] WHERE Selecionado = -1 ORDER BY XS ASC ; ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not rsLog.EOF
            If Not IsDBNull(rsLog.Fields("XS").Value) And Not IsDBNull(rsLog.Fields("BrixMassa").Value) Then
                newXYData(DataPointValue.X) = rsLog.Fields("XS").Value
                newXYData(DataPointValue.Value) = rsLog.Fields("BrixMassa").Value
                If IsDBNull(rsLog.Fields("TAG").Value) Then
                    newXYData(DataPointValue.Label) = ""
                Else
                    newXYData(DataPointValue.Label) = rsLog.Fields("TAG").Value
                End If
                ds.AddDataPoint(newXYData)
            End If
            rsLog.MoveNext()
        Loop
        rsLog.Close()
        dbLog.Close()

        'Refresh chart control
        m_ChartControlBrix.Refresh()
    End Sub

End Class
