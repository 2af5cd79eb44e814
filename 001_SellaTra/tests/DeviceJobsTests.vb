Imports SellaTra.My

''' <summary>Helpers for the IM111, DL200, LME200 jobs: a new file of a model picked in frmSelecEquip as a user does.</summary>
Friend Module W7
    Public Sub NewFile(ByVal model As Integer)
        For Each f As Form In MyProject.Forms.frmMain.MdiChildren
            f.Close()
        Next
        gobjFileStatus.Modified = False : gobjFileStatus.FileSaved = True
        MyProject.Forms.frmMain.mnuFileNew.PerformClick()
        Dim s As frmSelecEquip = MyProject.Forms.frmSelecEquip
        Dim rs As DAO.Recordset = gdbConst.OpenRecordset("SELECT * FROM Equipamento WHERE Mostrar = -1 ORDER BY [Order] ASC ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim i As Integer = 0
        Do Until rs.Fields("Id").Value = model
            i += 1 : rs.MoveNext()
        Loop
        rs.Close()
        s.lUESelectDevice.ItemIndex = i
        Ui.WithDialogs(Sub() s.cmdFechar.PerformClick())
        Ui.Pump(300)
    End Sub

    Public Function Trab(ByVal sql As String) As Object
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Trab = If(rs.EOF, Nothing, rs.Fields(0).Value)
        rs.Close()
    End Function
End Module

<Collection("Program")>
Public Class DeviceJobsTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    <Fact>
    Public Sub Explore()
        For Each m In {22, 21}
            Ui.Shown.Clear()
            NewFile(m)
            Console.WriteLine("model " & m & ": " & String.Join(", ", P.Main.MdiChildren.Select(Function(f) f.Name)) & " | " & String.Join(" || ", Ui.Shown))
        Next
    End Sub
End Class
