Imports SellaTra.Tests.ModelJobs
<Collection("Program")>
Public Class IM111Tests
    Private ReadOnly P As ProgramFixture
    Private ReadOnly Tv As Func(Of TreeView) = Function() F.frmIM111_Explorer.trwIM111Config

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>Clicks a button of a form on its tab page, as a user does; dialogs get answer (an input box gets text).</summary>
    Friend Shared Sub Press(ByVal b As Button, Optional ByVal text As String = Nothing, Optional ByVal answer As Action(Of Form) = Nothing)
        Front(b)
        Ui.WithDialogs(Sub() b.PerformClick(), answer:=If(answer, Sub(f)
                                                           Dim t = AllControls(f).OfType(Of TextBox).FirstOrDefault()
                                                           If t IsNot Nothing AndAlso text IsNot Nothing Then t.Text = text
                                                           ModelJobs.Answer(f)
                                                       End Sub))
    End Sub

    ''' <summary>Linearization table job: three points typed, sorted (input box: 3 points), LIN_IN × 2, a row deleted, one added, one moved up; leaving the node saves LIN_IN/LIN_OUT into Trab.</summary>
    Friend Shared Sub Table(ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal form As Func(Of Form))
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        Dim c = form(), g = CType(c.Controls.Find("dgViewLin", True)(0), DataGridView)
        Dim b = Function(n As String) CType(c.Controls.Find(n, True)(0), Button)
        For Each r In {({0, 30, 300}), ({1, 10, 100}), ({2, 20, 200})}
            g.Rows(r(0)).Cells(1).Value = r(1) : g.Rows(r(0)).Cells(2).Value = r(2)
        Next
        Press(b("cmdOrdenarCrescenteLININ"), "3")
        CType(c.Controls.Find("radioFatorMulLINI", True)(0), RadioButton).Checked = True
        c.Controls.Find("txtFatorMulLINI", True)(0).Text = "2"
        Press(b("cmdFatorMulLINI"))
        Dim rows = Function() Enumerable.Range(0, 4).Select(Function(i) CInt(g.Rows(i).Cells(1).Value) & "/" & CInt(g.Rows(i).Cells(2).Value))
        Assert.Equal({"20/100", "40/200", "60/300", "0/0"}, rows())
        g.CurrentCell = g.Rows(0).Cells(1)
        Press(b("cmdDelLine"))
        g.CurrentCell = g.Rows(1).Cells(1)
        Press(b("cmdAddLineDown"))
        g.CurrentCell = g.Rows(2).Cells(1)
        Press(b("cmd_MoveUPLine"))
        Assert.Equal({"40/200", "60/300", "0/0", "0/0"}, rows())
        SelectNode(tv(), "nVizualizarStatus")
        Assert.Equal({40.0, 60.0, 200.0, 300.0}, {Cfg(m & "_Config", "LIN_IN_01"), Cfg(m & "_Config", "LIN_IN_02"), Cfg(m & "_Config", "LIN_OUT_01"), Cfg(m & "_Config", "LIN_OUT_02")})
        CloseFile()
    End Sub

    ''' <summary>With two decimals, sorting by LIN_IN and by LIN_OUT and moving a row up keep the decimals of each point.</summary>
    Friend Shared Sub TableDecimals(ByVal item As String, ByVal tv As Func(Of TreeView), ByVal form As Func(Of Form))
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        Dim c = form(), g = CType(c.Controls.Find("dgViewLin", True)(0), DataGridView)
        Dim b = Function(n As String) CType(c.Controls.Find(n, True)(0), Button)
        Dim rows = Function() {CDbl(g.Rows(0).Cells(1).Value), CDbl(g.Rows(0).Cells(2).Value), CDbl(g.Rows(1).Cells(1).Value), CDbl(g.Rows(1).Cells(2).Value)}
        CType(c.Controls.Find("cmbPontoDecimal", True)(0), ComboBox).SelectedIndex = 2
        g.Rows(0).Cells(1).Value = 2.25 : g.Rows(0).Cells(2).Value = 1.5 : g.Rows(1).Cells(1).Value = 1.75 : g.Rows(1).Cells(2).Value = 2.5
        Press(b("cmdOrdenarCrescenteLININ"), "2")
        Assert.Equal({1.75, 2.5, 2.25, 1.5}, rows())
        Press(b("cmdOrdenarCrescenteLINOUT"), "2")
        Assert.Equal({2.25, 1.5, 1.75, 2.5}, rows())
        g.CurrentCell = g.Rows(1).Cells(1)
        Press(b("cmd_MoveUPLine"))
        Assert.Equal({1.75, 2.5, 2.25, 1.5}, rows())
        CloseFile()
    End Sub

    ''' <summary>Linearization graph job: from the table, the graph (points 1-5 plotted), a wrong entry zeroed, an edit "Validar"-ed back; an edit "Cancelar"-ed is dropped, and a later Yes/No box still answers No.</summary>
    Friend Shared Sub Graph(ByVal item As String, ByVal tv As Func(Of TreeView), ByVal form As Func(Of Form))
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        Dim c = form(), cg = CType(c.Controls.Find("dgViewLin", True)(0), DataGridView), n = 0, k = Said.Count
        cg.Rows(0).Cells(2).Value = 100 : cg.Rows(1).Cells(2).Value = 200
        For Each v In {"abc", "999"}
            Press(CType(c.Controls.Find("cmdLinAnaGrafico", True)(0), Button), answer:=Sub(f) f.BeginInvoke(New Action(Sub()
                    Dim g = CType(f.Controls.Find("dgViewLin", True)(0), DataGridView)
                    For i = 9 To 5 Step -1 ' one step per arrow click
                        CType(f.Controls.Find("nUDNumFinalReg", True)(0), NumericUpDown).Value = i
                    Next
                    n = g.Rows.Count
                    Ui.WithDialogs(Sub() g.Rows(0).Cells(2).Value = v, answer:=AddressOf Answer)
                    g.Rows(1).Cells(2).Value = 250
                    CType(f.Controls.Find(If(v = "abc", "cmdValidar", "cmdCancelar"), True)(0), Button).PerformClick()
                                                                                                    End Sub)))
            Assert.Equal(5, n)
        Next
        Assert.Equal({"Valor não válido."}, Said.Skip(k))
        Assert.Equal({0, 250}, {CInt(cg.Rows(0).Cells(2).Value), CInt(cg.Rows(1).Cells(2).Value)})
        cg.CurrentCell = cg.Rows(0).Cells(1)
        Ui.WithDialogs(Sub() CType(c.Controls.Find("cmdDelLine", True)(0), Button).PerformClick(), DialogResult.No)
        Assert.Equal(250, CInt(cg.Rows(1).Cells(2).Value))
        CloseFile()
    End Sub

    <Fact>
    Public Sub LinearizationTableSortMultiplyDeleteAddMoveSaved()
        Table("IM111/V1", "IM111", Tv, Function() F.frmIM111_Config)
        ' With one decimal, both sorts keep the fractions (the integer sort columns made 2.5 into 2).
        NewFile("IM111/V1")
        SelectNode(Tv(), "nCConfig")
        Dim c = F.frmIM111_Config, g = c.dgViewLin
        Dlg(Sub() c.cmbPontoDecimal.SelectedIndex = 1)
        g.Rows(0).Cells(1).Value = 2.5 : g.Rows(0).Cells(2).Value = 10.5
        g.Rows(1).Cells(1).Value = 1.5 : g.Rows(1).Cells(2).Value = 20.5
        Press(c.cmdOrdenarDecrescenteLINOUT, "2")
        Press(c.cmdOrdenarCrescenteLININ, "2")
        Assert.Equal({1.5, 20.5, 2.5, 10.5}, {g.Rows(0).Cells(1).Value, g.Rows(0).Cells(2).Value, g.Rows(1).Cells(1).Value, g.Rows(1).Cells(2).Value}.Select(Function(v) CDbl(v)))
        CloseFile()
    End Sub

    ''' <summary>Trend job: EAI1 set in the instrument, Gráfico node online, Histórico › Novo, Iniciar, polling, Parar; Histórico › Existente lists the sequence and Ok loads it; Reset axes shows the logged range; Save figure writes the JPEG (print preview needs an installed printer: none here).</summary>
    Friend Shared Sub Chart(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView))
        Dim w = WorkingFiles(m & "chart.his", m & "chart.jpg"), his = w(0), jpg = w(1)
        Connected(model, item, Sub()
            Dim c = ChartOf(tv, m)
            Dim b = Function(n As String) CType(c.Controls.Find(n, True)(0), Button)
            NewHistory(c, m & "chart.his")
            Press(b("cmdIniciar"))
            Ui.WithDialogs(Sub() Ui.Pump(3000), answer:=AddressOf Answer)
            Press(b("cmdParar"))
            Dim db = DAODBEngine_definst.OpenDatabase(his), r = db.OpenRecordset("SELECT COUNT(*), MIN(Entrada), MAX(Entrada) FROM " & m & "_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim v = {CDbl(r.Fields(0).Value), CDbl(r.Fields(1).Value), CDbl(r.Fields(2).Value)}
            r.Close() : db.Close()
            Assert.True(v(0) > 0 And v(2) > 0, String.Join(",", v))
            b("cmdHistorico").PerformClick()
            Dim h = F.frmHistorico
            Ui.WithDialogs(Sub() h.cmdExistente.PerformClick(), answer:=FileAnswer(m & "chart.his"))
            Assert.Equal({"1", CStr(v(0))}, {h.dgridHistorico.Rows(0).Cells(0).Value, h.dgridHistorico.Rows(0).Cells(3).Value})
            h.dgridHistorico.CurrentCell = h.dgridHistorico.Rows(0).Cells(0)
            Press(h.cmdOk)
            h.Close()
            Press(b("ResetAxesButton"))
            Dim rg As Object = CObj(c.Controls.Find("chartControl", True)(0)).Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).View
            rg = rg.GetType().GetField("Range", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(rg)
            Assert.True(rg.Begin <= v(1) And rg.End >= v(2) And rg.End > rg.Begin, rg.Begin & ".." & rg.End & " " & String.Join(",", v))
            Ui.WithDialogs(Sub() b("cmdSaveChart").PerformClick(), answer:=FileAnswer(jpg))
            Assert.True(IO.File.Exists(jpg))
            IO.File.Delete(jpg) ' see FileAnswer
            TwoDaysShowFortyEightHours(c)
            c.Close()
        End Sub, before:=Sub() Regs(CInt(Cfg(m & "_Modbus", "EAI1", "Offset")), v:=123))
    End Sub

    ''' <summary>Calibration steps: a calibration user registered through the screen's "Gerenciador" button, login, then "Span 10V" twice with the readings the instrument holds (hundredths of a volt, A/D count) shown and judged.</summary>
    Friend Shared Sub Span(ByVal model As Integer, ByVal item As String)
        Calibration(Of Form)(model, item, Sub(c)
            Dim t = Function(n As String) c.Controls.Find(n, True)(0)
            Login(c, "cal1")
            Assert.True(t("gbCalibracao").Visible)
            For Each v In {1003, 1010}
                Regs(&HCA0E, v:=v) : Regs(&HCA0F, v:=50000) ' the reply to subcode 7 (Span 10V): reading, A/D
                Press(CType(t("cmdSpan10V"), Button))
                RunQueue()
                Assert.Equal(v / 100, CDbl(t("txtSpan10V").Text))
                Assert.Equal(If(v = 1003, DefColorOK, DefColorError), t("txtSpan10V").BackColor)
            Next
            Assert.Equal("50000", t("txtSpanAD10V").Text)
            Assert.Equal(DefColorError, t("txtSpanAD10V").BackColor)
        End Sub)
    End Sub

    ''' <summary>Tools › Online › Upload: the instrument holds a configuration (a download from a first file, one register then changed); a new file uploads it into Trab.</summary>
    Friend Shared Sub OnlineUpload(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal mn As String, ByVal v As Integer)
        Connected(model, item, Sub()
            CloseFile()
            NewFile(item)
            Regs(CInt(Cfg(m & "_Modbus", mn, "Offset")), v:=v)
            Dim k = Said.Count
            Online()
            Assert.True((gintOnLineStatus And gcstOnlineState) = 1, String.Join(" | ", Said.Skip(k)))
            Assert.Equal(CDbl(v), Cfg(m & "_Config", mn))
        End Sub)
    End Sub

    ''' <summary>Workspace screens: Modbus monitor and chart nodes open their screens; Comunicação offline opens frmOnline (closed), online the Dwl_Up screen; Animação › Novo adds a screen kept in TelasDef.</summary>
    Friend Shared Sub Screens(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal novo As Func(Of ToolStripMenuItem))
        Using New Instrument(model)
            NewFile(item)
            For Each nm In {"nMonitoringModbus", "nGrafico"}
                Assert.Empty(SelectNode(tv(), nm))
            Next
            Assert.True(IsOpen("frmmonitoracao") And IsOpen("frm" & m & "_Chart"))
            For Each o In Application.OpenForms.OfType(Of frmOnline).ToList() ' one left hidden by an earlier upload is no new dialog
                o.Close()
            Next
            Assert.Single(SelectNode(tv(), "nCommunication", DialogResult.Cancel), Function(x) x.StartsWith(F.frmOnline.Text))
            tv().SelectedNode = Node(tv(), "nAnimation")
            Ui.WithDialogs(Sub() novo().PerformClick(), answer:=Sub(f)
                                                                                     Dim sp = TryCast(f, frmScreenPropriedade)
                                                                                     If sp Is Nothing Then Answer(f) : Return
                                                                                     sp.txtName.Text = m & " sala" : sp.txtComentario.Text = m & " sala c"
                                                                                     sp.cmdOk.PerformClick()
                                                                                 End Sub)
            Assert.Equal(m & " sala", Node(tv(), "nAnimation").Nodes(0).Text)
            Dim r = gdbTrab.OpenRecordset("SELECT Nome FROM TelasDef WHERE Indice = 0", DAO.RecordsetTypeEnum.dbOpenDynaset)
            Assert.Equal(m & " sala", r.Fields(0).Value) : r.Close()
            gstrucPropTela(0).frmTela.Close()
            Online(download:=True)
            SelectNode(tv(), "nCommunication")
            RunQueue()
            Assert.True(IsOpen("frm" & m & "_Dwl_Up"))
            CloseFile()
        End Using
    End Sub

    ''' <summary>Configuration job: range top, alarm 1 set point and retransmission top typed; leaving the node writes them into Trab; File › Save As keeps them in the file.</summary>
    Friend Shared Sub Config(ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal rtHigh As String, ByVal rtMn As String)
        Dim file = IO.Path.Combine(IO.Directory.CreateDirectory(gstrAppPath & "Working").FullName, m & "config.lannetor"), mns = {"ENGHI", "SPAL1", rtMn}
        IO.File.Delete(file)
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        Dim c = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frm" & m & "_Config")
        Dim n = Function(x As String) CType(c.Controls.Find(x, True)(0), NumericUpDown)
        n("nUpDowIndMax").Value = 80 : n("nUpDowSetPoint1").Value = 40 : n(rtHigh).Value = 15
        SelectNode(tv(), "nVizualizarStatus")
        Assert.Equal({80.0, 40.0, 15.0}, mns.Select(Function(x) Cfg(m & "_Config", x)))
        SaveAs(file)
        Assert.Equal({80.0, 40.0, 15.0}, mns.Select(Function(x) Cfg(m & "_Config", x, file:=file)))
        CloseFile()
    End Sub

    <Fact>
    Public Sub LinearizationGraphValidarAndCancelar()
        Graph("IM111/V1", Tv, Function() F.frmIM111_Config)
        ' Points typed several steps at once (até 10 › 5 › 8, De 1 › 3 › 1) keep one row per point.
        NewFile("IM111/V1")
        SelectNode(Tv(), "nCConfig")
        Dim pts = ""
        Press(F.frmIM111_Config.cmdLinAnaGrafico, answer:=Sub(f)
                                                              Dim r = TryCast(f, frmIM111_RepGrafLin)
                                                              If r Is Nothing Then Answer(f) : Return
                                                              r.BeginInvoke(New Action(Sub()
                                                                  Try
                                                                      r.nUDNumFinalReg.Value = 5 : r.nUDNumInicialReg.Value = 3 : r.nUDNumInicialReg.Value = 1 : r.nUDNumFinalReg.Value = 8 : r.NovoXY()
                                                                      pts = String.Join(",", r.dgViewLin.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells(0).Value)))
                                                                  Finally
                                                                      r.cmdCancelar.PerformClick()
                                                                  End Try
                                                              End Sub))
                                                          End Sub)
        Assert.Equal("1,2,3,4,5,6,7,8", pts)
        CloseFile()
    End Sub

    <Fact>
    Public Sub TrendHistoryResetAxesSaveFigure()
        Chart(22, "IM111/V1", "IM111", Tv)
    End Sub

    <Fact>
    Public Sub CalibrationGerenciadorLoginAndSpan10V()
        Span(22, "IM111/V1")
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroAndSerialWriteRead()
        Calibrate(22, "IM111/V1", "cmdZero")
    End Sub

    <Fact>
    Public Sub RelaysForceAndResetWriteLDREL()
        Dim s = Function() F.frmIM111_MonitoraStatus
        Relays(22, "IM111/V1", "IM111", Tv, "LDREL", CType(Function() s().cmdForceRele1, Func(Of Button)), 4, CType(Function() s().cmdResetRele1, Func(Of Button)), 1,
               CType(Function() s().cmdForceRele2, Func(Of Button)), 8, CType(Function() s().cmdResetRele2, Func(Of Button)), 2)
    End Sub

    <Fact>
    Public Sub OnlineUploadBringsTheInstrumentConfig()
        OnlineUpload(22, "IM111/V1", "IM111", "ENGHI", 321)
    End Sub

    <Fact>
    Public Sub WorkspaceMonitorChartCommunicationAnimation()
        Screens(22, "IM111/V1", "IM111", Tv, Function() F.frmIM111_Explorer.MnuNovo)
    End Sub

    <Fact>
    Public Sub ConfigRangeAlarmRetransmissionSavedInFile()
        Config("IM111/V1", "IM111", Tv, "nUpDwnLHigh", "RTMAX")
    End Sub

    ''' <summary>Online › Download, the configuration screen closed, with a null Valor in the alarm conditions and the range top: they go to the instrument as 0.</summary>
    <Fact>
    Public Sub DownloadSendsNullValuesAsZero()
        Dim off = Function(mn As String) CInt(Cfg("IM111_Config", mn, "Offset")), mns = {"TPAL1", "TPAL2", "ENGHI"}
        Connected(22, "IM111/V1", Sub() Assert.Equal({0, 0, 0}, mns.Select(Function(mn) Regs(off(mn))(0))),
                  before:=Sub()
                              F.frmIM111_Config.Close() ' open, it would save its fields over Valor before the download
                              For Each mn In mns : Regs(off(mn), v:=3) : Next
                              gdbTrab.Execute("UPDATE IM111_Config SET Valor = NULL WHERE Mnemonico IN ('TPAL1', 'TPAL2', 'ENGHI')")
                          End Sub)
    End Sub
End Class
