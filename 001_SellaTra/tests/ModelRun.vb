Imports SellaTra.My

''' <summary>Steps the I200/KM710/PSM750 tests share: File › New with a model, going online to the instrument, the command queue.</summary>
Public NotInheritable Class ModelRun
    Public Shared ReadOnly Said As New List(Of String)

    ''' <summary>Runs action; every modal window is answered with result, keeping what message boxes said (Mono draws their text).</summary>
    Public Shared Sub Dlg(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK)
        Ui.WithDialogs(action, result, Sub(f)
                    Dim t = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Said.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
                    f.DialogResult = result
                                       End Sub)
    End Sub

    ''' <summary>File › New, picks the model in frmSelecEquip and confirms.</summary>
    Public Shared Sub NewFile(ByVal model As Integer)
        Dlg(Sub() MyProject.Forms.frmMain.mnuFileNew.PerformClick(), DialogResult.No)
        Dim f = MyProject.Forms.frmSelecEquip
        Dim rs = gdbConst.OpenRecordset("SELECT Nome FROM Equipamento WHERE Id = " & model, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim name As String = CStr(rs.Fields("Nome").Value) & "/"
        rs.Close()
        Dlg(Sub()
                f.comboTest.SelectedIndex = f.comboTest.Items.Cast(Of Object).ToList().FindIndex(Function(i) CStr(i.Col1).StartsWith(name))
                f.cmdFechar.PerformClick()
            End Sub)
        Ui.Pump(300)
    End Sub

    ''' <summary>Offline, then File › Close without saving.</summary>
    Public Shared Sub CloseFile()
        If (gintOnLineStatus And 1) <> 0 Then MyProject.Forms.frmMain.sub_GoOffline()
        For Each o In Application.OpenForms.OfType(Of frmOnline).ToList() : o.Close() : Next
        Dlg(Sub() MyProject.Forms.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(100)
    End Sub

    ''' <summary>Tools › Online over Ethernet to 127.0.0.1:502: scan address 1, then Upload (or Download).</summary>
    Public Shared Sub Online(Optional ByVal download As Boolean = False)
        gbytTipoConexao = 2 : gstrENIP = "127.0.0.1" : gintENPort = 502
        Dim o As frmOnline = MyProject.Forms.frmOnline
        Dlg(Sub()
                o.Show()
                o.optEndereco.Checked = True
                o.nUpDownEndereco.Value = 1
                o.cmdProcurar.PerformClick()
                Ui.Pump(300)
                If download Then o.cmdDwl.PerformClick() Else o.cmdUpl.PerformClick()
                Ui.Pump(500)
            End Sub)
    End Sub

    ''' <summary>File › Save As with the given full file name.</summary>
    Public Shared Sub SaveAs(ByVal file As String)
        TypeFile(Sub() MyProject.Forms.frmMain.mnuFileSaveAs.PerformClick(), file)
    End Sub

    ''' <summary>Runs action, answering its file dialog with the full file name and Save (message boxes: Yes).</summary>
    Public Shared Sub TypeFile(ByVal action As Action, ByVal file As String)
        Ui.WithDialogs(action, answer:=Sub(f)
                    Dim cs = f.Controls.Cast(Of Control)()
                    Dim box = cs.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList)
                    If box Is Nothing Then f.DialogResult = DialogResult.Yes : Return
                    box.Text = file
                    Dlg(Sub() cs.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick(), DialogResult.Yes)
                    End Sub)
        Ui.Pump(100)
    End Sub

    ''' <summary>Lets frmMain.tmrOnLineComm run the online command queue until it is empty.</summary>
    Public Shared Sub RunQueue()
        For i As Integer = 1 To 100
            Dlg(Sub() Ui.Pump(100))
            If gAsyncCmmdSend Is Nothing OrElse UBound(gAsyncCmmdSend) < 1 Then Exit For
        Next
        Ui.Pump(300)
    End Sub

    ''' <summary>Modbus TCP to the instrument: reads n registers from addr (function 3), or writes one (function 6) when v is given.</summary>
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

    ''' <summary>Valor of a mnemonic in a table of Trab (or of the given file).</summary>
    Public Shared Function Cfg(ByVal table As String, ByVal mn As String, Optional ByVal file As String = Nothing) As Double
        Dim d = If(file Is Nothing, gdbTrab, DAODBEngine_definst.OpenDatabase(file))
        Dim r = d.OpenRecordset("SELECT Valor FROM [" & table & "] WHERE Mnemonico = '" & mn & "'", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Cfg = CDbl(r.Fields(0).Value)
        r.Close()
        If file IsNot Nothing Then d.Close()
    End Function

    ''' <summary>Brings the tab pages holding b to the front, as a user does, and clicks it.</summary>
    Public Shared Sub Click(ByVal b As Button)
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage AndAlso TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        Dlg(Sub() b.PerformClick())
    End Sub

    ''' <summary>On an open trend screen: "Histórico" › new history file, Ok, "Iniciar", polling for a few seconds, "Parar"; returns the row count and the largest value of col in the file.</summary>
    Public Shared Function Trend(ByVal ch As Form, ByVal his As String, ByVal table As String, ByVal col As String, Optional ByVal start As String = "cmdIniciar", Optional ByVal [stop] As String = "cmdParar") As Double()
        Dim b = Function(n As String) CType(ch.Controls.Find(n, True)(0), Button)
        Dlg(Sub() b("cmdHistorico").PerformClick())
        TypeFile(Sub() MyProject.Forms.frmHistorico.cmdNovo.PerformClick(), his)
        Dlg(Sub() MyProject.Forms.frmHistorico.cmdOk.PerformClick())
        Dlg(Sub() b(start).PerformClick())
        Dlg(Sub() Ui.Pump(4000))
        Dlg(Sub() b([stop]).PerformClick())
        Dim d = DAODBEngine_definst.OpenDatabase(his)
        Dim r = d.OpenRecordset("SELECT COUNT(*), MAX(" & col & ") FROM " & table, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Trend = {CDbl(r.Fields(0).Value), CDbl(If(IsDBNull(r.Fields(1).Value), -1, r.Fields(1).Value))}
        r.Close() : d.Close()
    End Function

    ''' <summary>Selects a workspace node as a click does.</summary>
    Public Shared Sub Pick(ByVal tv As TreeView, ByVal node As String)
        Dlg(Sub() tv.SelectedNode = tv.Nodes.Find(node, True)(0))
        Ui.Pump(100)
    End Sub

    ''' <summary>Registers a calibration user (internal: with the factory level) through Tools › ADLogger as a manager does, then types user and password into the calibration screen and logs in.</summary>
    Public Shared Sub Login(ByVal cal As Form, ByVal pwd As String, Optional ByVal internal As Boolean = False)
        Dim user As String = If(internal, "rui", "ana")
        Ui.WithDialogs(Sub() MyProject.Forms.frmMain.mnuADLogger.PerformClick(), answer:=Sub(f)
                    Dim a = TryCast(f, frmADLogger)
                    If a Is Nothing Then f.DialogResult = DialogResult.OK : Return
                    a.txtSenhaADLogger.Text = If(internal, "1921681254", "9999")
                    Dlg(Sub() a.btnConfirmar.PerformClick())
                    a.txtNome.Text = "Ana" : a.txtSobrenome.Text = "Lima" : a.txtUser.Text = user : a.txtSenha.Text = "cal1"
                    Dlg(Sub() a.btnCadastrar.PerformClick())
                    a.Close()
                    End Sub)
        cal.Controls.Find("txtUsuario", True)(0).Text = user
        cal.Controls.Find("txtSenha", True)(0).Text = pwd
        Dlg(Sub() CType(cal.Controls.Find("btnLogin", True)(0), Button).PerformClick())
        RunQueue()
    End Sub
End Class
