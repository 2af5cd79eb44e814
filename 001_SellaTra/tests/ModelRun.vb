Imports SellaTra.My

''' <summary>Steps the I200/KM710/PSM750 tests share; the common ones are ModelJobs' (their message boxes kept in the same Said).</summary>
Public NotInheritable Class ModelRun
    Public Shared ReadOnly Said As List(Of String) = ModelJobs.Said

    ''' <summary>Runs action; every modal window is answered with result, keeping what message boxes said.</summary>
    Public Shared Sub Dlg(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK)
        Ui.WithDialogs(action, result, Ui.Answerer(Said, result))
    End Sub

    Public Shared Sub NewFile(ByVal model As Integer)
        ModelJobs.NewFile(model)
    End Sub

    Public Shared Sub CloseFile()
        ModelJobs.CloseFile()
    End Sub

    Public Shared Sub Online(Optional ByVal download As Boolean = False)
        ModelJobs.Online(download)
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

    Public Shared Sub RunQueue()
        ModelJobs.RunQueue()
    End Sub

    Public Shared Function Regs(ByVal addr As Integer, Optional ByVal n As Integer = 1, Optional ByVal v As Integer = -1) As Integer()
        Return ModelJobs.Regs(addr, n, v)
    End Function

    ''' <summary>Valor of a mnemonic in a table of Trab (or of the given file).</summary>
    Public Shared Function Cfg(ByVal table As String, ByVal mn As String, Optional ByVal file As String = Nothing) As Double
        Dim d = If(file Is Nothing, Nothing, DAODBEngine_definst.OpenDatabase(file))
        Cfg = ModelJobs.Cfg(table, mn, db:=d)
        If file IsNot Nothing Then d.Close()
    End Function

    ''' <summary>Brings the tab pages holding b to the front, as a user does, and clicks it.</summary>
    Public Shared Sub Click(ByVal b As Button)
        ModelJobs.Front(b)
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
        Dlg(Sub() tv.SelectedNode = ModelJobs.Node(tv, node))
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

    ''' <summary>On a calibration screen: a wrong password keeps the commands hidden; a registered factory user gets them.</summary>
    Public Shared Sub Logins(ByVal cal As Form)
        Dim g = cal.Controls.Find("gbCalibracao", True)(0)
        Login(cal, "wrong")
        Assert.False(g.Visible)
        Login(cal, "cal1", internal:=True)
        Assert.True(g.Visible)
    End Sub
End Class
