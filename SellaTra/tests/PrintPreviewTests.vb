' For each model the test makes a new file, opens its chart and presses the print button. Every
' dialog that button raises is answered through one callback. The page setup gets the given
' result, and a preview dialog is measured and closed. The page count comes from
' `PrintPreviewControl`'s private `page_infos` field, read by reflection. Any message box texts
' are collected.
Imports SellaTra.Tests.ModelJobs
''' <summary>Each model's trend chart: "Imprimir figura" (page setup, then print preview of the chart).</summary>
<Collection("Program")>
Public Class PrintPreviewTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>New file, its chart opened from the workspace's Gráfico node (DM310: frmMain's Gráfico menu), the print button pressed; returns the pages the preview drew and the boxes shown.</summary>
    Private Shared Function Preview(ByVal item As String, ByVal m As String, ByVal setup As DialogResult) As Tuple(Of Integer, List(Of String))
        ' -1 marks a preview that never appeared, as distinct from 0, a preview with no page data.
        Dim pages = -1, boxes As New List(Of String)
        NewFile(item)
        Try
            ' A tree anywhere in the open forms holding an `nGrafico` node at any depth opens the
            ' chart; when no such tree exists (DM310), the menu opens it.
            Dim tv = Application.OpenForms.Cast(Of Form).SelectMany(Function(x) AllControls(x)).OfType(Of TreeView).FirstOrDefault(Function(t) t.Nodes.Find("nGrafico", True).Length > 0)
            If tv Is Nothing Then Ui.WithDialogs(Sub() F.frmMain.mnuGrafico.PerformClick()) Else SelectNode(tv, "nGrafico")
            Dim c = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frm" & m & "_Chart")
            ' The print button is named `NButton1` on some models' charts and `cmdImprimir` on
            ' others.
            Dim b = AllControls(c).OfType(Of Button).First(Function(x) x.Name = "NButton1" OrElse x.Name = "cmdImprimir")
            Ui.WithDialogs(Sub() b.PerformClick(), answer:=Sub(f)
                    If TypeOf f Is PrintPreviewDialog Then
                        ' The pump gives the preview time to lay out its pages before they are
                        ' counted.
                        Ui.Pump(500)
                        Dim pc = AllControls(f).OfType(Of PrintPreviewControl).First()
                        ' A null array means no pages were generated and counts as 0.
                        Dim pi = CType(GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pc), Array)
                        pages = If(pi Is Nothing, 0, pi.Length)
                        f.Close()
                    ElseIf f.GetType().Name = "MessageBoxForm" Then
                        Answer(f) : boxes.Add(Said.Last())
                    Else
                        ' Any other dialog, such as the page setup, gets the result under test.
                        f.DialogResult = setup
                    End If
                End Sub)
            c.Close()
        Finally
            CloseFile()
        End Try
        Return Tuple.Create(pages, boxes)
    End Function

    <Theory>
    <InlineData("DM310/V1", "DM310")>
    <InlineData("XM210/V1", "XM210")>
    <InlineData("XM210ETH/V1", "XM210ETH")>
    <InlineData("I200/V1", "I200")>
    <InlineData("KM710/V1", "KM710")>
    <InlineData("SD3000/V1", "SD3000")>
    <InlineData("IM111/V1", "IM111")>
    <InlineData("XM112/V1", "XM112")>
    <InlineData("I210/V1", "I210")>
    <InlineData("XJ102/V1", "XJ102")>
    <InlineData("XM152/V1", "XM152")>
    Public Sub PrintButtonPreviewsTheChart(ByVal item As String, ByVal m As String)
        Dim r = Preview(item, m, DialogResult.OK)
        Assert.Empty(r.Item2)
        ' A working print yields exactly one previewed page and no message box.
        Assert.Equal(1, r.Item1)
    End Sub

    ''' <summary>Cancel in the page setup shows no preview.</summary>
    <Fact>
    Public Sub CancelInPageSetupShowsNoPreview()
        Dim r = Preview("DM310/V1", "DM310", DialogResult.Cancel)
        Assert.Empty(r.Item2)
        ' Cancel stops before the preview, so the count stays at its initial -1.
        Assert.Equal(-1, r.Item1)
    End Sub
End Class
