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
        Dim c As Control = b
        Do Until c Is Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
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

    ''' <summary>Linearization graph job: from the table, the graph (points 1-5 plotted), a wrong entry zeroed, an edit "Validar"-ed back; an edit "Cancelar"-ed is dropped, and a later Yes/No box still answers No.</summary>
    Friend Shared Sub Graph(ByVal item As String, ByVal tv As Func(Of TreeView), ByVal form As Func(Of Form))
        NewFile(item)
        SelectNode(tv(), "nCConfig")
        Dim c = form(), cg = CType(c.Controls.Find("dgViewLin", True)(0), DataGridView), n = 0, k = Said.Count
        cg.Rows(0).Cells(2).Value = 100 : cg.Rows(1).Cells(2).Value = 200
        For Each v In {"abc", "999"}
            Dim val = v
            Press(CType(c.Controls.Find("cmdLinAnaGrafico", True)(0), Button), answer:=Sub(f) f.BeginInvoke(New Action(Sub()
                    Dim g = CType(f.Controls.Find("dgViewLin", True)(0), DataGridView)
                    For i = 9 To 5 Step -1 ' one step per arrow click
                        CType(f.Controls.Find("nUDNumFinalReg", True)(0), NumericUpDown).Value = i
                    Next
                    n = g.Rows.Count
                    Ui.WithDialogs(Sub() g.Rows(0).Cells(2).Value = val, answer:=AddressOf Answer)
                    g.Rows(1).Cells(2).Value = 250
                    CType(f.Controls.Find(If(val = "abc", "cmdValidar", "cmdCancelar"), True)(0), Button).PerformClick()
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
    End Sub

    <Fact>
    Public Sub LinearizationGraphValidarAndCancelar()
        Graph("IM111/V1", Tv, Function() F.frmIM111_Config)
    End Sub
End Class
