' Drives the main window's Tools, View, Windows and Help menus by clicking their items from code,
' then checks the program's globals, its open forms, its registry value and the files it writes.
' Every test goes through the shared ProgramFixture and the Ui module: Ui.WithDialogs closes or
' answers each modal window a click raises, and Ui.Shown records what those windows said. Most
' tests end with CloseAll or CloseFile so the next test starts with no MDI children. HisFile
' builds a small trend-history database in a temp folder, and the export and history tests load
' it. Globals a test changes, such as the online status or the polling flag, are set back before
' its asserts.
Imports SellaTra.My

''' <summary>Tools, View, Windows and Help menus of the main window.</summary>
<Collection("Program")>
Public Class ToolsTests
    ''' <summary>
    ''' The fixture shared by the "Program" collection; it gives access to the one main form all
    ''' tests drive.
    ''' </summary>
    Private ReadOnly P As ProgramFixture
    ''' <summary>
    ''' Temp folder for the history, spreadsheet and log files these tests create; the constructor
    ''' creates it, and CreateDirectory does nothing if it already exists.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "sellatra_tools")

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
        Directory.CreateDirectory(Dir)
    End Sub

    ''' <summary>
    ''' Closes every MDI child through the Windows menu, then pumps messages so the forms are really
    ''' gone before the next assert.
    ''' </summary>
    Private Sub CloseAll()
        P.Main.CloseAllToolStripMenuItem.PerformClick()
        Ui.Pump(100)
    End Sub

    <Fact>
    Public Sub PreferencesTakeEffectOnSair()
        ' Kept so the shared global can be restored at the end of the test.
        Dim keep As Integer = gintAjusteTCPDL200
        P.Main.mnuPreferencia.PerformClick()
        Dim f As frmPreferencia = MyProject.Forms.frmPreferencia
        f.chkGeraArquivo.Checked = Not gblnGeraArqCaliDM
        ' The global already matches the box before Sair is pressed, so ticking the box updates it
        ' at once.
        Assert.Equal(f.chkGeraArquivo.Checked, gblnGeraArqCaliDM)
        f.chkGeraArquivo.Checked = False
        f.nUDAjusteTCPDL200.Value = 42
        ' Sair applies the up-down value: 42 lies within 10..150, so it reaches the global
        ' unchanged.
        f.cmdSair.PerformClick()
        Assert.Equal(42, gintAjusteTCPDL200)
        Assert.False(gblnGeraArqCaliDM)
        ' Out of range: the up-down keeps the value inside 10..150.
        P.Main.mnuPreferencia.PerformClick()
        f = MyProject.Forms.frmPreferencia
        ' Setting Text rather than Value skips the control's own range check; Sair still stores
        ' the clamped 150.
        f.nUDAjusteTCPDL200.Text = "500"
        f.cmdSair.PerformClick()
        Assert.Equal(150, gintAjusteTCPDL200)
        gintAjusteTCPDL200 = keep
    End Sub

    <Fact>
    Public Sub ViewWindowsAndAbout()
        ' Unchecking first gives the click a known starting state; the asserts only require the
        ' menu check and the bar's visibility to agree.
        P.Main.ToolBarToolStripMenuItem.Checked = False
        P.Main.ToolBarToolStripMenuItem.PerformClick()
        Assert.Equal(P.Main.ToolBarToolStripMenuItem.Checked, P.Main.tbToolBar.Visible)
        P.Main.StatusBarToolStripMenuItem.PerformClick()
        Assert.Equal(P.Main.StatusBarToolStripMenuItem.Checked, P.Main.sbStatusBar.Visible)
        ' Shows both bars again whichever way the clicks left them, so later tests see the usual
        ' main window.
        If Not P.Main.tbToolBar.Visible Then P.Main.ToolBarToolStripMenuItem.PerformClick()
        If Not P.Main.sbStatusBar.Visible Then P.Main.StatusBarToolStripMenuItem.PerformClick()
        P.Main.AboutToolStripMenuItem.PerformClick()
        P.Main.mnuPreferencia.PerformClick()
        Ui.Pump(100)
        ' About and Preferences both open as MDI children of the main window, so there are exactly
        ' two.
        Assert.Equal(2, P.Main.MdiChildren.Length)
        P.Main.TileVerticalToolStripMenuItem.PerformClick()
        Dim a = P.Main.MdiChildren
        ' After Tile Vertical the two windows sit side by side, so their Left values differ; after
        ' Tile Horizontal they are stacked, so their Top values differ.
        Assert.NotEqual(a(0).Left, a(1).Left)
        P.Main.TileHorizontalToolStripMenuItem.PerformClick()
        Assert.NotEqual(P.Main.MdiChildren(0).Top, P.Main.MdiChildren(1).Top)
        P.Main.CascadeToolStripMenuItem.PerformClick()
        CloseAll()
        Assert.Empty(P.Main.MdiChildren)
    End Sub

    <Fact>
    Public Sub LanguageSwitchWritesRegistryAndRelabels()
        ' The export form is opened before the switch to check that an open form is relabelled
        ' too.
        P.Main.mnuExport.PerformClick()
        Dim x As frmExportToExcel = MyProject.Forms.frmExportToExcel
        P.Main.AboutToolStripMenuItem.PerformClick()
        Dim cal As frmXM210Calibration = MyProject.Forms.frmXM210Calibration
        cal.Show()
        ' The language switch raises modal windows, which WithDialogs closes with OK.
        Ui.WithDialogs(Sub() P.Main.mnuLangEnglish.PerformClick())
        ' The XM210 calibration screen open at the switch takes the new language too, and the old one back.
        Assert.Equal(GetStrings(10237), cal.tabGeral.Text)
        ' The About box open at the switch is rebuilt once, in the new language.
        Dim about = Application.OpenForms.OfType(Of frmAboutBox)().ToList()
        ' The English asserts use each Portuguese string id plus 10000, the value gintLanguage
        ' takes: for example 57 becomes 10057.
        Assert.Single(about) : Assert.Equal(GetStrings(10057), about(0).cmdFechar.Text)
        ' The switch is stored under the program's HKLM key as the text "2".
        Assert.Equal("2", My.Computer.Registry.LocalMachine.OpenSubKey("Software\LANNETOR\SellaTra").GetValue("linguagem"))
        Assert.Equal(10000, gintLanguage)
        Assert.Equal(GetStrings(10011), P.Main.FileMenu.Text)
        Assert.Equal(GetStrings(10111), x.cmbAbrir.Text)
        Ui.WithDialogs(Sub() P.Main.mnuLangPortuguese.PerformClick())
        Assert.Equal(0, gintLanguage)
        ' Back in Portuguese the File menu is checked against its literal caption as well as
        ' through GetStrings.
        Assert.Equal("&Arquivo", P.Main.FileMenu.Text)
        Assert.Equal(GetStrings(111), x.cmbAbrir.Text)
        Assert.Equal(GetStrings(57), Application.OpenForms.OfType(Of frmAboutBox)().Single().cmdFechar.Text)
        Assert.Equal(GetStrings(237), cal.tabGeral.Text)
        cal.Close()
        ' Refused while polling: a message, the language stays.
        gblnIsCommPolling.IsCommPoll = True
        Ui.Shown.Clear()
        Ui.WithDialogs(Sub() P.Main.mnuLangEnglish.PerformClick())
        gblnIsCommPolling.IsCommPoll = False
        Assert.Single(Ui.Shown) : Assert.Equal(0, gintLanguage)
        CloseAll()
    End Sub

    <Fact>
    Public Sub WebSiteOpensAtTheAddressItsCodeNames()
        ' Any modal window the browser raises is closed, so the click cannot block the test
        ' thread.
        Ui.WithDialogs(Sub() P.Main.mnuWebBrowser.PerformClick())
        Ui.Pump(200)
        ' The URL box holds the start address written in the browser form's code.
        Assert.Equal("http://www.vendor.example", MyProject.Forms.frmWebBrowser.Strip_txtURL.Text)
        CloseAll()
    End Sub
    ''' <summary>A trend-history file with one table of two sequences, as the charts write it.</summary>
    Friend Shared Function HisFile(ByVal name As String) As String
        ' Deleting any earlier copy gives each call a new, empty database at the same path.
        Dim f As String = Path.Combine(Dir, name)
        If File.Exists(f) Then File.Delete(f)
        Dim db As DAO.Database = DAODBEngine_definst.CreateDatabase(f, "")
        ' One table whose name follows the timestamped "_day" pattern of trend tables, with a
        ' sequence number and one channel.
        db.Execute("CREATE TABLE [20240101120000_day] (Sequencia INTEGER, Canal1 DOUBLE)")
        db.Execute("INSERT INTO [20240101120000_day] VALUES (1, 1.5)")
        db.Execute("INSERT INTO [20240101120000_day] VALUES (2, 2.5)")
        ' Sequence 2 gets two rows, so the export must write every row of a sequence: the value
        ' 3.5 appears only in the second row.
        db.Execute("INSERT INTO [20240101120000_day] VALUES (2, 3.5)")
        db.Close()
        Return f
    End Function

    <Fact>
    Public Sub ExportHistoryWritesOneSheetPerSequence()
        ' The spreadsheet is deleted first so the later Contains checks can only pass on newly
        ' written output.
        Dim his As String = HisFile("a.his"), xls As String = Path.Combine(Dir, "a.xls")
        File.Delete(xls)
        P.Main.mnuExport.PerformClick()
        Dim f As frmExportToExcel = MyProject.Forms.frmExportToExcel
        ' FileAnswer answers the open dialog with the history path, which the form then shows.
        Ui.WithDialogs(Sub() f.cmbAbrir.PerformClick(), answer:=ModelJobs.FileAnswer(his))
        Assert.Equal(his, f.txtFileOpened.Text)
        Ui.WithDialogs(Sub() f.cmdExport.PerformClick(), answer:=ModelJobs.FileAnswer(xls))
        Assert.Equal(xls, f.txtFileExported.Text)
        Dim t As String = File.ReadAllText(xls)
        ' One sheet per sequence: the names Sequencia_1 and Sequencia_2 come from the two distinct
        ' sequence values.
        Assert.Contains("Sequencia_1", t) : Assert.Contains("Sequencia_2", t) : Assert.Contains("3.5", t)
        ' A file with no table of the trend kind: message 269, nothing written.
        Dim other As String = Path.Combine(Dir, "b.his") : File.Delete(other)
        ' A database with no tables at all is a file with no trend table.
        DAODBEngine_definst.CreateDatabase(other, "").Close()
        Ui.WithDialogs(Sub() f.cmbAbrir.PerformClick(), answer:=ModelJobs.FileAnswer(other))
        Ui.Shown.Clear()
        Ui.WithDialogs(Sub() f.cmdExport.PerformClick(), answer:=ModelJobs.FileAnswer(Path.Combine(Dir, "b.xls")))
        ' The save dialog is itself recorded in Shown, which is why the count is two and not one.
        Assert.Equal(2, Ui.Shown.Count) ' the save dialog, then message 269
        Assert.False(File.Exists(Path.Combine(Dir, "b.xls")))
        f.cmdSair.PerformClick()
        ' Online the menu is refused.
        gintOnLineStatus = gcstOnlineState
        Ui.Shown.Clear()
        Ui.WithDialogs(Sub() P.Main.mnuExport.PerformClick())
        gintOnLineStatus = 0
        Assert.Single(Ui.Shown)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ADLoggerRegistersAndRemovesUsersAndExportsLog()
        Dim opened As Form = Nothing
        ' The menu shows frmADLogger modally; the answer captures the form and closes it so the
        ' click returns.
        Ui.WithDialogs(Sub() P.Main.mnuADLogger.PerformClick(), answer:=Sub(d)
                                                                              opened = d : d.Close()
                                                                          End Sub)
        Assert.IsType(Of frmADLogger)(opened)
        ' A separate instance shown modelessly can be driven field by field without blocking the
        ' test.
        Dim f As New frmADLogger
        f.Show()
        ' A wrong password keeps the user-manager group hidden, and the message it raises is
        ' closed.
        f.txtSenhaADLogger.Text = "0000"
        Ui.WithDialogs(Sub() f.btnConfirmar.PerformClick())
        Assert.False(f.gbADLogger.Visible)
        ' The accepted password reveals the database group used for the rest of the test.
        f.txtSenhaADLogger.Text = "1921681254"
        f.btnConfirmar.PerformClick()
        Assert.True(f.gbBancoADLog.Visible)
        ' Users of its own (others may have registered theirs in Users.mdb).
        Dim a As String = "adlana", b As String = "adlrui", ra As String = a & " S (" & a & ")", rb As String = b & " S (" & b & ")"
        For Each u As String In {a, b}
            f.txtNome.Text = u : f.txtSobrenome.Text = "S" : f.txtUser.Text = u : f.txtSenha.Text = u & "1"
            Ui.WithDialogs(Sub() f.btnCadastrar.PerformClick())
        Next
        ' An empty user name is refused: one message, and the row count stays the same.
        f.txtNome.Text = a : f.txtUser.Text = ""
        Ui.Shown.Clear()
        Dim n As Integer = f.lbUsers.Items.Count
        Ui.WithDialogs(Sub() f.btnCadastrar.PerformClick())
        Assert.Single(Ui.Shown) : Assert.Equal(n, f.lbUsers.Items.Count) ' a message, no row
        Assert.Contains(ra, f.lbUsers.Items.Cast(Of String))
        ' Checks the stored login: each user's password is the user name followed by "1".
        Assert.True(f.verificarCadastro(b, b & "1"))
        f.lbUsers.SelectedItem = ra
        ' Removal asks for confirmation, answered Yes.
        Ui.WithDialogs(Sub() f.btnRemover.PerformClick(), DialogResult.Yes)
        Dim users = f.lbUsers.Items.Cast(Of String).ToList()
        Assert.DoesNotContain(ra, users) : Assert.Contains(rb, users)
        Dim log As String = Path.Combine(Dir, "ad.log"), xls As String = Path.Combine(Dir, "ad.xls")
        ' The sample log is copied so the export and the later delete only touch the copy.
        File.Copy("ADLog.mdb", log, True) : File.Delete(xls)
        Ui.WithDialogs(Sub() f.cmdAbrir.PerformClick(), answer:=ModelJobs.FileAnswer(log))
        Assert.Equal(log, strADLogDBPath)
        Ui.WithDialogs(Sub() f.cmdExport.PerformClick(), answer:=ModelJobs.FileAnswer(xls))
        ' The result label shows the program's Portuguese message on success.
        Assert.Equal("Arquivo exportado!", f.lbInfo.Text)
        Assert.True(File.Exists(xls))
        ' A calibration logged to a log file that is gone: one message, and it goes on.
        File.Delete(log)
        Ui.Shown.Clear()
        ' Logging a calibration after the log file has been deleted shows one message; nothing is
        ' thrown.
        Ui.WithDialogs(Sub() f.KM710_ADLog(1, 1, "", 0, 0, 0, 0, 0, 0, 0, 0, "", ""))
        Assert.Single(Ui.Shown)
        ' Clearing also empties the global log path.
        f.cmdLimpar.PerformClick()
        Assert.Equal("", strADLogDBPath)
        ' The second user is removed too, so Users.mdb is left without this test's entries.
        f.lbUsers.SelectedItem = rb
        Ui.WithDialogs(Sub() f.btnRemover.PerformClick(), DialogResult.Yes)
        Assert.DoesNotContain(rb, f.lbUsers.Items.Cast(Of String))
        f.Close()
    End Sub
    <Fact>
    Public Sub WorkspaceAndChartOpenPerModelAndWaitWhileOnline()
        ' Each row is model item, expected explorer form name, expected chart form name.
        For Each m As String() In {New String() {"KM710/V1", "frmKM710_Explorer", "frmKM710_Chart"}, New String() {"XM101/V1", "frmXM101_Explorer", "frmXM101_Chart"}}
            ModelJobs.NewFile(m(0))
            ' Closes the windows that NewFile opened, so the name list holds only what the two
            ' menus open.
            CloseAll()
            P.Main.mnuConfiguracao.PerformClick()
            P.Main.mnuGrafico.PerformClick()
            Ui.Pump(100)
            Dim names = P.Main.MdiChildren.Select(Function(f) f.Name).ToList()
            Assert.Contains(m(1), names) : Assert.Contains(m(2), names)
            CloseAll()
        Next
        ' Online, both menus open nothing and only set flags that keep the request pending.
        gintOnLineStatus = gcstOnlineState
        P.Main.mnuConfiguracao.PerformClick()
        P.Main.mnuGrafico.PerformClick()
        gintOnLineStatus = 0
        Assert.Empty(P.Main.MdiChildren)
        Assert.True(gblnShowfrmConfigXM101) : Assert.True(gblnShowFormGrafico)
        ' The pending flags are cleared so later tests do not open these windows unasked.
        gblnShowfrmConfigXM101 = False : gblnShowFormGrafico = False
        ' DL200 has no chart: a message, and no window.
        ModelJobs.NewFile("DL200/V1")
        CloseAll()
        Ui.Shown.Clear()
        Ui.WithDialogs(Sub() P.Main.mnuGrafico.PerformClick())
        Assert.Single(Ui.Shown) : Assert.Empty(P.Main.MdiChildren)
        ' Closing the file answers No to its prompt; with no file open, the chart menu is
        ' disabled.
        Ui.WithDialogs(Sub() P.Main.mnuFileClose.PerformClick(), DialogResult.No)
        Assert.False(P.Main.mnuGrafico.Enabled)
    End Sub
    <Fact>
    Public Sub HistoryFileNewExistingOpenAndClose()
        ModelJobs.NewFile("XM101/V1")
        P.Main.mnuGrafico.PerformClick()
        MyProject.Forms.frmXM101_Chart.cmdHistorico.PerformClick()
        Dim h As frmHistorico = MyProject.Forms.frmHistorico
        Dim f1 As String = Path.Combine(Dir, "t1.his")
        If File.Exists(f1) Then File.Delete(f1)
        ' Novo creates the history file chosen in the dialog and stores its path in the trend
        ' data.
        Ui.WithDialogs(Sub() h.cmdNovo.PerformClick(), answer:=ModelJobs.FileAnswer(f1))
        Assert.Equal(f1, gstructDadosTrend.strPathFileHistoricoTrend)
        Dim db As DAO.Database = DAODBEngine_definst.OpenDatabase(f1)
        ' Three rows with sequences 1, 1 and 2; the grid lists sequences, so it shows two rows.
        For Each r As String In {"1, 1, 20.5, '01/01/2024 10:00:00'", "1, 2, 21, '01/01/2024 10:00:01'", "2, 1, 30.25, '01/01/2024 11:00:00'"}
            ' Written into the XM101_Grafico table that Novo created, with a column list that
            ' leaves out TempAmbiente.
            db.Execute("INSERT INTO XM101_Grafico (Sequencia, [Index], EAI1, Date_Time, Tipo_Equip) VALUES (" & r & ", 12)")
        Next
        db.Close()
        ' A file without a trend table is refused, and the list stays empty.
        Dim f2 As String = HisFile("t2.his")
        ' t2.his has only the "_day" table, so it is refused and the grid stays empty.
        Ui.WithDialogs(Sub() h.cmdExistente.PerformClick(), answer:=ModelJobs.FileAnswer(f2))
        Assert.Equal(0, h.dgridHistorico.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        Ui.WithDialogs(Sub() h.cmdExistente.PerformClick(), answer:=ModelJobs.FileAnswer(f1))
        Assert.Equal(2, h.dgridHistorico.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        db = DAODBEngine_definst.OpenDatabase(f1)
        ' Loading the file added the TempAmbiente column that the inserted rows lacked.
        Assert.True(MOD_FunBool_CampoExistente(db, "XM101_Grafico", "TempAmbiente")) ' the missing field was added
        db.Close()
        ' Row 1 is the second grid row, sequence 2, which Ok stores as the selected sequence.
        h.dgridHistorico.CurrentCell = h.dgridHistorico.Rows(1).Cells(0)
        Ui.WithDialogs(Sub() h.cmdOk.PerformClick())
        Assert.Equal(2, gstructDadosTrend.sintHistoricoSequencia)
        Ui.WithDialogs(Sub() h.cmdCancelar.PerformClick())
        Assert.False(h.Visible)
        ModelJobs.CloseFile()
    End Sub
    <Fact>
    Public Sub UserScaleOfTheOlderTrendIsKeptOnOk()
        ModelJobs.NewFile("PSM750A/V1")
        P.Main.mnuGrafico.PerformClick()
        MyProject.Forms.frmVBChartPSM750A.cmdEscUser.PerformClick()
        Dim u As frmEscalaUsuarioTrend = MyProject.Forms.frmEscalaUsuarioTrend
        ' The asserts show the values typed in the X boxes end up in the Y limits of the chart
        ' settings; unticking the automatic scale gives TipoEscala 1.
        u.ndVMaxX.Value = 250 : u.ndVMinX.Value = -20 : u.optEscAuto.Checked = False
        ' With a start point missing, Ok shows one message and keeps the window open.
        u.txtQtdPontos.Text = "1" : u.txtStartTrend.Text = ""
        ' No start point: a message, and the window stays.
        Ui.Shown.Clear()
        Ui.WithDialogs(Sub() u.cmdOk.PerformClick())
        Assert.Single(Ui.Shown) : Assert.True(u.Visible)
        ' Start 50 and end 20 are stored in order: PlotPontoInicial 20 and PlotPontoFinal 50.
        u.txtStartTrend.Text = "50" : u.txtPontoFinal.Text = "20"
        Ui.WithDialogs(Sub() u.cmdCor.PerformClick())
        ' The colour dialog, closed with OK, puts the chosen colour into both the preview and the
        ' chart background.
        Assert.Equal(u.picColor.BackColor, gstrucChart.CorFundo)
        u.cmdOk.PerformClick()
        Assert.Equal(250.0, CDbl(gstrucChart.EsUsVMaxY)) : Assert.Equal(-20.0, CDbl(gstrucChart.EsUsVMinY))
        ' A quantity of 1 in the points box gives a window of 60 points.
        Assert.Equal(1, gstrucChart.TipoEscala) : Assert.Equal(60, gstrucChart.PontosJanela)
        Assert.Equal(20, gstrucChart.PlotPontoInicial) : Assert.Equal(50, gstrucChart.PlotPontoFinal)
        Assert.False(u.Visible)
        If MyProject.Forms.frmVBChartPSM750A.Visible Then MyProject.Forms.frmVBChartPSM750A.Close()
        ModelJobs.CloseFile()
    End Sub
    <Fact>
    Public Sub ChartFigureIsSavedAsJpegInTheWorkingFolder()
        ' CreateDirectory returns the folder, so its full path names where the saved figure must
        ' appear.
        Dim jpg As String = Path.Combine(Directory.CreateDirectory("Working").FullName, "fig112.jpg")
        File.Delete(jpg)
        ModelJobs.NewFile("XM112/V1")
        P.Main.mnuGrafico.PerformClick()
        Dim c As frmXM112_Chart = MyProject.Forms.frmXM112_Chart, b = CType(c.Controls.Find("cmdSaveChart", True)(0), Button)
        ' Cancelled: no file, no message.
        Ui.Shown.Clear()
        ' The cancelled save dialog is the only window recorded, and no file is written.
        Ui.WithDialogs(Sub() b.PerformClick(), DialogResult.Cancel)
        Assert.Single(Ui.Shown) : Assert.False(File.Exists(jpg))
        ' A bare file name is answered, and the figure is expected in the Working folder.
        Ui.WithDialogs(Sub() b.PerformClick(), answer:=ModelJobs.FileAnswer("fig112.jpg"))
        ' A JPEG file starts with the bytes FF D8.
        Assert.Equal({&HFF, &HD8}, File.ReadAllBytes(jpg).Take(2).Select(Function(x) CInt(x)))
        File.Delete(jpg) ' see FileAnswer
        c.Close()
        ModelJobs.CloseFile()
    End Sub
End Class
