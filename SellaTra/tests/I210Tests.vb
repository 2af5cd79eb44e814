' Runs the shared I200/IM111 test jobs against the I210: model number 27, workspace item
' "I210/V1", the "I210" table prefix, its explorer tree and its forms and mnemonics. Tv and Flt
' are lambdas, so each job reads the current form instance at the moment it needs the control.
Imports SellaTra.Tests.ModelJobs
<Collection("Program")>
Public Class I210Tests
    Private ReadOnly Tv As Func(Of TreeView) = Function() F.frmI210_Explorer.trwI210Config
    Private ReadOnly Flt As Func(Of NumericUpDown) = Function() F.frmI210_Config.nUDFiltroEntrada

    <Fact>
    Public Sub WorkspaceOpensScreensAndLeavingConfigSavesIt()
        Workspace("I210/V1", "I210", Tv, Flt, "FLTIN")
    End Sub

    <Fact>
    Public Sub DownloadThenUploadThroughTheInstrument()
        DownUp(27, "I210/V1", "I210", Tv, Flt, "FLTIN", Function() F.frmI210_Dwl_Up.cmdUpload)
    End Sub

    <Fact>
    Public Sub RelaysForceAndResetWriteLDREL()
        Dim s = Function() F.frmI210_MonitoraStatus
        ' Expected LDREL words: force relay 1 gives 4, reset relay 1 gives 1, force relay 2 gives
        ' 8, reset relay 2 gives 2.
        Relays(27, "I210/V1", "I210", Tv, "LDREL", CType(Function() s().cmdForceRele1, Func(Of Button)), 4, CType(Function() s().cmdResetRele1, Func(Of Button)), 1,
               CType(Function() s().cmdForceRele2, Func(Of Button)), 8, CType(Function() s().cmdResetRele2, Func(Of Button)), 2)
    End Sub

    <Fact>
    Public Sub CalibrationLoginZeroAndSerialWriteRead()
        Calibrate(27, "I210/V1", "cmdZero")
    End Sub

    <Fact>
    Public Sub LinearizationTableSortMultiplyDeleteAddMoveSaved()
        IM111Tests.Table("I210/V1", "I210", Tv, Function() F.frmI210_Config)
        IM111Tests.TableDecimals("I210/V1", Tv, Function() F.frmI210_Config)
    End Sub

    <Fact>
    Public Sub LinearizationGraphValidarAndCancelar()
        IM111Tests.Graph("I210/V1", Tv, Function() F.frmI210_Config)
        ' End and start points typed several points lower or higher show exactly that range.
        NewFile("I210/V1")
        SelectNode(Tv(), "nCConfig")
        ' The dialog code fills these counts, and they are checked only after Press returns.
        Dim n = {0, 0, 0, 0, 0}
        ' BeginInvoke runs the edits once the modal graph form's message loop is running, so
        ' Press's click can return.
        IM111Tests.Press(F.frmI210_Config.cmdLinAnaGrafico, answer:=Sub(d) d.BeginInvoke(New Action(Sub()
                Dim r = F.frmI210_RepGrafLin
                Try
                    r.nUDNumFinalReg.Value = 5 : n(0) = r.dgViewLin.Rows.Count
                    r.nUDNumFinalReg.Value = 8 : n(1) = r.dgViewLin.Rows.Count
                    ' Trace: end 5 gives rows 1–5 (5 rows), end 8 gives 8, start 4 leaves rows 4–8
                    ' (5), start 1 gives 8 again, with point 1 first.
                    r.nUDNumInicialReg.Value = 4 : n(2) = r.dgViewLin.Rows.Count
                    r.nUDNumInicialReg.Value = 1 : n(3) = r.dgViewLin.Rows.Count : n(4) = CInt(r.dgViewLin.Rows(0).Cells(0).Value)
                Finally
                    ' Cancelar sits in Finally so the modal form closes even if a step throws.
                    r.cmdCancelar.PerformClick()
                End Try
            End Sub)))
        Assert.Equal({5, 8, 5, 8, 1}, n)
        CloseFile()
    End Sub

    <Fact>
    Public Sub CalibrationGerenciadorLoginAndSpan10V()
        IM111Tests.Span(27, "I210/V1")
    End Sub

    <Fact>
    Public Sub TrendHistoryResetAxesSaveFigure()
        IM111Tests.Chart(27, "I210/V1", "I210", Tv)
    End Sub

    <Fact>
    Public Sub OnlineUploadBringsTheInstrumentConfig()
        IM111Tests.OnlineUpload(27, "I210/V1", "I210", "FLTIN", 42)
    End Sub

    <Fact>
    Public Sub WorkspaceMonitorChartCommunicationAnimation()
        IM111Tests.Screens(27, "I210/V1", "I210", Tv, Function() F.frmI210_Explorer.MnuNovo)
    End Sub

    <Fact>
    Public Sub ConfigRangeAlarmRetransmissionSavedInFile()
        IM111Tests.Config("I210/V1", "I210", Tv, "nUpDwnLHigh", "RTMAX")
    End Sub
End Class
