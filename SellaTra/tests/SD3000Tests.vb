' Drives the program's SD3000 screens through xunit facts. Each fact either opens a workspace with
' NewFile and closes it in a Finally, or goes through Online, which presets instrument registers,
' uploads, runs the test body and closes afterwards. Boxes raised by a tap are answered by
' handlers passed as answer: ModelJobs.Answer, FileAnswer for file names, or Typing for input
' boxes. Messages are checked by taking ModelJobs.Said's count first and skipping that many.
' Results are read back as configuration values through ModelJobs.Cfg, as register values through
' Regs, and from log and history files through Rows.
Imports SellaTra.My
Imports SellaTra.Tests.ModelJobs

''' <summary>SD3000 jobs (models 19, 34), from File › New or Tools › Online › Upload.</summary>
<Collection("Program")>
Public Class SD3000Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Sub Pick(ByVal node As String)
        ' SelectNode gets the SD3000 explorer's configuration tree and DialogResult.Cancel;
        ' callers then read the opened screen from My.Forms.
        SelectNode(MyProject.Forms.frmSD3000_Explorer.trwSD3000Config, node, DialogResult.Cancel)
        Ui.Pump(200)
    End Sub

    ''' <summary>
    ''' Completions of the program's BackgroundWorkers (the cyclic poll started by frmMain's timers) are posted to
    ''' the context current when they start; xunit's per-test context runs them on a pool thread, where My.Forms
    ''' builds a second frmMain (whose Load recreates Trab). The WinForms context keeps them on this thread.
    ''' </summary>
    Private Shared Sub OnUiThread()
        ' A synchronization context belongs to one thread, so each test sets it on its own thread
        ' before anything starts a worker.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    ''' <summary>Online to the instrument playing model (registers a=v of regs set first, then Upload, or File › New of the model and Download or Upload); job runs; offline and File › Close after.</summary>
    Private Shared Sub Online(ByVal model As Integer, ByVal regs As Integer(), ByVal job As Action, Optional ByVal opened As Boolean = False, Optional ByVal download As Boolean = False)
        ' This is set before the instrument exists, so work started during the job posts back to
        ' this thread.
        OnUiThread()
        Using New Instrument(model)
            Try
                ' regs holds register/value pairs, so its length must be even. For example, {15,
                ' 9} sets register 15 to 9 before the upload reads it, and an empty array presets
                ' nothing.
                For i = 0 To regs.Length - 1 Step 2 : ModelJobs.Regs(regs(i), v:=regs(i + 1)) : Next
                ' opened makes the model's workspace through File › New first; download then
                ' chooses between Download and Upload in ModelJobs.Upload.
                If opened Then ModelJobs.NewFile(model)
                ModelJobs.Upload(download)
                job()
            Finally
                ' This runs even when the upload or an assertion in job throws, and it runs before
                ' the Using disposes the instrument.
                CloseFile()
            End Try
        End Using
    End Sub

    ''' <summary>Waits while frmMain's timer opens a screen asked for online; a box it shows (e.g. a history file of another model left by an earlier test) is answered.</summary>
    Private Shared Function Opens(ByVal name As String) As Boolean
        Dim ok As Boolean
        ' WithDialogs takes a Sub, so the Boolean from Run leaves through the captured ok.
        Ui.WithDialogs(Sub() ok = Run(Function() MGE_CheckIsFormOpened(name)), answer:=AddressOf ModelJobs.Answer)
        Return ok
    End Function

    ''' <summary>Opens the data log from the workspace, makes a new log file name and registers the reading times times.</summary>
    Private Shared Function NewLog(ByVal name As String, ByVal times As Integer) As frmSD3000_DataLog
        Pick("nDataLog")
        Assert.True(Opens("frmSD3000_DataLog"))
        Dim dl As frmSD3000_DataLog = MyProject.Forms.frmSD3000_DataLog
        ' FileAnswer supplies name to the file dialog that cmdNovo raises.
        Ui.WithDialogs(Sub() Tap(dl.cmdNovo), answer:=ModelJobs.FileAnswer(name))
        Ui.Pump(300)
        ' Each tap of cmbLog registers one reading, so times 2 gives log rows with Index 0 and 1,
        ' as DataLogNewFileRegistersReadingsTwice checks.
        For i = 1 To times
            Ui.WithDialogs(Sub() Tap(dl.cmbLog), answer:=AddressOf ModelJobs.Answer)
        Next
        Return dl
    End Function

    ''' <summary>The rows sql reads from a log or history file, each its fields joined by sep.</summary>
    Private Shared Function Rows(ByVal file As String, ByVal sql As String, Optional ByVal sep As String = "") As List(Of String)
        Dim db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(file), rs = db.OpenRecordset(sql)
        Rows = New List(Of String)
        ' Each field is turned into text with CStr and joined by sep. Index 0, TAG P0 and XS 321
        ' with an empty sep give 0P0321.
        Do Until rs.EOF : Rows.Add(String.Join(sep, rs.Fields.Cast(Of DAO.Field)().Select(Function(x) CStr(x.Value)))) : rs.MoveNext() : Loop
        rs.Close() : db.Close()
    End Function

    ''' <summary>Answers an InputBox with s; a message box is answered by ModelJobs.Answer.</summary>
    Private Shared Function Typing(ByVal s As String) As Action(Of Form)
        Return Sub(f)
                   ' An InputBox is recognised by holding a TextBox, and the first one found is
                   ' filled.
                   Dim t = ModelJobs.AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                   ' The statement after the colon belongs to the Else branch, so DialogResult is
                   ' set only when a TextBox was found; any other box is left to ModelJobs.Answer.
                   If t Is Nothing Then ModelJobs.Answer(f) Else t.Text = s : f.DialogResult = DialogResult.OK
               End Sub
    End Function

    <Fact>
    Public Sub WorkspaceNodesOpenScreensIncludingDataLog()
        OnUiThread()
        Try
            NewFile("SD3000/V1")
            ' The assertions below expect every picked screen to still be open after the later
            ' picks.
            For Each n In {"nVizualizarStatus", "nMonitoringModbus", "nGrafico", "nDataLog"}
                Pick(n)
            Next
            For Each frm In {"frmSD3000_Config", "frmSD3000_MonitoraStatus", "frmmonitoracao", "frmSD3000_Chart", "frmSD3000_DataLog"}
                ' The form name doubles as the failure message, so a failing run names the screen
                ' that did not open.
                Assert.True(MGE_CheckIsFormOpened(frm), frm)
            Next
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub ConfigFieldsAndXSTableWrittenIntoTrab()
        OnUiThread()
        Try
            NewFile("SD3000/V2")
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config
            ' The negative offset is expected back as its 16-bit two's-complement value: 65536 − 5
            ' = 65531.
            cfg.nUpDowOffSet.Value = -5
            ' n counts the messages said before the save, so Skip(n) compares only the ones this
            ' save raised.
            Dim ok As Boolean, n = ModelJobs.Said.Count
            Ui.WithDialogs(Sub()
                               cfg.dgViewLinXS.Rows(0).Cells(1).Value = "12"
                               ' The non-numeric output is refused with one message and saved as
                               ' 0, while the numeric input 12 is kept.
                               cfg.dgViewLinXS.Rows(0).Cells(2).Value = "abc"
                               ok = cfg.FunBlnSalvarConfigDB_SD3000()
                           End Sub, answer:=AddressOf ModelJobs.Answer)
            Assert.True(ok)
            Assert.Equal({"Valor não numérico."}, ModelJobs.Said.Skip(n))
            Assert.Equal(65531, ModelJobs.Cfg("SD3000_Config", "OSETMA"))
            Assert.Equal(12, ModelJobs.Cfg("SD3000_Config", "LINIXS01"))
            Assert.Equal(0, ModelJobs.Cfg("SD3000_Config", "LINOXS01"))
        Finally
            CloseFile()
        End Try
    End Sub

    ''' <summary>Two decimals and back to none rescale the maximum indication there and back, so ENGH keeps its value.</summary>
    <Fact>
    Public Sub DecimalPointChangeRescalesIndMax()
        OnUiThread()
        Try
            NewFile("SD3000/V2")
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config
            Ui.WithDialogs(Sub()
                               cfg.nUpDowIndMax.Value = 50
                               ' Index 2 gives two decimals, so the maximum is divided by 100 and
                               ' 50 becomes 0.5; index 0 multiplies it back to 50.
                               cfg.cmbPontoDecimal.SelectedIndex = 2
                               Assert.Equal(0.5D, cfg.nUpDowIndMax.Value)
                               cfg.cmbPontoDecimal.SelectedIndex = 0
                               Assert.True(cfg.FunBlnSalvarConfigDB_SD3000())
                           End Sub, answer:=AddressOf ModelJobs.Answer)
            ' ENGH is read after returning to no decimals, so it must equal the value typed before
            ' the change.
            Assert.Equal(50, ModelJobs.Cfg("SD3000_Config", "ENGH"))
        Finally
            CloseFile()
        End Try
    End Sub

    ''' <summary>With two decimals, the XS and RS tables sorted ascending and a row moved down keep the decimals of each point.</summary>
    <Fact>
    Public Sub LinTablesSortedAndMovedKeepDecimals()
        OnUiThread()
        Try
            NewFile("SD3000/V1")
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config
            ' Two decimals are set before the values are typed, so 2.25 and 1.75 must survive the
            ' sort and the move unrounded.
            cfg.cmbPontoDecimal.SelectedIndex = 2
            For Each t In {"XS", "RS"}
                ' Both tables share one naming scheme, so the grid and its buttons are found by
                ' swapping in the table suffix.
                Dim g = CType(cfg.Controls.Find("dgViewLin" & t, True)(0), DataGridView)
                ' rows reads the first two rows as input, output, input, output at the moment it
                ' is called.
                Dim rows = Function() {CDbl(g.Rows(0).Cells(1).Value), CDbl(g.Rows(0).Cells(2).Value), CDbl(g.Rows(1).Cells(1).Value), CDbl(g.Rows(1).Cells(2).Value)}
                Front(g)
                g.Rows(0).Cells(1).Value = 2.25 : g.Rows(0).Cells(2).Value = 1.5 : g.Rows(1).Cells(1).Value = 1.75 : g.Rows(1).Cells(2).Value = 2.5
                ' The input box takes the sort's end point. 2 sorts rows 0 and 1 by input, so
                ' (2.25, 1.5) and (1.75, 2.5) swap.
                Ui.WithDialogs(Sub() Tap(cfg.Controls.Find("cmdOrdenarCrescenteLIN_" & t, True)(0)), answer:=Typing("2"))
                Assert.Equal({1.75, 2.5, 2.25, 1.5}, rows())
                ' Moving row 0 down swaps it back with row 1, which restores the typed order.
                g.CurrentCell = g.Rows(0).Cells(1)
                Ui.WithDialogs(Sub() Tap(cfg.Controls.Find("cmd" & t & "_MoveDownLine", True)(0)), answer:=Typing(""))
                Assert.Equal({2.25, 1.5, 1.75, 2.5}, rows())
            Next
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub DownloadAndUploadThroughDwlUp()
        ' Register 15, preset to 9, is what the upload brings into OSETMA, and the job's first
        ' assertion checks that.
        Online(19, {15, 9}, Sub()
                Assert.Equal(9, ModelJobs.Cfg("SD3000_Config", "OSETMA"))
                MyProject.Forms.frmSD3000_Config.nUpDowOffSet.Value = 42
                Pick("nCommunication")
                Ui.WithDialogs(Sub()
                                   ' The download is waited on until the offset 42 set on the
                                   ' screen reaches register 15.
                                   Tap(MyProject.Forms.frmSD3000_Dwl_Up.cmdDownload)
                                   Run(Function() Regs(15)(0) = 42)
                               End Sub)
                Assert.Equal(42, Regs(15)(0))
                ' The instrument's value is then changed to 17, so the upload must read it back
                ' rather than keep 42.
                Regs(15, v:=17)
                Ui.WithDialogs(Sub()
                                   Tap(MyProject.Forms.frmSD3000_Dwl_Up.cmdUpload)
                                   Run(Function() ModelJobs.Cfg("SD3000_Config", "OSETMA") = 17)
                               End Sub)
                Assert.Equal(17, ModelJobs.Cfg("SD3000_Config", "OSETMA"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub ToolsOnlineDownloadAndUploadOverTheOpenWorkspaceThenReadingsReachTheConfiguration()
        ' The same check runs once after Download and once after Upload, each time over a
        ' workspace opened first (opened True).
        For Each dwl In {True, False}
            Online(19, {}, Sub()
                    Regs(9, v:=321) ' CXSV, read only by the cyclic poll
                    ' The message names the pass, Download True or Download False, that did not
                    ' show the reading.
                    Assert.True(Run(Function() MyProject.Forms.frmSD3000_Config.txtCalReg40003XS.Text = "321"), "Download " & dwl)
                            End Sub, True, dwl)
        Next
    End Sub

    <Fact>
    Public Sub StatusForceAndResetRelay1WriteRSA()
        Online(34, {22, 5, 24, 5, 26, 5}, Sub() ' DAL2, SPAL2, TMDESC: model 34's screen takes 1 and up
                Assert.Equal(5, ModelJobs.Cfg("SD3000_Config", "TMDESC")) ' model 34's upload kept
                Pick("nVizualizarStatus")
                Dim st As frmSD3000_MonitoraStatus = MyProject.Forms.frmSD3000_MonitoraStatus
                Ui.WithDialogs(Sub() Tap(st.cmdForceRele1))
                Assert.True(Run(Function() Regs(45)(0) = 4))
                Ui.WithDialogs(Sub() Tap(st.cmdResetRele1))
                ' Reset is checked only as leaving 4, not as reaching a given value.
                Assert.True(Run(Function() Regs(45)(0) <> 4))
                        End Sub)
    End Sub

    <Fact>
    Public Sub XSTableSortedAscendingAndMultipliedThenWrittenIntoTrab()
        OnUiThread()
        Try
            NewFile("SD3000/V1")
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config, g = cfg.dgViewLinXS, n = ModelJobs.Said.Count
            ' Rows typed out of order, (30, 3), (10, 1), (20, 2), become (10, 1), (20, 2), (30, 3)
            ' when sorted ascending up to point 3.
            For Each r In {({0, 30, 3}), ({1, 10, 1}), ({2, 20, 2})}
                g.Rows(r(0)).Cells(1).Value = r(1) : g.Rows(r(0)).Cells(2).Value = r(2)
            Next
            ' Unlike Typing, this handler sets OK on every box and fills the text only when a
            ' TextBox is present.
            Ui.WithDialogs(Sub() Tap(cfg.cmdOrdenarCrescenteLIN_XS), answer:=Sub(f)
                                                                                  Dim t = ModelJobs.AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                                                                                  If t IsNot Nothing Then t.Text = "3"
                                                                                  f.DialogResult = DialogResult.OK
                                                                              End Sub)
            cfg.radioFatorMulXS.Checked = True
            ' Factor x is refused with one message; factor 2 then doubles the outputs 1, 2, 3 into
            ' 2, 4, 6, while the inputs stay 10, 20, 30.
            For Each fator In {"x", "2"}
                cfg.txtFatorMulXS.Text = fator
                Ui.WithDialogs(Sub() Tap(cfg.cmdFatorMulXS), answer:=AddressOf ModelJobs.Answer)
            Next
            Assert.Equal(1, ModelJobs.Said.Count - n) ' the non-numeric factor is refused
            Ui.WithDialogs(Sub() Assert.True(cfg.FunBlnSalvarConfigDB_SD3000()))
            ' The expected list alternates LINIXS and LINOXS values for each index from 01 to 03.
            Assert.Equal({10.0, 2, 20, 4, 30, 6}, {"LINIXS01", "LINOXS01", "LINIXS02", "LINOXS02", "LINIXS03", "LINOXS03"}.Select(Function(m) ModelJobs.Cfg("SD3000_Config", m)))
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroXSAndSerialThroughTheInstrument()
        OnUiThread()
        ModelJobs.Calibrate(19, "SD3000/V1", "cmdZeroEscalaXS")
    End Sub

    <Fact>
    Public Sub DataLogNewFileRegistersReadingsTwice()
        Dim log = ModelJobs.WorkingFiles("sd.Log")(0)
        Online(19, {9, 321}, Sub()
                NewLog("sd.Log", 2)
                ' Register 9, preset to 321, becomes XS in both readings. With no separator each
                ' row runs Index, TAG and XS together, so 0, P0 and 321 give 0P0321.
                Assert.Equal({"0P0321", "1P1321"}, Rows(log, "SELECT [Index], TAG, XS FROM SD3000_Log ORDER BY [Index]"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub TrendStartRecordsReadingsIntoTheHistoryThenStop()
        Dim his = ModelJobs.WorkingFiles("SD3000.his")(0)
        Online(19, {9, 250}, Sub()
                Pick("nGrafico")
                Assert.True(Opens("frmSD3000_Chart"))
                Dim c As frmSD3000_Chart = MyProject.Forms.frmSD3000_Chart
                Ui.WithDialogs(Sub() Tap(c.cmdHistorico), answer:=AddressOf ModelJobs.Answer) ' a history file of another model is refused
                ' A new history file named SD3000.his is made and its window closed, so the trend
                ' records into that file.
                Ui.WithDialogs(Sub() MyProject.Forms.frmHistorico.cmdNovo.PerformClick(), answer:=ModelJobs.FileAnswer("SD3000.his"))
                MyProject.Forms.frmHistorico.Close()
                ' Messages are counted from here, so the chart's updates during recording are
                ' checked on their own.
                Dim n = ModelJobs.Said.Count
                Ui.WithDialogs(Sub()
                                   Tap(c.cmdIniciar)
                                   Ui.Pump(2000)
                                   ' Each tap flips the caption between Continuar and Pausar, so
                                   ' the second Continuar comes from the third tap. Pumping a
                                   ' second between taps lets recording go on.
                                   For Each t In {"Continuar", "Pausar", "Continuar"} ' pause: rows still stored, the chart not redrawn
                                       Tap(c.cmdPausarTrend)
                                       Assert.Equal(t, c.cmdPausarTrend.Text)
                                       Ui.Pump(1000)
                                   Next
                                   Tap(c.cmdParar)
                                   Assert.Equal("Pausar", c.cmdPausarTrend.Text) ' stop clears the pause
                               End Sub, answer:=AddressOf ModelJobs.Answer)
                Dim jpg = IO.Path.ChangeExtension(his, "jpg")
                ' Deleting the picture first makes the length check below prove that this save
                ' wrote it.
                IO.File.Delete(jpg)
                Assert.Empty(ModelJobs.Said.Skip(n)) ' no error box from the chart's updates
                Ui.WithDialogs(Sub() Tap(c.Controls.Find("cmdSaveChart", True)(0)), answer:=ModelJobs.FileAnswer(jpg))
                Assert.True(New IO.FileInfo(jpg).Length > 0)
                IO.File.Delete(jpg) ' see FileAnswer
                ' Register 9, preset to 250, must appear among the CXSV values recorded during the
                ' trend.
                Assert.Contains("250", Rows(his, "SELECT CXSV FROM SD3000_Grafico"))
                TwoDaysShowFortyEightHours(c)
                        End Sub)
    End Sub

    <Fact>
    Public Sub LigaDesligaAndSRETWriteTheInstrument()
        Online(34, {22, 5, 24, 5, 26, 5}, Sub()
                Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config
                ' Each pair holds a button and the value register 45 must reach: Liga gives 8 and
                ' Desliga gives 2. The pairs are Object arrays, so CInt recovers the number.
                For Each st In {({cfg.btnLiga, 8}), ({cfg.btnDesliga, 2})}
                    Ui.WithDialogs(Sub() Tap(st(0)))
                    Assert.True(Run(Function() Regs(45)(0) = CInt(st(1))), CStr(st(1)))
                Next
                ' The slider value 30 is expected in register 46 after dwlSRET is tapped.
                cfg.trbRetVal.Value = 30
                Ui.WithDialogs(Sub() Tap(cfg.dwlSRET))
                Assert.True(Run(Function() Regs(46)(0) = 30))
                ' With no timer rows in the Modbus table, the configuration's and the chart's timer boxes keep their text and the update reports False.
                Pick("nGrafico")
                Assert.True(Opens("frmSD3000_Chart"))
                Dim c As frmSD3000_Chart = MyProject.Forms.frmSD3000_Chart
                ' Removing these three rows is what leaves no timer rows for the updates below.
                gdbTrab.Execute("DELETE FROM SD3000_Modbus WHERE Mnemonico IN ('CA', 'INJT', 'DESCT')")
                For Each t In {cfg.txtTempIntervalo, c.txtTempIntervalo}
                    t.Text = "7"
                Next
                Assert.Equal({False, False}, {cfg.funblnUpdateStatusTimer(), c.funblnUpdateStatusTimer()})
                Assert.Equal({"7", "7"}, {cfg.txtTempIntervalo.Text, c.txtTempIntervalo.Text})
                        End Sub)
    End Sub
    ''' <summary>Opens the linearization graph from the configuration; edit runs on it, then Validar or Cancelar.</summary>
    Private Shared Sub Graph(ByVal edit As Action(Of frmSD3000_RepGrafLin), ByVal validar As Boolean)
        Ui.WithDialogs(Sub() Tap(MyProject.Forms.frmSD3000_Config.cmdLinAnaGrafico), answer:=Sub(f)
                                                                                             ' Boxes other than the graph form are answered by
                                                                                             ' ModelJobs.Answer.
                                                                                             Dim g = TryCast(f, frmSD3000_RepGrafLin)
                                                                                             If g Is Nothing Then ModelJobs.Answer(f) : Return
                                                                                             ' BeginInvoke posts the edit and the button click to
                                                                                             ' the graph form's thread. They run after this
                                                                                             ' handler returns, once the form's own message loop
                                                                                             ' is running.
                                                                                             g.BeginInvoke(Sub()
                                                                                                               edit(g)
                                                                                                               ' Call is needed because a VB statement cannot begin
                                                                                                               ' with an If expression; the expression picks the
                                                                                                               ' button according to validar.
                                                                                                               Call If(validar, g.cmdValidar, g.cmdCancelar).PerformClick()
                                                                                                           End Sub)
                                                                                         End Sub)
    End Sub

    <Fact>
    Public Sub LinearizationGraphValidarCopiesBackXSAndRSAndCancelarKeepsThem()
        OnUiThread()
        Try
            NewFile("SD3000/V1")
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config, n = ModelJobs.Said.Count
            Graph(Sub(g)
                      g.dgViewLinXS.Rows(0).Cells(2).Value = "40000" ' out of range: refused, 0
                      g.dgViewLinXS.Rows(1).Cells(2).Value = "33"
                      g.dgViewLinRS.Rows(1).Cells(1).Value = "44"
                  End Sub, True)
            ' Only the out-of-range 40000 raises a message; 33 and 44 are accepted.
            Assert.Equal(1, ModelJobs.Said.Count - n)
            ' Cancelar discards 99, so LINOXS02 below stays 33.
            Graph(Sub(g) g.dgViewLinXS.Rows(1).Cells(2).Value = "99", False)
            Ui.WithDialogs(Sub() Assert.True(cfg.FunBlnSalvarConfigDB_SD3000()))
            Assert.Equal({0.0, 33, 44}, {"LINOXS01", "LINOXS02", "LINIRS02"}.Select(Function(m) ModelJobs.Cfg("SD3000_Config", m)))
            ' Points typed several steps at once (até 10 › 5 › 8, De 1 › 3 › 1) keep one row per point in
            ' both tables; a drag ending while the chart is selected (NovoXY_XS/RS) keeps them too.
            Dim pts = ""
            Graph(Sub(g)
                      Try
                          g.nUDNumFinalRegXS.Value = 5 : g.nUDNumInicialRegXS.Value = 3 : g.nUDNumInicialRegXS.Value = 1 : g.nUDNumFinalRegXS.Value = 8
                          g.nUDNumFinalRegRS.Value = 5 : g.nUDNumInicialRegRS.Value = 3 : g.nUDNumInicialRegRS.Value = 1 : g.nUDNumFinalRegRS.Value = 8
                          g.NovoXY_XS() : g.NovoXY_RS()
                          pts = String.Join(",", g.dgViewLinXS.Rows.Cast(Of DataGridViewRow).Concat(g.dgViewLinRS.Rows.Cast(Of DataGridViewRow)).Select(Function(x) CStr(x.Cells(0).Value)))
                      Catch ex As Exception
                          pts = ex.Message
                      End Try
                  End Sub, False)
            Assert.Equal("1,2,3,4,5,6,7,8,1,2,3,4,5,6,7,8", pts)
        Finally
            CloseFile()
        End Try
    End Sub

    <Fact>
    Public Sub HabilitaAjustesPasswordThenDACommandsWriteTheInstrument()
        OnUiThread()
        ' The Finally here also drops frmSD3000_Calibracao, which Online does not do.
        Using New Instrument(19)
            Try
                Upload()
                Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config, n = ModelJobs.Said.Count
                ' Password 1 is refused with one Wrong password! message, and 9999 is then
                ' accepted.
                For Each pw In {"1", "9999"}
                    Ui.WithDialogs(Sub()
                                       Tap(cfg.cmdPassword)
                                       Run(Function() True)
                                   End Sub, answer:=Typing(pw))
                Next
                Assert.Equal({"Wrong password!"}, ModelJobs.Said.Skip(n))
                Assert.True(Run(Function() cfg.cmdPassword.Text = "Desabilita Ajustes")) ' the instrument's bit 512 (register 17) clear: adjustments shown
                ' DA1, DA2 and DA4 land in registers 30, 31 and 33; register 32 reads 0 because
                ' nDUDA3 is left untouched.
                cfg.nDUDA1.Value = 100 : cfg.nDUDA2.Value = 7 : cfg.nDUDA4.Value = 9
                Ui.WithDialogs(Sub() Tap(cfg.cmdSendCmdDAs))
                Assert.True(Run(Function() Regs(30)(0) = 100))
                Assert.Equal({7, 0, 9}, {Regs(31)(0), Regs(32)(0), Regs(33)(0)})
                Assert.Equal(9, ModelJobs.Cfg("SD3000_Config", "DA4"))
            Finally
                ' Assigning Nothing to a My.Forms default instance disposes it, so the next access
                ' creates a new form.
                MyProject.Forms.frmSD3000_Calibracao = Nothing
                CloseFile()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub DataLogAtualizarLinXSExportarDeleteAndGraficoFt()
        Dim w = ModelJobs.WorkingFiles("sd2.Log", "sd2.xls"), log = w(0), xls = w(1)
        Online(19, {9, 321}, Sub()
                Dim dl = NewLog("sd2.Log", 2), g = dl.dgLog
                Dim n = ModelJobs.Said.Count
                Ui.WithDialogs(Sub() g.Rows(0).Cells("colBrixMel").Value = "x", answer:=AddressOf ModelJobs.Answer) ' refused: 0
                Assert.Equal(1, ModelJobs.Said.Count - n)
                Ui.WithDialogs(Sub() g.Rows(1).Cells("colBrixMel").Value = "7", answer:=AddressOf ModelJobs.Answer) ' saved at once into the edited row's record
                ' Only the record with Index 1 holds BrixMel 7, which shows the edit went to its
                ' own row.
                Assert.Equal({"1"}, Rows(log, "SELECT [Index] FROM SD3000_Log WHERE BrixMel = 7"))
                ' Row 1 is unselected, so the transfer below takes only row 0, while the export
                ' still includes row 1's 66.
                g.Rows(0).Cells("colBrixMassa").Value = "55" : g.Rows(1).Cells("colBrixMassa").Value = "66" : g.Rows(1).Cells("ColSelect").Value = False
                Ui.WithDialogs(Sub() Tap(dl.cmdLogAtualizar), answer:=AddressOf ModelJobs.Answer)
                ' The update adds no message beyond the one for the refused x.
                Assert.Equal(1, ModelJobs.Said.Count - n)
                Ui.WithDialogs(Sub() Tap(dl.cmbTransfLinXS), DialogResult.Yes)
                ' Row 0 gives the XS reading 321 as input and BrixMassa 55 as output; point 02
                ' stays 0 because row 1 was not selected.
                Assert.Equal({321.0, 55, 0}, {"LINIXS01", "LINOXS01", "LINIXS02"}.Select(Function(m) ModelJobs.Cfg("SD3000_Config", m)))
                Ui.WithDialogs(Sub() Tap(dl.cmdExportar), answer:=ModelJobs.FileAnswer(xls))
                Assert.Contains("66", IO.File.ReadAllText(xls))
                g.CurrentCell = g.Rows(0).Cells(1)
                ' OnMouseClick and ToolStripItem.OnClick are protected, so reflection is used to
                ' raise the right-click on row 0 and the delete menu item's click.
                GetType(DataGridView).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                Ui.WithDialogs(Sub() GetType(ToolStripItem).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dl.MnuApagarReg, {EventArgs.Empty}), DialogResult.Yes)
                ' After row 0 is deleted, the remaining record holds BrixMassa 66 and reads Index
                ' 0.
                Assert.Equal({"0:66"}, Rows(log, "SELECT [Index], BrixMassa FROM SD3000_Log", ":"))
                n = ModelJobs.Said.Count
                Ui.WithDialogs(Sub() Tap(dl.cmdGraficoRSxT), answer:=AddressOf ModelJobs.Answer)
                Assert.Empty(ModelJobs.Said.Skip(n))
                Dim s As Object = MyProject.Forms.frmSD3000_Chart_Log.chartControl.Charts(0).Series(0) ' XS against Date_Time
                Assert.Equal({321.0}, Enumerable.Cast(Of Double)(s.Values))
                ' The X value is an OLE Automation date, so the reading taken during this test
                ' lies within the last hour.
                Assert.InRange(CDbl(s.XValues(0)), Now.AddHours(-1).ToOADate(), Now.ToOADate())
                Dim cl = MyProject.Forms.frmSD3000_Chart_Log, s1 As Object = cl.chartControl.Charts(0).Series(1) ' Brix Mel: the same TAG labels as XS
                Assert.Equal(Enumerable.Cast(Of String)(s.Labels), Enumerable.Cast(Of String)(s1.Labels))
                ' The end moment joins the date from one picker with the time of day from the
                ' other.
                Dim fin = cl.dtpDataFinal.Value.Date + cl.dtpTimeFinal.Value.TimeOfDay
                Ui.WithDialogs(Sub()
                                   ' Both start pickers get the same moment, 30 s before the end,
                                   ' which gives a 30-second range.
                                   cl.dtpDataInicial.Value = fin.AddSeconds(-30)
                                   cl.dtpTimeInicial.Value = fin.AddSeconds(-30)
                               End Sub, answer:=AddressOf ModelJobs.Answer)
                Dim pv = TryCast(cl.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nevron.Chart.NDateTimeAxisPagingView)
                ' A missing paging view is turned into 0, so the assertion fails with a value
                ' instead of a null reference.
                Assert.Equal(30 * TimeSpan.TicksPerSecond, If(pv Is Nothing, 0, pv.Length.Ticks)) ' a range under a minute is paged in seconds
                TwoDaysShowFortyEightHours(cl)
                cl.Close()
                        End Sub)
    End Sub

    <Fact>
    Public Sub LinTablesXSAndRSRowAddedBelowDeletedMovedSortedDescendingAndModbusValueAdded()
        Online(19, {9, 7, 148, 8}, Sub() ' CXSV, CRSV: the readings the monitoring boxes show
            Dim cfg As frmSD3000_Config = MyProject.Forms.frmSD3000_Config, n = ModelJobs.Said.Count
            For Each t In {"XS", "RS"}
                Dim g = CType(cfg.Controls.Find("dgViewLin" & t, True)(0), DataGridView)
                Front(g)
                Dim b = Sub(name As String, s As String) Ui.WithDialogs(Sub() Tap(cfg.Controls.Find(name.Replace("?", t), True)(0)), answer:=Typing(s))
                Dim rows = Function() String.Join(" ", Enumerable.Range(0, 4).Select(Function(i) CInt(g.Rows(i).Cells(1).Value) & "/" & CInt(g.Rows(i).Cells(2).Value)))
                ' i from 0 to 2 gives rows 10/1, 20/2 and 30/3, while row 3 stays 0/0.
                For i = 0 To 2 : g.Rows(i).Cells(1).Value = 10 * i + 10 : g.Rows(i).Cells(2).Value = i + 1 : Next
                g.CurrentCell = g.Rows(1).Cells(1)
                ' With row 1 current, the added blank row lands at index 1.
                b("cmdAddLineDown?", "")
                Assert.Equal("10/1 0/0 20/2 30/3", rows())
                ' Deleting row 1 shifts the rows below it up and leaves a blank at index 3.
                b("cmdDelLine?", "")
                Assert.Equal("10/1 20/2 30/3 0/0", rows())
                ' Row 1, holding 30/3 after the delete, moves down past 20/2.
                b("cmd?_MoveDownLine", "")
                Assert.Equal("10/1 30/3 20/2 0/0", rows())
                For Each s In {"x", "99", "3"} : b("cmdOrdenarDecrescenteLIN_?", s) : Next ' a non-numeric end point or one past the 50 rows is refused
                Assert.Equal("30/3 20/2 10/1 0/0", rows())
                ' Register 9, preset to 7, shows in the XS box, and register 148, preset to 8,
                ' shows in the RS box.
                Dim v = If(t = "XS", "7", "8")
                Assert.True(Run(Function() cfg.Controls.Find("txtCalReg4000" & If(t = "XS", "3XS", "4RS"), True)(0).Text = v))
                g.CurrentCell = g.Rows(3).Cells(1)
                ' Adding the value on row 3 copies the shown reading into its input and leaves the
                ' output 0.
                b("cmdAddValor?", "")
                Assert.Equal("30/3 20/2 10/1 " & v & "/0", rows())
            Next
            ' Two refusals per table, x and 99, give four messages.
            Assert.Equal(4, ModelJobs.Said.Skip(n).Count(Function(s) s.StartsWith("Valor não válido")))
            Ui.WithDialogs(Sub() Assert.True(cfg.FunBlnSalvarConfigDB_SD3000()))
            Assert.Equal({30.0, 7, 30, 8}, {"LINIXS01", "LINIXS04", "LINIRS01", "LINIRS04"}.Select(Function(m) ModelJobs.Cfg("SD3000_Config", m)))
        End Sub)
    End Sub

    <Fact>
    Public Sub DataLogExistingFileOpenedThenLinRSIntoTheRSTable()
        ModelJobs.WorkingFiles("sd3.Log", "sd4.Log")
        Online(19, {9, 111, 148, 222}, Sub()
            Dim dl = NewLog("sd3.Log", 1)
            dl.dgLog.Rows(0).Cells("colBrixMassa").Value = "45"
            Ui.WithDialogs(Sub() Tap(dl.cmdLogAtualizar), answer:=AddressOf ModelJobs.Answer)
            Ui.WithDialogs(Sub() Tap(dl.cmdNovo), answer:=ModelJobs.FileAnswer("sd4.Log"))
            Ui.Pump(300)
            ' The new log sd4.Log starts with no rows besides the grid's blank new row.
            Assert.Equal(0, dl.dgLog.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Ui.WithDialogs(Sub() Tap(dl.cmdExistente), answer:=ModelJobs.FileAnswer("sd3.Log"))
            Ui.Pump(300)
            Assert.EndsWith("sd3.Log", dl.txtFilePath.Text)
            Ui.WithDialogs(Sub() Tap(dl.cmbTransfLinRS), DialogResult.Yes)
            ' Register 148, preset to 222, becomes the RS input, and the 45 saved in sd3.Log
            ' before switching files becomes its output.
            Assert.Equal({222.0, 45, 0}, {"LINIRS01", "LINORS01", "LINIRS02"}.Select(Function(m) ModelJobs.Cfg("SD3000_Config", m)))
        End Sub)
    End Sub
End Class
