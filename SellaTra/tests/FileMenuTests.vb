''' <summary>
''' Exercises the File menu: New, Save As, Save, Open, Close, Exit, Print and the recent-file
''' entries, including upgrading an old file and keeping the recent list in the INI. Each test
''' instance empties the Working folder first. Dialogs are answered by Typing, which fills the file
''' dialog's name box and presses its button, or answers a message box. Click runs a menu item under
''' that answer and then pumps briefly, so its effects can be checked in the working database, on
''' disk and in the main form's MDI children.
''' </summary>
<Collection("Program")>
Public Class FileMenuTests
    Private ReadOnly P As ProgramFixture
    Private ReadOnly Folder As String = Path.GetFullPath("Working") ' the dialogs' folder, beside the exe

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
        ' xUnit builds a new instance for each test, so every test starts with an empty Working
        ' folder.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
    End Sub

    ' Answers Mono's file dialog as a user does (types the name, presses Open/Save or Cancel);
    ' any message box meanwhile is answered No (or OK when it has no No).
    Private Shared Function Typing(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   Dim cs = f.Controls.Cast(Of Control)()
                   ' Only an exact ComboBox that is not a drop-down list is taken as the typed
                   ' file-name box; a subclass or a fixed list is skipped.
                   Dim box = cs.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList)
                   ' With no such box the form is treated as a message box: No if any text on it
                   ' reads No, otherwise OK.
                   If box Is Nothing Then f.DialogResult = If(AllText(f).Contains("No"), DialogResult.No, DialogResult.OK) : Return
                   box.Text = name
                   ' A name of Nothing presses Cancel; any other name presses Open or Save,
                   ' whichever the dialog has.
                   Dim press = cs.OfType(Of Button).First(Function(b) b.Text = If(name Is Nothing, "Cancel", "Open") OrElse (name IsNot Nothing AndAlso b.Text = "Save"))
                   f.BeginInvoke(New Action(AddressOf press.PerformClick)) ' after this answer, so a prompt it raises is answered too
               End Sub
    End Function

    Private Sub Click(ByVal item As ToolStripItem, Optional ByVal file As String = Nothing)
        Ui.WithDialogs(Sub() item.PerformClick(), answer:=Typing(file))
        ' The short pump lets the queued button press and anything it raises run before the caller
        ' checks.
        Ui.Pump(100)
    End Sub

    Private Function Children() As String()
        Return P.Main.MdiChildren.Select(Function(f) f.Name).ToArray()
    End Function

    <Theory>
    <InlineData("I200/V1", 10, "frmI200_Explorer")>
    <InlineData("XM112/V1", 24, "frmXM112_Explorer")>
    Public Sub NewCopiesModelTablesStampsInformationAndOpensWorkspace(ByVal model As String, ByVal id As Integer, ByVal workspace As String)
        ModelJobs.NewFile(model, "T1")
        Dim name = model.Split("/"c)(0)
        Assert.Equal(id, CInt(ModelJobs.Trab("SELECT EqId FROM Equipamento")))
        ' The model's Modbus table in the constant database must have the same row count as its
        ' copy in the new file; for "I200/V1" that table is I200_Modbus.
        Dim rs = gdbConst.OpenRecordset("SELECT COUNT(*) FROM " & name & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.Equal(CInt(rs.Fields(0).Value), CInt(ModelJobs.Trab("SELECT COUNT(*) FROM " & name & "_Modbus")))
        rs.Close()
        Assert.True(CInt(ModelJobs.Trab("SELECT COUNT(*) FROM " & name & "_Config")) > 0)
        Assert.Equal(1, CInt(ModelJobs.Trab("SELECT COUNT(*) FROM Information")))
        Assert.Contains(workspace, Children())
        Assert.True(P.Main.mnuFileSaveAs.Enabled)
        ' Closing must leave no MDI children.
        Click(P.Main.mnuFileClose)
        Assert.Empty(Children())
    End Sub

    <Theory>
    <InlineData("I200/V1", 10, "XM112/V1")>
    <InlineData("XM112/V1", 24, "I200/V1")>
    Public Sub SaveAsSaveOpenAndRecentGiveBackTheFile(ByVal model As String, ByVal id As Integer, ByVal other As String)
        ' A short random suffix keeps the names apart, for example "I200" followed by six hex
        ' digits and ".lannetor".
        Dim file = Path.Combine(Folder, model.Split("/"c)(0) & Guid.NewGuid().ToString("N").Substring(0, 6) & ".lannetor")
        ModelJobs.NewFile(model, "TAG" & id)
        Click(P.Main.mnuFileSaveAs, file)
        Assert.True(IO.File.Exists(file))
        gdbTrab.Execute("UPDATE Equipamento SET TagEquip = 'SAVED" & id & "'")
        P.Main.Sub_IndicarMudanca() ' as a model screen does on an edit; it enables Save
        Click(P.Main.mnuFileSave)
        ' A Save is expected to fill DataFinal in Equipamento.
        Assert.NotEqual(DBNull.Value, ModelJobs.Trab("SELECT DataFinal FROM Equipamento"))
        ModelJobs.NewFile(other, "OTHER")
        Click(P.Main.mnuFileOpen, file)
        Assert.Equal(id, CInt(ModelJobs.Trab("SELECT EqId FROM Equipamento")))
        Assert.Equal("SAVED" & id, ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        ' The file just opened must head the recent list, with its full path shown as the tooltip.
        Assert.Equal(file, P.Main.mnuHistoryFilePath0.ToolTipText)
        ModelJobs.NewFile(other, "OTHER")
        ' A different file is opened first, so the saved tag can only come back through the recent
        ' entry.
        Click(P.Main.mnuHistoryFilePath0)
        Assert.Equal("SAVED" & id, ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Click(P.Main.mnuFileClose)
    End Sub

    <Fact>
    Public Sub OpenUpgradesAnOldFileAfterABackup()
        ' An old DM310 file: no Information table, no Equipamento.TagEquip field.
        Dim file = Path.Combine(Folder, "old" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".lannetor")
        ' The old file is built from Branco.mdb, with one DM310 row added and the newer table and
        ' column removed.
        IO.File.Copy(gstrAppPathDB & "Branco.mdb", file)
        Dim db = DAODBEngine_definst.OpenDatabase(file)
        db.Execute("INSERT INTO Equipamento (EqIndex, EqId, Nome, Versao) VALUES (1, 1, 'DM310', 1)")
        db.Execute("DROP TABLE Information")
        db.Execute("ALTER TABLE Equipamento DROP COLUMN TagEquip")
        db.Close()
        Click(P.Main.mnuFileOpen, file)
        ' The upgrade leaves a .B01 backup next to the file.
        Assert.True(IO.File.Exists(file & ".B01"))
        Assert.Equal(2, CInt(ModelJobs.Trab("SELECT COUNT(*) FROM Information"))) ' the upgrade's version 0 row, then this open's
        Assert.Equal(DBNull.Value, ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Click(P.Main.mnuFileClose)
    End Sub

    <Fact>
    Public Sub SaveAsOntoAnExistingFileReplacesIt()
        Dim file = Path.Combine(Folder, "over.lannetor")
        ModelJobs.NewFile("I200/V1", "FIRST")
        Click(P.Main.mnuFileSaveAs, file)
        ModelJobs.NewFile("I200/V1", "SECOND")
        Click(P.Main.mnuFileSaveAs, file) ' the dialog's overwrite question is answered OK
        ModelJobs.NewFile("XM112/V1", "OTHER")
        Click(P.Main.mnuFileOpen, file)
        Assert.Equal("SECOND", ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Click(P.Main.mnuFileClose)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAnUnsavedFileAndCancelKeepsTheProgram()
        ModelJobs.NewFile("XM112/V1", "STAY")
        Ui.Shown.Clear()
        ' Cancelling the save question must keep the program, its workspace and the unsaved file.
        Ui.WithDialogs(Sub() P.Main.mnuFileExit.PerformClick(), DialogResult.Cancel)
        Assert.Single(Ui.Shown) ' save the changes?
        Assert.True(P.Main.Visible)
        Assert.Contains("frmXM112_Explorer", Children())
        Assert.Equal("STAY", ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Click(P.Main.mnuFileClose)
    End Sub

    <Fact>
    Public Sub MistakesAreRefusedOrLeaveTheWorkAlone()
        ModelJobs.NewFile("I200/V1", "KEEP")
        Ui.Shown.Clear()
        Click(P.Main.mnuFilePrint)
        Assert.Single(Ui.Shown) ' "Função não disponível"
        ' A name of Nothing presses Cancel, so the open file and its tag must stay as they were.
        Click(P.Main.mnuFileOpen, Nothing)
        Assert.Equal("KEEP", ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        ' Marking the program online makes New refuse with a disconnect message; the Finally
        ' resets the flag so later tests do not start online.
        gintOnLineStatus = gcstOnlineState
        Try
            Click(P.Main.mnuFileNew)
        Finally
            gintOnLineStatus = 0
        End Try
        Assert.Equal(4, Ui.Shown.Count) ' not available; save first?; the dialog, cancelled; disconnect first
        ' No equipment selection may be left open after the refused New.
        Assert.Empty(Application.OpenForms.OfType(Of frmSelecEquip)())
        Assert.Equal("KEEP", ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Click(P.Main.mnuFileClose)
    End Sub

    <Fact>
    Public Sub RecentListIsKeptInTheIniAndEntry2OpensItsFile()
        Dim files = Enumerable.Range(0, 4).Select(Function(i) Path.Combine(Folder, "r" & i & ".lannetor")).ToArray()
        ModelJobs.NewFile("IM111/V1", "R")
        Click(P.Main.mnuFileSaveAs, files(0))
        Click(P.Main.mnuFileClose)
        ' Files are opened from r3 down to r0, so r0 is opened last; recent entries 0 to 3 are
        ' then expected to hold r0 to r3.
        For i = 3 To 0 Step -1
            ' r0 is copied before its own tag is set at i = 0, and each copy then gets its own tag
            ' from R1 to R3.
            If i > 0 Then IO.File.Copy(files(0), files(i))
            Dim db = DAODBEngine_definst.OpenDatabase(files(i))
            db.Execute("UPDATE Equipamento SET TagEquip = 'R" & i & "'")
            db.Close()
            Click(P.Main.mnuFileOpen, files(i))
        Next
        Click(P.Main.mnuFileClose)
        P.Main.Sub_INISave(False)
        ' Keeps only lines holding " = " and splits each at its first equals sign into a trimmed
        ' key and value.
        Dim ini = IO.File.ReadAllLines(gstrAppPath & gcstINIAppName & ".INI").Where(Function(l) l.Contains(" = ")).ToDictionary(Function(l) l.Split("="c)(0).Trim(), Function(l) l.Substring(l.IndexOf("=") + 1).Trim())
        Assert.Equal(files, Enumerable.Range(0, 4).Select(Function(i) ini("File History Path " & i) & ini("File History Name " & i)))
        Dim items = {P.Main.mnuHistoryFilePath0, P.Main.mnuHistoryFilePath1, P.Main.mnuHistoryFilePath2, P.Main.mnuHistoryFilePath3}
        For i = 0 To 3 ' as at a restart
            ' Clearing the arrays and menu texts makes Sub_INISetup rebuild the list from the INI
            ' alone.
            gstrFileHistoryPath(i) = Nothing : gstrFileHistoryName(i) = Nothing : items(i).Text = ""
        Next
        P.Main.Sub_INISetup()
        Assert.Equal(files, items.Select(Function(m) m.ToolTipText))
        ' Entries are numbered "1. " to "4. " in list order.
        Assert.Equal(Enumerable.Range(1, 4).Select(Function(i) i & ". "), items.Select(Function(m) m.Text.Substring(0, 3)))
        Assert.All(items, Sub(m) Assert.Contains(".lannetor", m.Text))
        ' A listed file gone from disk: the entry below it moves up into its place, numbered.
        IO.File.Move(files(2), files(2) & ".away")
        P.Main.Sub_INISetup()
        IO.File.Move(files(2) & ".away", files(2))
        ' With r2 missing, r3 moves up into slot 2 and is numbered "3. ".
        Assert.Equal(files(3), items(2).ToolTipText) : Assert.StartsWith("3. ", items(2).Text)
        ' Once the file is back, rebuilding puts r2 into slot 2 again, which the click below
        ' opens.
        P.Main.Sub_INISetup()
        Click(P.Main.mnuHistoryFilePath2)
        Assert.Equal("R2", ModelJobs.Trab("SELECT TagEquip FROM Equipamento"))
        Ui.WithDialogs(Sub() Application.OpenForms.OfType(Of frmSelecEquip)().Single().cmdFechar.PerformClick()) ' the equipment selection, then the workspace, as File > Open shows them
        Assert.Contains("frmIM111_Explorer", Children())
        Click(P.Main.mnuFileClose)
    End Sub
End Class
