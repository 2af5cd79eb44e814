Imports SellaTra.Tests.ModelJobs
''' <summary>Live trend screens (issues 25-28): a history file made through frmHistorico Novo, Iniciar while online, Parar, Salvar figura.</summary>
<Collection("Program")>
Public Class TrendTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function Count(ByVal his As String, ByVal table As String) As Integer
        Dim db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(his)
        Dim r = db.OpenRecordset("SELECT * FROM [" & table & "]", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not r.EOF Then r.MoveLast()
        Count = r.RecordCount
        r.Close() : db.Close()
    End Function

    ''' <summary>Online, Gráfico node, Histórico › Novo (file dialog answered), Iniciar, polling, Parar; returns the chart form.</summary>
    Private Shared Function Trend(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView)) As Form
        Dim his = IO.Path.Combine(IO.Directory.CreateDirectory(gstrAppPath & "Working").FullName, m & ".his")
        If IO.File.Exists(his) Then IO.File.Delete(his)
        NewFile(item)
        Online(download:=True)
        SelectNode(tv(), "nGrafico")
        RunQueue()
        Dim c = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frm" & m & "_Chart")
        Dim b = Function(s As String) CType(c.Controls.Find(s, True)(0), Button)
        b("cmdHistorico").PerformClick()
        Ui.WithDialogs(Sub() F.frmHistorico.cmdNovo.PerformClick(), answer:=FileAnswer(m & ".his"))
        F.frmHistorico.Close()
        Assert.True(IO.File.Exists(his), String.Join("|", Said))
        Dim k = Said.Count
        b("cmdIniciar").PerformClick()
        For i = 1 To 30
            Ui.WithDialogs(Sub() Ui.Pump(100), answer:=AddressOf Answer)
        Next
        b("cmdParar").PerformClick()
        Dim n = Count(his, m & "_Grafico")
        Assert.True(n > 0 AndAlso Not Said.Skip(k).Contains("Error internal!"), String.Join("|", Said))
        Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf Answer)
        Assert.Equal(n, Count(his, m & "_Grafico"))
        Return c
    End Function

    Private Shared Sub StartStop(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), Optional ByVal extras As Boolean = False)
        Using New Instrument(model)
            Dim c = Trend(model, item, m, tv)
            If extras Then ResetAxesSaveFigure(c)
            c.Close()
            CloseFile()
        End Using
    End Sub

    ''' <summary>"Resetar eixos": the history read (the instrument held 0) gives a flat range, widened by 10; "Salvar figura" writes the JPEG named in its dialog.</summary>
    Private Shared Sub ResetAxesSaveFigure(ByVal c As Form)
        Dim b = Function(s As String) CType(c.Controls.Find(s, True)(0), Button)
        Ui.WithDialogs(Sub() b("ResetAxesButton").PerformClick(), answer:=AddressOf Answer)
        Dim v = CType(c.Controls.Find("chartControl", True)(0), Nevron.Chart.WinForm.NChartControl).Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).ViewRange
        Assert.Equal({0.0, 10.0}, {v.Begin, v.End})
        Dim jpg = IO.Path.GetFullPath(c.Name & ".jpg")
        IO.File.Delete(jpg)
        ModelRun.TypeFile(Sub() b("cmdSaveChart").PerformClick(), jpg)
        Assert.True(New IO.FileInfo(jpg).Length > 0)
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
    End Sub

    <Fact>
    Public Sub XM152StartAppendsPointsThenStopResetAxesSaveFigure()
        StartStop(31, "XM152/V1", "XM152", Function() F.frmXM152_Explorer.trwXM152Config, extras:=True)
    End Sub
End Class
