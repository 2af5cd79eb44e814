' Saves the working equipment database under a user-chosen name, writes the application's INI
' settings, and tears the application down when the main form closes. CmdFileSaveAs first pushes
' the selected equipment's pending configuration into gdbTrab and stamps its end date. It then
' closes gdbTrab, compacts it into the target file and reopens it, and finally updates
' gobjFileStatus and the file history. frmMain_FormClosing may trigger a save, closes both global
' databases and calls Sub_INISave, which writes connection settings and the history arrays. The
' remaining handlers toggle toolbars or arrange MDI children.
Imports DAO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variable Definitions"

#End Region

#Region "General Sub and Function Definitions"

    ''' <summary>
    ''' The steps run in a fixed order: flush the configuration, let the user pick a file, stamp the
    ''' date, then close, compact and reopen the database, then update the status and history.
    ''' Cancelling the dialog skips every step after the flush.
    ''' </summary>
    Public Sub CmdFileSaveAs()
        Dim strPath As String
        Dim strName As String = ""
        Dim strOldName As String = ""
        Dim lannetorFile As New SaveFileDialog
        Dim strTempPath As String = ""
        Dim strTempName As String = ""
        Dim intLevel As Short = 0
        Dim strSplit() As String
        Dim intcount As Integer = 0
        Dim intModo As Integer
        Dim strCurrEquip As String
        Dim rs As Recordset
        Dim strCurrFilePath As String
        Dim dblLastModified As Date
        Dim frmTemp As Form
        Dim strFormName As String

        Try
            ' Check Equipment and Configuration
            intModo = 0
            ' intModo is set to 0 first, so if the call leaves it unchanged, no Case below matches
            ' and nothing is flushed.
            Call Sub_GetIDandNomeEqui(intModo, strCurrEquip)
            ' Verifica config.
            Select Case intModo
                ' Each mode calls the routine that writes that equipment's channel settings into
                ' gdbTrab, so the copied file holds the current values. Modes 3, 4 and any value
                ' not listed write nothing.
                Case 1, 5, 6
                    Call Mod_Sub_AtualizaDataBaseConfig()
                Case 2, 26
                    Call Mod_AtualizaDBCanalXM210()
                Case 3
                Case 4
                Case 10
                    Call Mod_I200.Mod_AtualizaDBCanalI200()
                Case 11
                    Call Mod_AtualizaDBCanalKM710()
                Case 12, 13, 14, 15
                    Call Mod_XM101.Mod_AtualizaDBCanalXM101()
                Case 19, 34
                    ' The SD3000 save routine is a member of its configuration form, so it runs
                    ' only while that form is open.
                    If MGE_CheckIsFormOpened("frmSD3000_Config") Then
                        Call frmSD3000_Config.FunBlnSalvarConfigDB_SD3000()
                    End If
                Case 22
                    Call Mod_IM111.Mod_AtualizaDBCanalIM111()
                Case 24, 25
                    Call Mod_XM112.Mod_AtualizaDBCanalXM112()
                Case 27
                    Call Mod_I210.Mod_AtualizaDBCanalI210()
                Case 30
                    Call Mod_XJ102.Mod_AtualizaDBCanalXJ102()
                Case 31
                    Call Mod_XM152.Mod_AtualizaDBCanalXM152()
            End Select

            lannetorFile.InitialDirectory = gstrAppPath & "Working"
            lannetorFile.Filter = "Files (*.lannetor)|*.lannetor"
            lannetorFile.Title = GetStrings(192 + gintLanguage)
            If lannetorFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Only the first record of Equipamento gets the new DataFinal. If the table is
                ' empty, nothing is stamped and the save continues.
                rs = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)
                If Not rs.EOF Then
                    rs.Edit()
                    dblLastModified = Now
                    VB6.Format(dblLastModified, "d/mm/yy hh:mm:ss")
                    rs.Fields("DataFinal").Value = dblLastModified
                    ' An open frmSelecEquip has its end-date label refreshed so it matches the
                    ' value being written.
                    For Each frmTemp In My.Application.OpenForms
                        strFormName = frmTemp.Name
                        Select Case strFormName
                            Case "frmSelecEquip"
                                frmSelecEquip.lblDataFinalF.Text = rs.Fields("DataFinal").Value
                        End Select
                    Next frmTemp
                    rs.Update()
                End If
                rs.Close()
                gobjFileStatus.FilePath = lannetorFile.FileName
                strPath = gobjFileStatus.FilePath
                strTempPath = gstrAppPathDB & "Trab.mdb"
                strOldName = gobjFileStatus.FilePath
                ' Dir returns the bare file name when the chosen file already exists, and an empty
                ' string otherwise. The comparison below relies on this.
                strTempName = Dir(strOldName)
                ' Example: "C:\Data\Working\a.lannetor" splits into 4 parts, so the upper bound is 3
                ' and strName becomes "a.lannetor".
                strSplit = strPath.Split(CChar("\"))
                intLevel = strSplit.GetUpperBound(0)
                strName = strSplit(intLevel)
                gdbTrab.Close()
                ' CompactDatabase fails if the destination file already exists, so the copy is
                ' written beside it and an existing file of the same name is replaced only after the
                ' compact succeeds. gdbTrab is closed just before because the source database must
                ' not be open while it is compacted.
                Try
                    If Dir(strOldName & ".tmp") <> "" Then Kill(strOldName & ".tmp")
                    DAODBEngine_definst.CompactDatabase(strTempPath, strOldName & ".tmp")
                    ' This is equal only when the target already existed, so the old file is
                    ' deleted just before the renamed copy takes its place.
                    If (StrComp(strTempName, IO.Path.GetFileName(strOldName), CompareMethod.Text) = 0) Then ' file names compared; strName is the whole path when it has no \ (Mono)
                        Kill(strOldName)
                    End If
                    Rename(strOldName & ".tmp", strOldName)
                Finally
                    ' The Finally reopens the working database whether or not compaction
                    ' succeeded, so gdbTrab is not left closed. Any error still reaches the outer
                    ' Catch.
                    strOldName = gstrAppPathDB & "Trab.mdb"
                    gdbTrab = DAODBEngine_definst.OpenDatabase(strOldName)
                End Try
                ' The status bar shows only the file name, e.g. "a.lannetor".
                Me.stBarTitle.Text = strName
                gobjFileStatus.FileSaved = True
                Call Sub_IndicarMudanca(False)
                strCurrFilePath = ""
                ' This rebuilds the folder with a trailing backslash by joining every part but the
                ' last. For example, "C:", "Data", "Working", "a.lannetor" gives
                ' "C:\Data\Working\".
                For intcount = 0 To strSplit.GetUpperBound(0) - 1
                    strCurrFilePath = strCurrFilePath & strSplit(intcount) & "\"
                Next intcount
                Call Sub_AddFileHistory(strCurrFilePath, strName)
            End If
        Catch exc As Exception
            ' Any failure, from the configuration flush to the rename, ends in one generic
            ' message. In that case FileSaved and the history are not updated.
            MsgBox(GetStrings(193 + gintLanguage), vbInformation)
        End Try
    End Sub

    ''' <summary>
    ''' pblnInitSetting True writes four empty history entries, which resets the list. False writes
    ''' the entries currently shown in the history menu.
    ''' </summary>
    Public Sub Sub_INISave(ByVal pblnInitSetting As Boolean)
        Dim intIndex As Integer = 0
        Dim intMaxHistory As Integer = 4
        Dim intFileNum As Short

        Try
            intFileNum = FreeFile()
            ' OpenMode.Output replaces the whole INI file, so every setting must be written on
            ' each call.
            FileOpen(intFileNum, gstrAppPath & gcstINIAppName & ".INI", OpenMode.Output)
            PrintLine(intFileNum, "Connection Type = " & gbytTipoConexao)
            PrintLine(intFileNum, "Port = " & gstrNumPortaCom)
            PrintLine(intFileNum, "RS232 = " & 1)
            PrintLine(intFileNum, "Time Out User = " & glngTimeOutUser)
            PrintLine(intFileNum, "Times of Retry = " & gbytNumRetrans)
            ' Trim strips only the outer spaces. An empty gstrENIP gives "EN IP =" rather than "EN
            ' IP = ".
            PrintLine(intFileNum, Trim("EN IP = " & gstrENIP))
            PrintLine(intFileNum, "Monitor Period = " & gsngMonitorPeriod)
            PrintLine(intFileNum, "ADLog.mdb File Path = " & strADLogDBPath)
            If pblnInitSetting Then
                For intIndex = 0 To intMaxHistory - 1
                    PrintLine(intFileNum, "File History Path " & intIndex & " = " & vbNullString)
                    PrintLine(intFileNum, "File History Name " & intIndex & " = " & vbNullString)
                Next intIndex
            Else
                ' Entries are written in order while the matching menu item has text, stopping at
                ' the first empty one. The written history is therefore always a run starting at
                ' entry 0. The menu text decides how many are written, but the values come from
                ' gstrFileHistoryPath and gstrFileHistoryName.
                For intIndex = 0 To intMaxHistory - 1
                    If Len(mnuHistoryFilePath0.Text) <= 0 Then
                        Exit For
                    End If
                    PrintLine(intFileNum, "File History Path " & intIndex & " = " & gstrFileHistoryPath(intIndex))
                    PrintLine(intFileNum, "File History Name " & intIndex & " = " & gstrFileHistoryName(intIndex))
                    If Len(mnuHistoryFilePath1.Text) <= 0 Then
                        Exit For
                    End If
                    PrintLine(intFileNum, "File History Path " & intIndex + 1 & " = " & gstrFileHistoryPath(intIndex + 1))
                    PrintLine(intFileNum, "File History Name " & intIndex + 1 & " = " & gstrFileHistoryName(intIndex + 1))
                    If Len(mnuHistoryFilePath2.Text) <= 0 Then
                        Exit For
                    End If
                    PrintLine(intFileNum, "File History Path " & intIndex + 2 & " = " & gstrFileHistoryPath(intIndex + 2))
                    PrintLine(intFileNum, "File History Name " & intIndex + 2 & " = " & gstrFileHistoryName(intIndex + 2))
                    If Len(mnuHistoryFilePath3.Text) <= 0 Then
                        Exit For
                    End If
                    PrintLine(intFileNum, "File History Path " & intIndex + 3 & " = " & gstrFileHistoryPath(intIndex + 3))
                    PrintLine(intFileNum, "File History Name " & intIndex + 3 & " = " & gstrFileHistoryName(intIndex + 3))
                    Exit For ' entries 0 to 3 are written once
                Next intIndex
            End If
            ' Errors are swallowed by the empty Catch, so callers such as the closing handler go
            ' on with shutdown.
            FileClose(intFileNum)
        Catch exc As Exception
        End Try
    End Sub

#End Region

#Region "Control Event Handles"

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the menu item's checked state after the click.
        Me.tbToolBar.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status bar's visibility follows the menu item's checked state after the click.
        Me.sbStatusBar.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub


    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        'Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The prompt appears when a file is open and either was never saved, or was saved and
            ' modified since. With FileOpened False there is no prompt.
            If ((gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved)) Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
                ' Yes saves through the same handler as the Save menu. No discards the changes.
                ' Cancel stops the close before any teardown happens.
                Select Case MsgBox(GetStrings(194 + gintLanguage), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Case MsgBoxResult.No
                    Case MsgBoxResult.Yes
                        mnuFileSave_Click(mnuFileSave, New EventArgs)
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
            ' A non-zero online status means a connection is active, so the application goes
            ' offline before the databases are closed.
            If gintOnLineStatus <> 0 Then
                Call sub_GoOffline()
            End If
            Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)
            Me.Text = "SellaTra"
            Me.stBarTitle.Text = Nothing
            Me.stBarLblEquip.Text = Nothing
            Me.stBarLblOnOff.Text = Nothing
            gstrucPropTela = Nothing
            ' Both databases are closed before the INI is written. The End statement that follows
            ' terminates the application at once, and the Catch also ends it, so shutdown proceeds
            ' even if a teardown step fails.
            gdbTrab.Close()
            gdbConst.Close()
            Call Sub_INISave(False)
            gdtLinguagem.Dispose()
            End
        Catch excp As Exception
            End
        End Try
    End Sub

#End Region

End Class
