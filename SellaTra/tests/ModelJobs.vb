Imports SellaTra.My

''' <summary>Steps the model-screen tests share: File › New with a model, the workspace tree, closing.</summary>
Friend NotInheritable Class ModelJobs
    Public Shared ReadOnly Property F As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    ''' <summary>File › New, picks "Nome/Vn" in frmSelecEquip (the tag typed, if given) and confirms.</summary>
    Public Shared Sub NewFile(ByVal item As String, Optional ByVal tag As String = Nothing)
        Ui.WithDialogs(Sub() F.frmMain.mnuFileNew.PerformClick(), DialogResult.No)
        Ui.Pump(200)
        F.frmSelecEquip.lUESelectDevice.EditValue = item
        If tag IsNot Nothing Then F.frmSelecEquip.txtTagEquip.Text = tag
        Ui.WithDialogs(Sub() F.frmSelecEquip.cmdFechar.PerformClick())
        Ui.Pump(300)
    End Sub

    ''' <summary>File › New of the model with this Id in Equipamento.</summary>
    Public Shared Sub NewFile(ByVal model As Integer)
        Dim r = gdbConst.OpenRecordset("SELECT Nome, Versao FROM Equipamento WHERE Id = " & model, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim item As String = r.Fields("Nome").Value & "/V" & r.Fields("Versao").Value
        r.Close()
        NewFile(item)
    End Sub

    Public Shared Function Node(ByVal tv As TreeView, ByVal name As String) As TreeNode
        Return tv.Nodes.Find(name, True)(0)
    End Function

    ''' <summary>Selects a workspace node as a click does; returns the message boxes it showed (kept in Said too).</summary>
    Public Shared Function SelectNode(ByVal tv As TreeView, ByVal name As String, Optional ByVal r As DialogResult = DialogResult.OK) As List(Of String)
        Dim n As Integer = Ui.Shown.Count
        Ui.WithDialogs(Sub()
                           tv.SelectedNode = Node(tv, name)
                           Ui.Pump(100)
                       End Sub, r, Ui.Answerer(Said, r))
        Return Ui.Shown.Skip(n).ToList()
    End Function

    ''' <summary>SelectNode in the open workspace tree that holds the node.</summary>
    Public Shared Function SelectNode(ByVal name As String, Optional ByVal r As DialogResult = DialogResult.OK) As List(Of String)
        Return SelectNode(Application.OpenForms.Cast(Of Form).SelectMany(Function(x) AllControls(x)).OfType(Of TreeView).First(Function(t) t.Nodes.Find(name, True).Length > 0), name, r)
    End Function

    Public Shared ReadOnly Said As New List(Of String)

    ''' <summary>Answers a message box with OK (Yes where it asks), keeping its text (Mono draws it, so it is read from the box).</summary>
    Public Shared Sub Answer(ByVal f As Form)
        Ui.Answerer(Said, DialogResult.OK)(f)
    End Sub

    ''' <summary>Runs action; every modal window is answered with result, keeping what message boxes said.</summary>
    Public Shared Sub Dlg(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK)
        Ui.WithDialogs(action, result, Ui.Answerer(Said, result))
    End Sub

    ''' <summary>Dias with 2 in its box: a 2-day window, whose length box counts the days into the hours (48:00).</summary>
    Public Shared Sub TwoDaysShowFortyEightHours(ByVal chart As Form)
        Dlg(Sub()
                CType(chart.Controls.Find("optDias", True)(0), RadioButton).Checked = True
                CType(chart.Controls.Find("nUDDias", True)(0), NumericUpDown).Value = 2
            End Sub)
        Assert.Equal("48:00", chart.Controls.Find("MaskedTextBox1", True)(0).Text)
    End Sub

    Public Shared Function IsOpen(ByVal name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso x.Visible)
    End Function

    ''' <summary>Tools › Online over Ethernet to the instrument on 127.0.0.1:502: scan address 1, then Upload (or Download).</summary>
    Public Shared Sub Online(Optional ByVal download As Boolean = False)
        gbytTipoConexao = tipoCONEXAO_ETHERNET : gstrENIP = "127.0.0.1" : gintENPort = 502
        Dim o As frmOnline = F.frmOnline
        Ui.WithDialogs(Sub()
                           o.Show()
                           o.optEndereco.Checked = True
                           o.nUpDownEndereco.Value = 1
                           o.cmdProcurar.PerformClick()
                           Ui.Pump(300)
                           If download Then o.cmdDwl.PerformClick() Else o.cmdUpl.PerformClick()
                           Ui.Pump(500)
                       End Sub, answer:=AddressOf Answer)
    End Sub

    ''' <summary>Runs the online command queue (frmMain.tmrOnLineComm) until it is empty; the boxes it opens get answer (default Answer).</summary>
    Public Shared Sub RunQueue(Optional ByVal answer As Action(Of Form) = Nothing)
        For i As Integer = 1 To 100
            Ui.WithDialogs(Sub() Ui.Pump(100), answer:=If(answer, AddressOf ModelJobs.Answer))
            If gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1 Then Exit For
        Next
        Ui.Pump(300)
    End Sub

    ''' <summary>Modbus TCP to the instrument at address id: reads n registers (function 3), or writes one (function 6) when v is given.</summary>
    Public Shared Function Regs(ByVal addr As Integer, Optional ByVal n As Integer = 1, Optional ByVal v As Integer = -1, Optional ByVal id As Byte = 1) As Integer()
        If v >= 0 Then Instrument.Send(id, 6, CByte(addr >> 8), CByte(addr And 255), CByte(v >> 8), CByte(v And 255)) : Return {v}
        Dim r = Instrument.Send(id, 3, CByte(addr >> 8), CByte(addr And 255), 0, CByte(n))
        Return Enumerable.Range(0, n).Select(Function(x) r(3 + 2 * x) * 256 + r(4 + 2 * x)).ToArray()
    End Function

    ''' <summary>The first field of the first row a query of Trab (or of a saved file) gives; Nothing when none.</summary>
    Public Shared Function Trab(ByVal sql As String, Optional ByVal file As String = Nothing) As Object
        Dim db = If(file Is Nothing, gdbTrab, DAODBEngine_definst.OpenDatabase(file))
        Dim r = db.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Trab = If(r.EOF, Nothing, r.Fields(0).Value)
        r.Close()
        If file IsNot Nothing Then db.Close()
    End Function

    ''' <summary>The number of rows in a table of a history (or other) file.</summary>
    Public Shared Function HisRows(ByVal file As String, ByVal table As String) As Integer
        Return CInt(Trab("SELECT COUNT(*) FROM [" & table & "]", file))
    End Function

    ''' <summary>Full paths of files in the Working folder beside the exe (where the file dialogs start), earlier copies deleted.</summary>
    Public Shared Function WorkingFiles(ByVal ParamArray names As String()) As String()
        Dim dir = IO.Directory.CreateDirectory(gstrAppPath & "Working").FullName
        WorkingFiles = names.Select(Function(n) IO.Path.Combine(dir, n)).ToArray()
        For Each p In WorkingFiles : IO.File.Delete(p) : Next
    End Function

    ''' <summary>Valor of a mnemonic in a table of Trab (or of a saved file), or another column, e.g. Offset.</summary>
    Public Shared Function Cfg(ByVal table As String, ByVal mn As String, Optional ByVal col As String = "Valor", Optional ByVal file As String = Nothing) As Double
        Return CDbl(Trab("SELECT " & col & " FROM [" & table & "] WHERE Mnemonico = '" & mn & "'", file))
    End Function

    ''' <summary>Registers a factory-level calibration user through the calibration screen's "Gerenciador" (frmADLogger) as a manager does, then types the user and pwd and clicks its login button; runs the queue.</summary>
    Public Shared Sub Login(ByVal cal As Form, ByVal pwd As String)
        Dim c = Function(n As String) cal.Controls.Find(n, True)(0)
        Front(c("btnADLogger"))
        Ui.WithDialogs(Sub() CType(c("btnADLogger"), Button).PerformClick(), answer:=Sub(f)
                                                                                 Dim a = TryCast(f, frmADLogger)
                                                                                 If a Is Nothing Then Answer(f) : Return
                                                                                 a.BeginInvoke(New Action(Sub()
                                                                                                              a.txtSenhaADLogger.Text = "1921681254"
                                                                                                              a.btnConfirmar.PerformClick()
                                                                                                              a.txtNome.Text = "Ana" : a.txtSobrenome.Text = "Lima" : a.txtUser.Text = "cal" : a.txtSenha.Text = "cal1"
                                                                                                              a.btnCadastrar.PerformClick()
                                                                                                              a.Close()
                                                                                                          End Sub))
                                                                             End Sub)
        c("txtUsuario").Text = "cal" : c("txtSenha").Text = pwd
        Ui.WithDialogs(Sub() CType(c("btnLogin"), Button).PerformClick(), answer:=AddressOf Answer)
        RunQueue()
    End Sub

    ''' <summary>Tools › Calibration, then Login on the screen it opens.</summary>
    Public Shared Function LoggedIn(Of T As Form)() As T
        F.frmMain.MnuCalibracao.PerformClick()
        LoggedIn = Application.OpenForms.OfType(Of T).Last()
        Login(LoggedIn, "cal1")
    End Function

    ''' <summary>On a calibration screen: a wrong password keeps the commands hidden; a registered factory user gets them.</summary>
    Public Shared Sub Logins(ByVal cal As Form)
        Dim g = cal.Controls.Find("gbCalibracao", True)(0)
        Login(cal, "wrong")
        Assert.False(g.Visible)
        Login(cal, "cal1")
        Assert.True(g.Visible)
    End Sub

    ''' <summary>Workspace job: New file, Config node, a filter value typed, other nodes selected (saves); asserts the Trab row and the screens.</summary>
    Public Shared Sub Workspace(ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal filter As Func(Of NumericUpDown), ByVal mn As String)
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        filter().Value = 27
        For Each nm In {"nVizualizarStatus", "nMonitoringModbus", "nGrafico"}
            Assert.Empty(SelectNode(tv(), nm))
        Next
        Assert.Equal(27.0, Cfg(m & "_Config", mn))
        Assert.True(IsOpen("frm" & m & "_MonitoraStatus") And IsOpen("frmmonitoracao") And IsOpen("frm" & m & "_Chart"), String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name)))
        CloseFile()
    End Sub

    ''' <summary>A value typed offline is saved on leaving the Config node and kept by File › Save As in the saved file.</summary>
    Public Shared Sub SavedFile(ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal filter As Func(Of NumericUpDown), ByVal mn As String)
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        filter().Value = 33
        SelectNode(tv(), "nMonitoringModbus")
        Dim f = IO.Path.GetFullPath(m.ToLower() & "a.lannetor")
        IO.File.Delete(f)
        SaveAs(f)
        Assert.Equal(33.0, Cfg(m & "_Config", mn, file:=f))
        CloseFile()
    End Sub

    ''' <summary>After a download, Tools › Online › Upload with no file open reads the instrument's changed register into a new workspace of the model.</summary>
    Public Shared Sub UploadNew(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal mn As String, ByVal v As Integer)
        Connected(model, item, Sub()
                                   CloseFile()
                                   Regs(CInt(Cfg(m & "_Modbus", mn, "Offset")), v:=v)
                                   Online()
                                   Assert.Equal(CDbl(v), Cfg(m & "_Config", mn))
                                   Assert.True(IsOpen("frm" & m & "_Explorer"), String.Join("|", Said))
                               End Sub)
    End Sub

    ''' <summary>Download job (frmOnline Download) then Upload job (the Dwl_Up screen's Upload) through the instrument.</summary>
    Public Shared Sub DownUp(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal filter As Func(Of NumericUpDown), ByVal mn As String, ByVal upload As Func(Of Button))
        Using New Instrument(model)
            NewFile(item)
            SelectNode(tv(), "nCConfig")
            filter().Value = 35
            Online(download:=True)
            Dim off = CInt(Cfg(m & "_Modbus", mn, "Offset"))
            Assert.Equal(35, Regs(off)(0))
            Regs(off, v:=45)
            upload().FindForm().Show()
            upload().PerformClick()
            RunQueue()
            Assert.Equal(45.0, Cfg(m & "_Config", mn))
            CloseFile()
        End Using
    End Sub

    ''' <summary>Status job: online, Status node, each relay forced and reset; asserts the register the program looked up.</summary>
    Public Shared Sub Relays(ByVal model As Integer, ByVal item As String, ByVal m As String, ByVal tv As Func(Of TreeView), ByVal mn As String, ParamArray ByVal steps() As Object)
        Connected(model, item, Sub()
                                   SelectNode(tv(), "nVizualizarStatus")
                                   RunQueue()
                                   Dim off = CInt(Cfg(m & "_Modbus", mn, "Offset"))
                                   For i As Integer = 0 To steps.Length - 1 Step 2
                                       CType(steps(i), Func(Of Button))().PerformClick()
                                       RunQueue()
                                       Assert.Equal(CInt(steps(i + 1)), Regs(off)(0))
                                   Next
                               End Sub)
    End Sub

    ''' <summary>Calibration job: Tools › Calibration online, a wrong then a right login, a zero button, serial written then read back.</summary>
    Public Shared Sub Calibrate(ByVal model As Integer, ByVal item As String, ByVal zero As String)
        Calibration(Of Form)(model, item, Sub(c)
                                              Dim b = Function(n As String) CType(c.Controls.Find(n, True)(0), Button)
                                              Logins(c)
                                              Assert.Contains("Senha incorreta ou usuário inexistente!", Said)
                                              Dim k = Said.Count
                                              Front(b(zero))
                                              b(zero).PerformClick()
                                              RunQueue()
                                              Assert.Equal(k, Said.Count)
                                              Dim sn = CType(c.Controls.Find("nUDSerial", True)(0), NumericUpDown)
                                              Front(sn)
                                              sn.Value = 1234 + model
                                              b("cmdEnviarSerial").PerformClick()
                                              RunQueue()
                                              sn.Value = 0
                                              b("cmdLerSerial").PerformClick()
                                              RunQueue()
                                              Assert.Equal(1234D + model, sn.Value)
                                          End Sub)
    End Sub

    Public Shared Function Page(ByVal c As Control) As TabPage
        Do Until TypeOf c Is TabPage
            c = c.Parent
        Loop
        Return CType(c, TabPage)
    End Function

    ''' <summary>Brings the tab pages holding c to the front, as a user does.</summary>
    Public Shared Sub Front(ByVal c As Control)
        Do While c IsNot Nothing
            If TypeOf c Is TabPage AndAlso TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
    End Sub

    ''' <summary>A user's click on a button (PerformClick does nothing on a control Mono deems unselectable).</summary>
    Public Shared Sub Tap(ByVal b As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
        Ui.Pump(100)
    End Sub

    ''' <summary>Brings the tab pages holding b to the front, as a user does, and clicks it.</summary>
    Public Shared Sub Click(ByVal b As Button)
        Front(b)
        Dlg(Sub() b.PerformClick())
    End Sub

    ''' <summary>The workspace's Gráfico node selected (online: the poll opens it); returns m's trend screen.</summary>
    Public Shared Function ChartOf(ByVal tv As Func(Of TreeView), ByVal m As String) As Form
        SelectNode(tv(), "nGrafico")
        RunQueue()
        Return Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frm" & m & "_Chart")
    End Function

    ''' <summary>On a trend screen: Histórico › Novo, the history file named in its dialog.</summary>
    Public Shared Sub NewHistory(ByVal c As Form, ByVal name As String)
        Tap(c.Controls.Find("cmdHistorico", True)(0))
        Ui.WithDialogs(Sub() F.frmHistorico.cmdNovo.PerformClick(), answer:=FileAnswer(name))
        F.frmHistorico.Close()
    End Sub

    ''' <summary>On a trend screen online: Histórico › Novo (the history file his), Iniciar, polling, Parar; asserts points went into table, and none after Parar.</summary>
    Public Shared Sub Logs(ByVal c As Form, ByVal his As String, ByVal table As String)
        Dim b = Function(s As String) c.Controls.Find(s, True)(0)
        NewHistory(c, IO.Path.GetFileName(his))
        Ui.WithDialogs(Sub()
                           Tap(b("cmdIniciar"))
                           Ui.Pump(3000)
                           Tap(b("cmdParar"))
                       End Sub, answer:=AddressOf Answer)
        Dim n = HisRows(his, table)
        Ui.WithDialogs(Sub() Ui.Pump(1500), answer:=AddressOf Answer)
        Assert.True(n > 0 AndAlso n = HisRows(his, table), n & " " & String.Join("|", Said))
    End Sub

    ''' <summary>On an open trend screen: "Histórico" › new history file, Ok, "Iniciar", polling for a few seconds, "Parar"; returns the row count and the largest value of col in the file.</summary>
    Public Shared Function Trend(ByVal ch As Form, ByVal his As String, ByVal table As String, ByVal col As String, Optional ByVal start As String = "cmdIniciar", Optional ByVal [stop] As String = "cmdParar") As Double()
        Dim b = Function(n As String) CType(ch.Controls.Find(n, True)(0), Button)
        Dlg(Sub() b("cmdHistorico").PerformClick())
        Ui.WithDialogs(Sub() F.frmHistorico.cmdNovo.PerformClick(), answer:=FileAnswer(his))
        Dlg(Sub() F.frmHistorico.cmdOk.PerformClick())
        Dlg(Sub() b(start).PerformClick())
        Dlg(Sub() Ui.Pump(4000))
        Dlg(Sub() b([stop]).PerformClick())
        Dim d = DAODBEngine_definst.OpenDatabase(his)
        Dim r = d.OpenRecordset("SELECT COUNT(*), MAX(" & col & ") FROM " & table, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Trend = {CDbl(r.Fields(0).Value), CDbl(If(IsDBNull(r.Fields(1).Value), -1, r.Fields(1).Value))}
        r.Close() : d.Close()
    End Function

    ''' <summary>Answers a file dialog with the given path (typed into its name box, then its Save/Open button); other boxes get OK.
    ''' Mono's dialog reads the images in the folder it lists on a thread that can hang or crash as it closes, so a test deletes the image it saved.</summary>
    Public Shared Function FileAnswer(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Dim cb = AllControls(f).OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown).ToList()
                   If cb.Count = 0 Then Answer(f) : Return
                   cb.Last().Text = path
                   Dim b = AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") Like "Save*" OrElse x.Text.Replace("&", "") Like "Open*")
                   f.BeginInvoke(New Action(AddressOf b.PerformClick)) ' a box it opens comes after this tick
               End Sub
    End Function

    Public Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>File › Save As, its dialog answered with the full file name.</summary>
    Public Shared Sub SaveAs(ByVal file As String)
        Ui.WithDialogs(Sub() F.frmMain.mnuFileSaveAs.PerformClick(), answer:=FileAnswer(file))
    End Sub

    ''' <summary>Tools › Online over Ethernet 127.0.0.1:502, answered as a user does: Procurar, then Upload (or Download) of the device found.</summary>
    Public Shared Sub Upload(Optional ByVal download As Boolean = False)
        gbytTipoConexao = tipoCONEXAO_ETHERNET
        gstrENIP = "127.0.0.1"
        ' A frmOnline an earlier suite showed modeless is left hidden in OpenForms, so WithDialogs would not answer it.
        F.frmOnline = Nothing
        Ui.WithDialogs(Sub() F.frmMain.MnuGoOnline.PerformClick(), answer:=Sub(f)
                                                                         Dim o = TryCast(f, frmOnline)
                                                                         If o Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                                         o.BeginInvoke(Sub()
                                                                                           o.cmdProcurar.PerformClick()
                                                                                           If o.cmdUpl.Enabled Then Call If(download, o.cmdDwl, o.cmdUpl).PerformClick()
                                                                                           If o.Visible Then o.Close()
                                                                                       End Sub)
                                                                     End Sub)
        Ui.Pump(300)
    End Sub

    ''' <summary>Pumps until done holds (or 5 s) and the online queue is empty.</summary>
    Public Shared Function Run(ByVal done As Func(Of Boolean)) As Boolean
        For i = 1 To 50
            Ui.Pump(100)
            If done() AndAlso (gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Tools › Online again, answered Yes, until offline.</summary>
    Public Shared Sub GoOffline()
        Ui.WithDialogs(Sub()
                           If gintOnLineStatus <> 0 Then F.frmMain.MnuGoOnline.PerformClick()
                           Run(Function() gintOnLineStatus = 0)
                       End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>With the model's instrument running: File › New of item (if any), before, online (Download, or Upload), body, then offline and File › Close.</summary>
    Public Shared Sub Connected(ByVal model As Integer, ByVal item As String, ByVal body As Action, Optional ByVal download As Boolean = True, Optional ByVal before As Action = Nothing)
        Using New Instrument(model)
            Try
                If item IsNot Nothing Then NewFile(item)
                If before IsNot Nothing Then before()
                Online(download)
                body()
            Finally
                CloseFile()
            End Try
        End Using
    End Sub

    ''' <summary>With the model's instrument running (before sets its registers): File › New of item, Tools › Online › Upload, body, then offline and File › Close.</summary>
    Public Shared Sub Uploaded(ByVal model As Integer, ByVal item As String, ByVal body As Action, Optional ByVal before As Action = Nothing)
        Using New Instrument(model)
            If before IsNot Nothing Then before()
            NewFile(item)
            Try
                Upload()
                Run(Function() True)
                body()
            Finally
                CloseFile()
            End Try
        End Using
    End Sub

    ''' <summary>Connected (Download), then Tools › Calibration: body gets the calibration screen, closed after.</summary>
    Public Shared Sub Calibration(Of T As Form)(ByVal model As Integer, ByVal item As String, ByVal body As Action(Of T))
        Connected(model, item, Sub()
                                   Ui.WithDialogs(Sub() F.frmMain.MnuCalibracao.PerformClick(), answer:=AddressOf Answer)
                                   Dim c = Application.OpenForms.OfType(Of T).Last(Function(x) x.Name.EndsWith("_Calibracao", StringComparison.OrdinalIgnoreCase))
                                   body(c)
                                   c.Close()
                               End Sub)
    End Sub

    ''' <summary>Offline (Tools › Online answered Yes; forced where that is refused), the windows closed (a frmOnline left open too), File › Close without saving.</summary>
    Public Shared Sub CloseFile()
        GoOffline()
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then F.frmMain.sub_GoOffline()
        For Each o In Application.OpenForms.OfType(Of frmOnline).ToList() : o.Close() : Next
        Ui.WithDialogs(Sub() F.frmMain.CloseAllToolStripMenuItem.PerformClick(), DialogResult.No)
        Ui.WithDialogs(Sub() F.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(200)
    End Sub
End Class
