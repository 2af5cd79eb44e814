Imports SellaTra.My

''' <summary>Steps the model-screen tests share: File › New with a model, the workspace tree, closing.</summary>
Friend NotInheritable Class ModelJobs
    Public Shared ReadOnly Property F As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    ''' <summary>File › New, picks "Nome/Vn" in frmSelecEquip and confirms.</summary>
    Public Shared Sub NewFile(ByVal item As String)
        Ui.WithDialogs(Sub() F.frmMain.mnuFileNew.PerformClick(), DialogResult.No)
        Ui.Pump(100)
        F.frmSelecEquip.lUESelectDevice.EditValue = item
        Ui.WithDialogs(Sub() F.frmSelecEquip.cmdFechar.PerformClick())
        Ui.Pump(200)
    End Sub

    Public Shared Function Node(ByVal tv As TreeView, ByVal name As String) As TreeNode
        Return tv.Nodes.Find(name, True)(0)
    End Function

    ''' <summary>Selects a workspace node as a click does; returns the message boxes it showed.</summary>
    Public Shared Function SelectNode(ByVal tv As TreeView, ByVal name As String, Optional ByVal r As DialogResult = DialogResult.OK) As List(Of String)
        Dim n As Integer = Ui.Shown.Count
        Ui.WithDialogs(Sub()
                           tv.SelectedNode = Node(tv, name)
                           Ui.Pump(100)
                       End Sub, r)
        Return Ui.Shown.Skip(n).ToList()
    End Function

    Public Shared ReadOnly Said As New List(Of String)

    ''' <summary>Answers a message box with OK (Yes where it asks), keeping its text (Mono draws it, so it is read from the box).</summary>
    Public Shared Sub Answer(ByVal f As Form)
        Dim t = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Said.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
        f.DialogResult = DialogResult.OK
    End Sub

    Public Shared Function IsOpen(ByVal name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso x.Visible)
    End Function

    ''' <summary>Tools › Online over Ethernet to the instrument on 127.0.0.1:502: scan address 1, then Upload (or Download).</summary>
    Public Shared Sub Online(Optional ByVal download As Boolean = False)
        gbytTipoConexao = 2 : gstrENIP = "127.0.0.1" : gintENPort = 502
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

    ''' <summary>Runs the online command queue (frmMain.tmrOnLineComm) until it is empty.</summary>
    Public Shared Sub RunQueue()
        For i As Integer = 1 To 100
            Ui.WithDialogs(Sub() Ui.Pump(100), answer:=AddressOf Answer)
            If gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1 Then Exit For
        Next
        Ui.Pump(300)
    End Sub

    ''' <summary>Modbus TCP to the instrument: reads n registers (function 3), or writes one (function 6) when v is given.</summary>
    Public Shared Function Regs(ByVal addr As Integer, Optional ByVal n As Integer = 1, Optional ByVal v As Integer = -1) As Integer()
        Using c As New Net.Sockets.TcpClient("127.0.0.1", 502)
            Dim s = c.GetStream()
            Dim q As Byte() = {0, 1, 0, 0, 0, 6, 1, CByte(If(v < 0, 3, 6)), CByte(addr >> 8), CByte(addr And 255), CByte(If(v < 0, n, v) >> 8), CByte(If(v < 0, n, v) And 255)}
            s.Write(q, 0, q.Length)
            s.ReadTimeout = 3000
            Dim b(300) As Byte, k As Integer = 0
            Do
                k += s.Read(b, k, b.Length - k)
            Loop Until k >= 9 AndAlso k >= 6 + b(5)
            If v >= 0 Then Return {v}
            Return Enumerable.Range(0, n).Select(Function(x) b(9 + 2 * x) * 256 + b(10 + 2 * x)).ToArray()
        End Using
    End Function

    ''' <summary>Valor of a mnemonic in Trab's model table, or the Offset column.</summary>
    Public Shared Function Cfg(ByVal table As String, ByVal mn As String, Optional ByVal col As String = "Valor") As Double
        Dim r = gdbTrab.OpenRecordset("SELECT * FROM [" & table & "] WHERE Mnemonico = '" & mn & "'")
        Cfg = CDbl(r.Fields(col).Value)
        r.Close()
    End Function

    ''' <summary>Registers a calibration user in the ADLogger screen (Tools › ADLogger) as a manager does.</summary>
    Public Shared Sub CalUser(ByVal internal As Boolean)
        Dim a = F.frmADLogger
        Ui.WithDialogs(Sub()
                           a.Show()
                           a.txtSenhaADLogger.Text = If(internal, "1921681254", "9999")
                           a.btnConfirmar.PerformClick()
                           a.txtNome.Text = "Ana" : a.txtSobrenome.Text = "Lima" : a.txtUser.Text = "cal" & internal : a.txtSenha.Text = "cal1"
                           a.btnCadastrar.PerformClick()
                           a.Close()
                       End Sub, answer:=AddressOf Answer)
    End Sub

    ''' <summary>Types user and password into a calibration screen and clicks its login button; runs the queue.</summary>
    Public Shared Sub Login(ByVal cal As Form, ByVal pwd As String, Optional ByVal internal As Boolean = True)
        CalUser(internal)
        cal.Controls.Find("txtUsuario", True)(0).Text = "cal" & internal
        cal.Controls.Find("txtSenha", True)(0).Text = pwd
        Ui.WithDialogs(Sub() CType(cal.Controls.Find("btnLogin", True)(0), Button).PerformClick(), answer:=AddressOf Answer)
        RunQueue()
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
        Using New Instrument(model)
            NewFile(item)
            Online(download:=True)
            SelectNode(tv(), "nVizualizarStatus")
            RunQueue()
            Dim off = CInt(Cfg(m & "_Modbus", mn, "Offset"))
            For i As Integer = 0 To steps.Length - 1 Step 2
                CType(steps(i), Func(Of Button))().PerformClick()
                RunQueue()
                Assert.Equal(CInt(steps(i + 1)), Regs(off)(0))
            Next
            CloseFile()
        End Using
    End Sub

    ''' <summary>Calibration job: Tools › Calibration online, a wrong then a right login, a zero button, serial written then read back.</summary>
    Public Shared Sub Calibrate(ByVal model As Integer, ByVal item As String, ByVal zero As String)
        Using New Instrument(model)
            NewFile(item)
            Online(download:=True)
            F.frmMain.MnuCalibracao.PerformClick()
            Dim c = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name.EndsWith("_Calibracao", StringComparison.OrdinalIgnoreCase))
            Dim b = Function(n As String) CType(c.Controls.Find(n, True)(0), Button)
            Dim g = c.Controls.Find("gbCalibracao", True)(0)
            Login(c, "wrong")
            Assert.Contains("Senha incorreta ou usuário inexistente!", Said)
            Assert.False(g.Visible)
            Login(c, "cal1")
            Assert.True(g.Visible)
            Dim tabs = CType(c.Controls.Find("tabCalibracao", True)(0), TabControl)
            Dim k = Said.Count
            tabs.SelectedTab = Page(b(zero))
            b(zero).PerformClick()
            RunQueue()
            Assert.Equal(k, Said.Count)
            Dim sn = CType(c.Controls.Find("nUDSerial", True)(0), NumericUpDown)
            tabs.SelectedTab = Page(sn)
            sn.Value = 1234 + model
            b("cmdEnviarSerial").PerformClick()
            RunQueue()
            sn.Value = 0
            b("cmdLerSerial").PerformClick()
            RunQueue()
            Assert.Equal(1234D + model, sn.Value)
            c.Close()
            CloseFile()
        End Using
    End Sub

    Public Shared Function Page(ByVal c As Control) As TabPage
        Do Until TypeOf c Is TabPage
            c = c.Parent
        Loop
        Return CType(c, TabPage)
    End Function

    ''' <summary>Answers a file dialog with the given path (typed into its name box, then its Save/Open button); other boxes get OK.</summary>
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

    ''' <summary>Offline, File › Close without saving.</summary>
    Public Shared Sub CloseFile()
        If (gintOnLineStatus And 1) <> 0 Then F.frmMain.sub_GoOffline()
        Ui.WithDialogs(Sub() F.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(100)
    End Sub
End Class
