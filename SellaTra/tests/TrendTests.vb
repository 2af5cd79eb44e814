Imports SellaTra.Tests.ModelJobs
''' <summary>Live trend screens: a history file made through frmHistorico Novo, Iniciar while online, Parar, Salvar figura.</summary>
<Collection("Program")>
Public Class TrendTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>Online, Gráfico node, Histórico › Novo (file dialog answered), Iniciar, polling, Parar; with extras Resetar eixos and Salvar figura.</summary>
    Private Shared Sub StartStop(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), Optional ByVal extras As Boolean = False)
        Dim his = WorkingFiles(m & ".his")(0)
        Connected(model, item, Sub()
            Dim c = ChartOf(tv, m)
            Dim b = Function(s As String) CType(c.Controls.Find(s, True)(0), Button)
            NewHistory(c, m & ".his")
            Assert.True(IO.File.Exists(his), String.Join("|", Said))
            Dim k = Said.Count
            b("cmdIniciar").PerformClick()
            For i = 1 To 30
                Ui.WithDialogs(Sub() Ui.Pump(100), answer:=AddressOf Answer)
            Next
            b("cmdParar").PerformClick()
            Dim n = HisRows(his, m & "_Grafico")
            Assert.True(n > 0 AndAlso Not Said.Skip(k).Contains("Error internal!"), String.Join("|", Said))
            Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf Answer)
            Assert.Equal(n, HisRows(his, m & "_Grafico"))
            If extras Then ResetAxesSaveFigure(c)
            c.Close()
        End Sub)
    End Sub

    ''' <summary>"Resetar eixos": the history read (the instrument held 0) gives a flat range, widened by 10; "Salvar figura" writes the JPEG named in its dialog.</summary>
    Private Shared Sub ResetAxesSaveFigure(ByVal c As Form)
        Dim b = Function(s As String) CType(c.Controls.Find(s, True)(0), Button)
        Ui.WithDialogs(Sub() b("ResetAxesButton").PerformClick(), answer:=AddressOf Answer)
        Dim v = CType(c.Controls.Find("chartControl", True)(0), Nevron.Chart.WinForm.NChartControl).Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).ViewRange
        Assert.Equal({0.0, 10.0}, {v.Begin, v.End})
        Dim jpg = IO.Path.GetFullPath(c.Name & ".jpg")
        IO.File.Delete(jpg)
        Ui.WithDialogs(Sub() b("cmdSaveChart").PerformClick(), answer:=FileAnswer(jpg))
        Assert.True(New IO.FileInfo(jpg).Length > 0)
        IO.File.Delete(jpg) ' see FileAnswer
    End Sub

    <Fact>
    Public Sub XM112StartAppendsPointsThenStop()
        StartStop(24, "XM112/V1", "XM112", Function() F.frmXM112_Explorer.trwXM112Config)
    End Sub

    <Fact>
    Public Sub I210StartAppendsPointsThenStop()
        StartStop(27, "I210/V1", "I210", Function() F.frmI210_Explorer.trwI210Config)
    End Sub

    <Fact>
    Public Sub XJ102StartAppendsPointsThenStopResetAxesSaveFigure()
        StartStop(30, "XJ102/V1", "XJ102", Function() F.frmXJ102_Explorer.trwXJ102Config, extras:=True)
        ' Offline, a day between the pickers, then 90 in the Minutos box: the window is 90 minutes and Minutos stays chosen.
        NewFile("XJ102/V1")
        Dim c = CType(ChartOf(Function() F.frmXJ102_Explorer.trwXJ102Config, "XJ102"), frmXJ102_Chart)
        c.dtpDataInicial.Value = c.dtpDataFinal.Value.AddDays(-1)
        Assert.Equal("24:00", c.MaskedTextBox1.Text) ' the length counts the day into the hours
        c.nUDMinutos.Value = 90
        Dim v = CType(c.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nevron.Chart.NDateTimeAxisPagingView)
        Assert.Equal(TimeSpan.FromMinutes(90), New TimeSpan(v.Length.Ticks))
        Assert.Equal(TimeSpan.FromMinutes(90), c.dtpTimeFinal.Value - c.dtpTimeInicial.Value)
        Assert.True(c.optMinutos.Checked)
        Assert.Equal(90D, c.nUDMinutos.Value)
        ' An older XJ102 history file without Date_Time_Text gets that column when it is loaded.
        Dim his = WorkingFiles("xj102old.his")(0)
        Dim db = DAODBEngine_definst.CreateDatabase(his, "")
        db.Execute("CREATE TABLE XJ102_Grafico (Sequencia INTEGER, [Index] INTEGER, IndexTotal INTEGER, Date_Time DATETIME, Varredura REAL, Tipo_Grafico INTEGER, Tipo_Equip INTEGER, PesoBruto REAL, PesoLiquido REAL, Temperatura REAL)")
        Dim rs = db.OpenRecordset("XJ102_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        For Each kv In {"Sequencia", "Index", "IndexTotal", "PesoBruto", "PesoLiquido", "Temperatura"}
            rs.Fields(kv).Value = 1
        Next
        rs.Fields("Date_Time").Value = New Date(2024, 1, 1, 10, 0, 0)
        rs.Fields("Tipo_Equip").Value = 30
        rs.Update()
        rs.Close()
        db.Close()
        Tap(c.Controls.Find("cmdHistorico", True)(0))
        Dim h = F.frmHistorico
        Ui.WithDialogs(Sub() h.cmdExistente.PerformClick(), answer:=FileAnswer(his))
        h.dgridHistorico.CurrentCell = h.dgridHistorico.Rows(0).Cells(0)
        Ui.WithDialogs(Sub() h.cmdOk.PerformClick(), answer:=AddressOf Answer)
        h.Close()
        db = DAODBEngine_definst.OpenDatabase(his)
        Assert.True(MOD_FunBool_CampoExistente(db, "XJ102_Grafico", "Date_Time_Text"))
        db.Close()
        c.Close()
        CloseFile()
    End Sub

    <Fact>
    Public Sub XM152StartAppendsPointsThenStopResetAxesSaveFigure()
        StartStop(31, "XM152/V1", "XM152", Function() F.frmXM152_Explorer.trwXM152Config, extras:=True)
    End Sub
End Class
