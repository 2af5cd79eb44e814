Imports SellaTra.My
Imports System.Reflection

''' <summary>Animation screens of a file, from the KM710 Explorer's context menu (issue 14).</summary>
<Collection("Program")>
Public Class AnimationTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function Rows(ByVal sql As String) As Integer
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then rs.MoveLast()
        Rows = rs.RecordCount
        rs.Close()
    End Function

    Private Shared Function Props(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   Dim sp = TryCast(f, frmScreenPropriedade)
                   If sp Is Nothing Then f.DialogResult = DialogResult.OK : Return
                   sp.txtName.Text = name : sp.txtComentario.Text = name & " c"
                   sp.cmdOk.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub ScreenNewWidgetSavedEditRunStopDelete()
        ModelJobs.NewFile("KM710/V1")
        Dim ex As frmKM710_Explorer = MyProject.Forms.frmKM710_Explorer
        Dim tree As TreeView = ex.trwKM710Config
        Dim anim As TreeNode = tree.Nodes.Find("nAnimation", True)(0)
        tree.SelectedNode = anim
        Ui.WithDialogs(Sub() ex.MnuNovo.PerformClick(), answer:=Props("Sala A"))
        Assert.Equal("Sala A", ModelJobs.Trab("SELECT Nome FROM TelasDef WHERE Indice = 0"))
        Assert.Equal("Sala A", anim.Nodes(0).Text)
        Dim scr As frmScreen = gstrucPropTela(0).frmTela
        Assert.True(scr.Visible)
        ' Two widgets from the image list: a thermometer and a gauge.
        Dim add As MethodInfo = GetType(frmScreen).GetMethod("ImageListBoxControl1_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each i As Integer In {2, 3}
            scr.ImageListBoxControl1.SelectedIndex = i
            add.Invoke(scr, {scr.ImageListBoxControl1, EventArgs.Empty})
        Next
        Assert.Equal(2, Rows("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
        Dim shown = scr.VbWidgetWin1.Widget.DeviceList.Cast(Of Object).Where(Function(d) d.IsVisible).ToList()
        shown(0).Location = New Drawing.Point(77, 55) : shown(1).Location = New Drawing.Point(300, 200)
        ' Properties of the thermometer (a click selects it); a wrong maximum falls back to 100.
        Dim down As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        down.Invoke(scr.VbWidgetWin1, {New MouseEventArgs(MouseButtons.Left, 1, 80, 60, 0)})
        Ui.WithDialogs(Sub() scr.MnuObjectPropriety.PerformClick(), answer:=Sub(f)
                                                                                  Dim m = TryCast(f, frmScreenMenu)
                                                                                  If m Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                                                  m.chkAnimate.Checked = True : m.cmbGetVariable.SelectedIndex = 1
                                                                                  m.txtLimMin.Text = "5" : m.txtLimMax.Text = "x" : m.txtTexto.Text = "T1"
                                                                                  m.BeginInvoke(New Action(AddressOf m.cmdOk.PerformClick)) ' its own messages come next
                                                                              End Sub)
        Assert.Equal(5.0, CDbl(ModelJobs.Trab("SELECT Min FROM TelaControleDef WHERE Tipo = 3")))
        Assert.Equal(100.0, CDbl(ModelJobs.Trab("SELECT Max FROM TelaControleDef WHERE Tipo = 3")))
        ' Delete the gauge.
        down.Invoke(scr.VbWidgetWin1, {New MouseEventArgs(MouseButtons.Left, 1, 305, 205, 0)})
        scr.MnuDeletar.PerformClick()
        Assert.Equal(1, Rows("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
        scr.Close()
        Assert.Equal(77L, CLng(ModelJobs.Trab("SELECT X FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 3")))
        tree.SelectedNode = anim.Nodes(0)
        Ui.WithDialogs(Sub() ex.MnuEditar.PerformClick(), answer:=Props("Sala B"))
        Assert.Equal("Sala B", ModelJobs.Trab("SELECT Nome FROM TelasDef WHERE Indice = 0"))
        tree.SelectedNode = anim.Nodes(0)
        ex.MnuRun.PerformClick()
        Assert.Equal(-1L, CLng(ModelJobs.Trab("SELECT Run FROM TelasDef WHERE Indice = 0")))
        ex.mnuParar.PerformClick()
        Assert.Equal(0L, CLng(ModelJobs.Trab("SELECT Run FROM TelasDef WHERE Indice = 0")))
        tree.SelectedNode = anim.Nodes(0)
        ex.MnuDeletar.PerformClick()
        Assert.Null(ModelJobs.Trab("SELECT Nome FROM TelasDef"))
        Assert.Equal(0, Rows("SELECT * FROM TelaControleDef"))
        ToolsTests.CloseFile(P.Main)
    End Sub

    <Fact>
    Public Sub NewScreenFromTheXJ102Workspace()
        ModelJobs.NewFile("XJ102/V1")
        Dim ex As frmXJ102_Explorer = MyProject.Forms.frmXJ102_Explorer
        Dim anim As TreeNode = ModelJobs.Node(ex.trwXJ102Config, "nAnimation")
        ex.trwXJ102Config.SelectedNode = anim
        Ui.WithDialogs(Sub() ex.MnuNovo.PerformClick(), answer:=Props("Balança"))
        Assert.Equal("Balança", ModelJobs.Trab("SELECT Nome FROM TelasDef WHERE Indice = 0"))
        Assert.Equal("Balança", anim.Nodes(0).Text)
        ToolsTests.CloseFile(P.Main)
    End Sub
End Class
