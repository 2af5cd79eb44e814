Imports SellaTra.My

''' <summary>Opens a new file for one model through File › New and frmSelecEquip, as a user does.</summary>
Public Module ModelFile
    Public Function Msg(ByVal f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    Public ReadOnly Said As New List(Of String)

    ''' <summary>Runs action, answering each modal window with result and keeping what message boxes said.</summary>
    Public Sub Dlg(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK)
        Ui.WithDialogs(action, result, Sub(f)
                                           Said.Add(Msg(f))
                                           f.DialogResult = result
                                       End Sub)
    End Sub

    Public Sub NewFile(ByVal model As Integer)
        Dim m = MyProject.Forms.frmMain
        Dlg(Sub() m.mnuFileNew.PerformClick(), DialogResult.No)
        Dim f = MyProject.Forms.frmSelecEquip
        Dim name As String = CStr(gdbConst.OpenRecordset("SELECT Nome FROM Equipamento WHERE Id = " & model, DAO.RecordsetTypeEnum.dbOpenDynaset).Fields("Nome").Value)
        Dlg(Sub()
                           f.comboTest.SelectedIndex = f.comboTest.Items.Cast(Of Object).ToList().FindIndex(Function(i) CStr(i.Col1).StartsWith(name & "/"))
                           f.cmdFechar.PerformClick()
                       End Sub)
        Ui.Pump(300)
    End Sub

    Public Sub CloseFile()
        If gintOnLineStatus And 1 Then MyProject.Forms.frmMain.sub_GoOffline()
        Dlg(Sub() MyProject.Forms.frmMain.mnuFileClose.PerformClick(), DialogResult.No)
        Ui.Pump(200)
    End Sub

    Public Function Rows(ByVal sql As String) As List(Of Object())
        Dim l As New List(Of Object())
        Dim rs = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rs.EOF
            Dim r(rs.Fields.Count - 1) As Object
            For i = 0 To r.Length - 1 : r(i) = rs.Fields(i).Value : Next
            l.Add(r)
            rs.MoveNext()
        Loop
        rs.Close()
        Return l
    End Function
End Module

<Collection("Program")>
Public Class I200Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Function Cfg(ByVal mn As String, Optional ByVal db As String = Nothing) As Single
        Dim d = If(db Is Nothing, gdbTrab, DAODBEngine_definst.OpenDatabase(db))
        Dim rs = d.OpenRecordset("SELECT Valor FROM I200_Config WHERE Mnemonico = '" & mn & "'", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Cfg = CSng(rs.Fields(0).Value)
        rs.Close()
        If db IsNot Nothing Then d.Close()
    End Function

    Private Shared Sub Pick(ByVal node As String)
        Dim ex = MyProject.Forms.frmI200_Explorer
        Dlg(Sub() ex.trwI200Config.SelectedNode = ex.trwI200Config.Nodes.Find(node, True)(0))
        Ui.Pump(100)
    End Sub

    ''' <summary>Edits made offline go to I200_Config on leaving the Config node; File › Save keeps them.</summary>
    <Fact>
    Public Sub ConfigEditsGoToTrabAndSavedFile()
        Said.Clear()
        ModelFile.NewFile(10)
        Pick("nCConfig")
        Dim c = MyProject.Forms.frmI200_Config
        c.nUpDowIndMax.Value = 500 : c.nUpDowIndMin.Value = -20 : c.cmbTipoSensor.SelectedIndex = 2
        Pick("nVizualizarStatus")
        Assert.Empty(Said)
        Assert.Equal(500, Cfg("IH01"))
        Assert.Equal(65516, Cfg("IL01"))
        Assert.Equal(2, Cfg("TS01"))
        Dim f = Path.GetFullPath("i200a.lannetor")
        File.WriteAllText(f, "")
        gobjFileStatus.FilePath = f : gobjFileStatus.FileSaved = True
        Dlg(Sub() MyProject.Forms.frmMain.mnuFileSave.PerformClick())
        Assert.Equal(500, Cfg("IH01", f))
        ModelFile.CloseFile()
    End Sub
End Class
