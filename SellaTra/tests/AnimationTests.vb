' Runs the animation-screen workflow end to end through the explorer forms. Each modal dialog is
' answered by a callback passed to Ui.WithDialogs, and results are checked by querying the working
' database through gdbTrab and ModelJobs.Trab. Widgets are added, and selected with a simulated
' mouse-down at their coordinates, by calling the screen's non-public methods through reflection.
' The first test takes one KM710 screen through creation, widget editing and deletion, rename,
' run, stop and removal. The second saves an XJ102 screen that was never run, reopens the file and
' checks that its meter kept its scale.
Imports SellaTra.My
Imports System.Reflection

''' <summary>Animation screens of a file, from the KM710 and XJ102 Explorers' context menus.</summary>
<Collection("Program")>
Public Class AnimationTests
    ''' <summary>
    ''' Shared fixture of the Program collection; P.Main reaches the main form's File Open menu.
    ''' </summary>
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>
    ''' Moves to the last record before reading RecordCount, because a DAO dynaset counts only the
    ''' rows already visited. On an empty result EOF is set, the move is skipped and the count is 0.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As Integer
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then rs.MoveLast()
        Rows = rs.RecordCount
        rs.Close()
    End Function

    ''' <summary>
    ''' The screen-properties dialog gets the name, a comment of the name plus " c", and an OK
    ''' click. Any other dialog that appears is closed with OK.
    ''' </summary>
    Private Shared Function Props(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   Dim sp = TryCast(f, frmScreenPropriedade)
                   If sp Is Nothing Then f.DialogResult = DialogResult.OK : Return
                   sp.txtName.Text = name : sp.txtComentario.Text = name & " c"
                   sp.cmdOk.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' OnMouseDown is protected, so reflection is used to raise a mouse-down on the widget window
    ''' at client coordinates. Add is the screen's private double-click handler, which inserts the
    ''' image list's selected item as a widget.
    ''' </summary>
    Private Shared ReadOnly Down As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private Shared ReadOnly Add As MethodInfo = GetType(frmScreen).GetMethod("ImageListBoxControl1_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>Object properties of the widget under (x, y), a click selecting it: animated on variable 1, the limits and the label.</summary>
    Private Shared Sub Properties(ByVal scr As frmScreen, ByVal x As Integer, ByVal y As Integer, ByVal min As String, ByVal max As String)
        ' The mouse-down selects the widget under (x, y), which the object-properties command then
        ' edits.
        Down.Invoke(scr.VbWidgetWin1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Ui.WithDialogs(Sub() scr.MnuObjectPropriety.PerformClick(), answer:=Sub(f)
                                                                                  Dim m = TryCast(f, frmScreenMenu)
                                                                                  If m Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                                                  m.chkAnimate.Checked = True : m.cmbGetVariable.SelectedIndex = 1
                                                                                  m.txtLimMin.Text = min : m.txtLimMax.Text = max : m.txtTexto.Text = "T1"
                                                                                  m.BeginInvoke(New Action(AddressOf m.cmdOk.PerformClick)) ' its own messages come next
                                                                              End Sub)
    End Sub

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
        For Each i As Integer In {2, 3}
            scr.ImageListBoxControl1.SelectedIndex = i
            Add.Invoke(scr, {scr.ImageListBoxControl1, EventArgs.Empty})
        Next
        ' Each added widget writes one TelaControleDef row for screen 0, so the two double-clicks
        ' give two rows.
        Assert.Equal(2, Rows("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
        ' Only visible devices are moved. The clicks at (80, 60) and (305, 205) below fall inside
        ' the two moved devices, and (600, 500) falls on neither.
        Dim shown = scr.VbWidgetWin1.Widget.DeviceList.Cast(Of Object).Where(Function(d) d.IsVisible).ToList()
        shown(0).Location = New Drawing.Point(77, 55) : shown(1).Location = New Drawing.Point(300, 200)
        ' Properties of the thermometer; a wrong maximum falls back to 100.
        Properties(scr, 80, 60, "5", "x")
        Assert.Equal(5.0, CDbl(ModelJobs.Trab("SELECT Min FROM TelaControleDef WHERE Tipo = 3")))
        Assert.Equal(100.0, CDbl(ModelJobs.Trab("SELECT Max FROM TelaControleDef WHERE Tipo = 3")))
        ' Delete with no widget under the click removes no row.
        Down.Invoke(scr.VbWidgetWin1, {New MouseEventArgs(MouseButtons.Left, 1, 600, 500, 0)})
        scr.MnuDeletar.PerformClick()
        Assert.Equal(2, Rows("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
        ' Delete the gauge.
        Down.Invoke(scr.VbWidgetWin1, {New MouseEventArgs(MouseButtons.Left, 1, 305, 205, 0)})
        scr.MnuDeletar.PerformClick()
        Assert.Equal(1, Rows("SELECT * FROM TelaControleDef WHERE IndiceTela = 0"))
        scr.Close()
        ' After the screen closes, the remaining row holds X = 77, the location given to the first
        ' device, so the move is stored.
        Assert.Equal(77L, CLng(ModelJobs.Trab("SELECT X FROM TelaControleDef WHERE IndiceTela = 0 AND Tipo = 3")))
        ' Menu commands act on the tree's selected node, so it is selected again before edit, run
        ' and delete.
        tree.SelectedNode = anim.Nodes(0)
        Ui.WithDialogs(Sub() ex.MnuEditar.PerformClick(), answer:=Props("Sala B"))
        Assert.Equal("Sala B", ModelJobs.Trab("SELECT Nome FROM TelasDef WHERE Indice = 0"))
        tree.SelectedNode = anim.Nodes(0)
        ex.MnuRun.PerformClick()
        ' Run is read as -1 for true and 0 for false.
        Assert.Equal(-1L, CLng(ModelJobs.Trab("SELECT Run FROM TelasDef WHERE Indice = 0")))
        ex.mnuParar.PerformClick()
        Assert.Equal(0L, CLng(ModelJobs.Trab("SELECT Run FROM TelasDef WHERE Indice = 0")))
        tree.SelectedNode = anim.Nodes(0)
        ex.MnuDeletar.PerformClick()
        ' Deleting the screen removes its TelasDef row, so the scalar query returns Nothing, and
        ' also every one of its widget rows.
        Assert.Null(ModelJobs.Trab("SELECT Nome FROM TelasDef"))
        Assert.Equal(0, Rows("SELECT * FROM TelaControleDef"))
        ModelJobs.CloseFile()
    End Sub

    <Fact>
    Public Sub XJ102ScreenWithAMeterSReopensNeverRun()
        ModelJobs.NewFile("XJ102/V1")
        Dim ex As frmXJ102_Explorer = MyProject.Forms.frmXJ102_Explorer
        Dim anim As TreeNode = ModelJobs.Node(ex.trwXJ102Config, "nAnimation")
        ex.trwXJ102Config.SelectedNode = anim
        Ui.WithDialogs(Sub() ex.MnuNovo.PerformClick(), answer:=Props("Balança"))
        Assert.Equal("Balança", ModelJobs.Trab("SELECT Nome FROM TelasDef WHERE Indice = 0"))
        Assert.Equal("Balança", anim.Nodes(0).Text)
        Assert.Equal(0L, CLng(ModelJobs.Trab("SELECT Run FROM TelasDef WHERE Indice = 0"))) ' not run
        ' A Medidor S takes the scale set in its properties.
        Dim scr As frmScreen = gstrucPropTela(0).frmTela
        scr.ImageListBoxControl1.SelectedIndex = 0
        Add.Invoke(scr, {scr.ImageListBoxControl1, EventArgs.Empty})
        Properties(scr, 15, 15, "0", "500")
        Dim meter As Object = scr.VbWidgetWin1.Widget.DeviceList(0)
        ' The maximum typed into the properties dialog becomes the meter's scale maximum.
        Assert.Equal(500.0, CDbl(meter.ScaleValueMax))
        ' Saved never run, the file reopens with the screen and its meter.
        Dim file As String = ModelJobs.WorkingFiles("anim.lannetor")(0)
        ModelJobs.SaveAs(file)
        ModelJobs.CloseFile()
        ' The file is reopened through the main File menu, and the equipment-selection dialog that
        ' follows is closed before the explorer is fetched again and used.
        Ui.WithDialogs(Sub() P.Main.mnuFileOpen.PerformClick(), answer:=ModelJobs.FileAnswer(file))
        Ui.WithDialogs(Sub() MyProject.Forms.frmSelecEquip.cmdFechar.PerformClick())
        ex = MyProject.Forms.frmXJ102_Explorer
        ' The reopened screen's node is found by its key Tela_0.
        ex.trwXJ102Config.SelectedNode = ModelJobs.Node(ex.trwXJ102Config, "Tela_0")
        Ui.WithDialogs(Sub() ex.MnuEditar.PerformClick(), answer:=Props("Balança"))
        meter = CType(gstrucPropTela(0).frmTela, frmScreen).VbWidgetWin1.Widget.DeviceList(0)
        Assert.True(meter.IsVisible)
        Assert.Equal(500.0, CDbl(meter.ScaleValueMax))
        ModelJobs.CloseFile()
    End Sub
End Class
