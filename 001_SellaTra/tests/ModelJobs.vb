Imports SellaTra.My

''' <summary>Steps the model-screen tests share: File › New with a model, the workspace tree, closing.</summary>
Friend Module ModelJobs
    Public ReadOnly Property F As MyProject.MyForms
        Get
            Return MyProject.Forms
        End Get
    End Property

    ''' <summary>File › New, picks "Nome/Vn" in frmSelecEquip and confirms.</summary>
    Public Sub NewFile(ByVal item As String)
        Ui.WithDialogs(Sub() F.frmMain.mnuFileNew.PerformClick(), DialogResult.No)
        Ui.Pump(100)
        F.frmSelecEquip.lUESelectDevice.EditValue = item
        Ui.WithDialogs(Sub() F.frmSelecEquip.cmdFechar.PerformClick())
        Ui.Pump(200)
    End Sub

    Public Function Node(ByVal tv As TreeView, ByVal name As String) As TreeNode
        Return tv.Nodes.Find(name, True)(0)
    End Function

    ''' <summary>Selects a workspace node as a click does; returns the message boxes it showed.</summary>
    Public Function SelectNode(ByVal tv As TreeView, ByVal name As String, Optional ByVal r As DialogResult = DialogResult.OK) As List(Of String)
        Dim n As Integer = Ui.Shown.Count
        Ui.WithDialogs(Sub()
                           tv.SelectedNode = Node(tv, name)
                           Ui.Pump(100)
                       End Sub, r)
        Return Ui.Shown.Skip(n).ToList()
    End Function

    Public ReadOnly Said As New List(Of String)

    ''' <summary>Answers a message box with OK (Yes where it asks), keeping its text (Mono draws it, so it is read from the box).</summary>
    Public Sub Answer(ByVal f As Form)
        Dim t = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Said.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
        If Said.Last.StartsWith("Sem") Then Console.WriteLine(Environment.StackTrace) 'DBG
        f.DialogResult = DialogResult.OK
    End Sub

    Public Function IsOpen(ByVal name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = name AndAlso x.Visible)
    End Function

    ''' <summary>Tools › Online over Ethernet to the instrument on 127.0.0.1:502: scan address 1, then Upload.</summary>
    Public Sub Upload()
        gbytTipoConexao = 2 : gstrENIP = "127.0.0.1" : gintENPort = 502
        Dim o As frmOnline = F.frmOnline
        Ui.WithDialogs(Sub()
                           o.Show()
                           o.optEndereco.Checked = True
                           o.nUpDownEndereco.Value = 1
                           o.cmdProcurar.PerformClick()
                           Ui.Pump(300)
                           o.cmdUpl.PerformClick()
                           Ui.Pump(500)
                       End Sub, answer:=AddressOf Answer)
    End Sub

    ''' <summary>Offline, File › Close without saving.</summary>
    Public Sub CloseFile()
        If (gintOnLineStatus And 1) <> 0 Then F.frmMain.sub_GoOffline()
        Ui.WithDialogs(Sub() F.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(100)
    End Sub
End Module
