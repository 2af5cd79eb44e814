Imports SellaTra.My

''' <summary>XM210 and XM210ETH (models 2, 26) jobs from File › New: workspace, channel matrix, download/upload, calibration, trend, alarms.</summary>
<Collection("Program")>
Public Class XM210Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function Node(ByVal tree As TreeView, ByVal name As String) As TreeNode
        Return tree.Nodes.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub WorkspaceChannelSensorAndCopyPasteIntoTrab()
        DM310Tests.NewFile("XM210/V1")
        Try
            Dim ex As frmXM210Explorer = MyProject.Forms.frmXM210Explorer
            Dim cfg As TreeNode = Node(ex.trwXM210Config, "nCConfig")
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            Ui.Pump()
            Dim f As frmXm210AlarmeConfig = MyProject.Forms.frmXm210AlarmeConfig
            f.cmbTipoSensor.SelectedIndex = 4
            f.cmbPontoDecimal.SelectedIndex = 1
            f.nUpDowOffSet.Value = 5
            ex.trwXM210Config.SelectedNode = cfg.Nodes(2)
            Ui.Pump()
            Assert.Equal(4, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 2")))
            Assert.Equal(5.0, CDbl(DM310Tests.TrabValue("SELECT Offset FROM XM210_Config WHERE IndexCanal = 2")))
            Assert.Equal(13, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 3")))
            ex.trwXM210Config.SelectedNode = cfg.Nodes(1)
            ex.MnuCopiar.PerformClick()
            ex.trwXM210Config.SelectedNode = cfg.Nodes(3)
            Ui.WithDialogs(Sub() ex.MnuColar.PerformClick())
            Assert.Equal(4, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 4")))
            Assert.Equal(13, CInt(DM310Tests.TrabValue("SELECT TipoSensor FROM XM210_Config WHERE IndexCanal = 5")))
            Ui.WithDialogs(Sub() ex.MnuColarTodos.PerformClick())
            Assert.Equal(16, CInt(DM310Tests.TrabValue("SELECT COUNT(*) FROM XM210_Config WHERE TipoSensor = 4 AND Offset = 5")))
        Finally
            DM310Tests.CloseFile()
        End Try
    End Sub
End Class
