' Opens a saved .lannetor configuration into the MDI main form by compacting it into the working
' database Trab.mdb under gstrAppPathDB and then resetting the window to match. Two routes lead
' there. The menu or toolbar click checks the online state and unsaved changes, then calls
' Sub_OpenFile, which shows a dialog. Sub_OpenFileByUser takes a path directly. Both run the same
' sequence: disable menus, clear the title and status bar, close the MDI children, validate the
' file, close and replace Trab.mdb, reopen gdbTrab, stamp a version row, record history and pick
' the equipment form. On an exception both rebuild Trab.mdb from Branco.mdb so gdbTrab points to
' an open working database again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports DAO

Imports System.IO


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Controls Definitions"
#End Region

#Region "Control Events"

#End Region
    ''' <summary>
    ''' Sets menu and toolbar item properties through late binding (Option Strict Off). Any argument
    ''' left as Nothing is skipped, so callers pass Nothing for each property that should keep its
    ''' current value. For example, (mnuFileClose, Nothing, True) only enables that menu item.
    ''' </summary>
    Public Sub sub_AjustaMenuToolBar(Optional ByRef pobjControl As Object = Nothing, _
                                        Optional ByRef pvarmnuVisible As Object = Nothing, _
                                        Optional ByRef pvarmnuEnabled As Object = Nothing, _
                                        Optional ByRef pvarmnuChecked As Object = Nothing, _
                                        Optional ByRef pvarToolBar As Object = Nothing, _
                                        Optional ByRef pvarcmdVisible As Object = Nothing, _
                                        Optional ByVal pvarcmdEnabled As Object = Nothing, _
                                        Optional ByVal pvarcmdChecked As Object = Nothing)
        ' Holds a step marker (120/140 for the menu, 20/220/240 for the toolbar) that is appended
        ' to the error message to show how far the method got. The Checked assignments set no
        ' marker of their own, so an error there reports the preceding marker.
        Dim intControl As String
        Dim objControl As Object
        Try
            ' The menu block and the toolbar block are independent, so passing Nothing for
            ' pobjControl still lets the toolbar item be adjusted.
            If Not IsNothing(pobjControl) Then
                objControl = pobjControl
                intControl = 120 'sub menu...
                If Not IsNothing(pvarmnuVisible) Then
                    objControl.Visible = pvarmnuVisible
                End If
                intControl = 140 'sub menu...
                If Not IsNothing(pvarmnuEnabled) Then
                    objControl.Enabled = pvarmnuEnabled
                End If
                If Not IsNothing(pvarmnuChecked) Then
                    objControl.Checked = pvarmnuChecked
                End If
                objControl = Nothing
            End If
            intControl = 20 'toolbar
            If Not IsNothing(pvarToolBar) Then
                ' Property names on this Object are resolved at run time, and VB late binding
                ' ignores case, so .checked reaches the Checked property.
                With pvarToolBar
                    intControl = 220
                    If Not IsNothing(pvarcmdVisible) Then
                        .Visible = pvarcmdVisible
                    End If
                    intControl = 240
                    If Not IsNothing(pvarcmdEnabled) Then
                        .Enabled = pvarcmdEnabled
                    End If
                    If Not IsNothing(pvarcmdChecked) Then
                        .checked = pvarcmdChecked
                    End If
                End With
            End If
        Catch ex As Exception

            ' The error text is looked up by base index plus gintLanguage. The method then returns
            ' without rethrowing, so callers carry on with their remaining adjustments.
            MessageBox.Show(GetStrings((188 + gintLanguage)) + " " + intControl, GetStrings((103 + gintLanguage)), MessageBoxButtons.OK)

            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Applies one flag to the Enabled state only. Visible and Checked are passed as Nothing and
    ''' stay unchanged. Monitoring, Configuration, Print and Graph change in both the menu and the
    ''' toolbar; Close, Alarms and Equipment change in the menu only.
    ''' </summary>
    Public Sub Sub_EnableMenusStart(ByVal pblnEnable As Boolean)
        sub_AjustaMenuToolBar(mnuMonitoracao, Nothing, pblnEnable, Nothing, _tbToolBar_Monitoracao, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, pblnEnable, Nothing, _tbToolBar_Configuracao, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(mnuFileClose, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(mnuFilePrint, Nothing, pblnEnable, Nothing, _tbToolBar_Print, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(MnuMonitAlarms, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(mnuGrafico, Nothing, pblnEnable, Nothing, _tbToolBar_Grafico, Nothing, pblnEnable)
        sub_AjustaMenuToolBar(mnuEquipamento, Nothing, pblnEnable)

    End Sub
    
    ''' <summary>
    ''' One handler serves both the toolbar button and the menu item, so both run the same online
    ''' and unsaved-changes checks before opening.
    ''' </summary>
    Private Sub mnuFileOpen_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
         Handles _tbToolBar_Open.Click, mnuFileOpen.Click

        ' ** Abre o arquivo.

        'Ver se está comunicando com equipamento
        ' Ou se o arquivo atual está modificado
        If (gintOnLineStatus And gcstOnlineState) Then
            ' A nonzero bitwise And of gintOnLineStatus with gcstOnlineState means the equipment
            ' is online, and opening is refused without touching any state.
            MsgBox(GetStrings((366 + gintLanguage)), MsgBoxStyle.Information)
            Exit Sub
        End If


        'SAVE IF FILE IS MODIFIED INDEPENDENT IF IT ALREADY HAS A PATH OR NOT
        'If user presses cancel then exit save as, otherwise continue
        If (gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved) _
            Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
            ' Asked only when a file is open and it was either never saved or saved and then
            ' modified. Yes runs the save handler and then continues. No continues and discards
            ' the changes. Cancel aborts. After Yes, opening proceeds whatever the save outcome.
            Select Case MsgBox(GetStrings((187 + gintLanguage)), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    'SAVE FILE HERE
                    mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        ' Reached when offline and when there were no pending changes, or the user chose Yes or
        ' No.
        Sub_OpenFile()
    End Sub
    ''' <summary>
    ''' Shows the open dialog, then copies the chosen .lannetor into the working database Trab.mdb. The
    ''' chosen file itself is never opened, so all edits go to the copy until saved.
    ''' </summary>
    Sub Sub_OpenFile()
        Dim strNomeArquivodst As String
        Dim strPathName As String
        Dim strDir As String

        Dim LenDirArqv As Short
        Dim NomeArqv As String
        Dim NomeDir() As String
        Dim strCur As String
        Dim strCurFileName As String
        Dim NomeArquivo() As String


        Dim strNomeArquivoSemExt As String
        Dim intCount As Integer
        Dim i As Integer
        Dim rsDados As DAO.Recordset

        'Populate full file name.
        Dim lannetorOpen As New OpenFileDialog
        ' If the dialog is cancelled, nothing below runs, so the current file, its children and
        ' gdbTrab stay as they are.
        Try
            With lannetorOpen
                .InitialDirectory = gstrAppPath + "Working"
                .Filter = "Files (*.lannetor)|*.lannetor"
                .FilterIndex = 2
                .RestoreDirectory = True
                .Title = GetStrings(189 + gintLanguage)
                If lannetorOpen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    strPathName = lannetorOpen.FileName
                    gstrucPropTela = Nothing
                    Windows.Forms.Application.UseWaitCursor = True
                    Sub_EnableMenusStart(False)
                    Sub_IndicarMudanca(False)
                    Me.Text = "SellaTra"
                    stBarTitle.Text = vbNullString
                    stBarLblEquip.Text = vbNullString
                    stBarLblOnOff.Text = vbNullString
                    ' MdiChildren is read once into an array, so closing each child does not
                    ' change the list being iterated.
                    Dim frmFilhos() As Form = MdiChildren
                    For intCount = 0 To frmFilhos.Length - 1
                        frmFilhos(intCount).Close()
                    Next intCount

                    ' The path is split on "\". For "C:\Data\plant.lannetor", NomeDir is
                    ' {"C:","Data","plant.lannetor"}, LenDirArqv is 2, NomeArqv is
                    ' "plant.lannetor", and the loop below builds strDir as "C:\Data\".
                    strCur = strPathName
                    gobjFileStatus.FilePath = strCur
                    strNomeArquivodst = gstrAppPathDB + "Trab.mdb"
                    ' Dir$ returns "Trab.mdb" only if the working file exists and an empty string
                    ' otherwise. The result is used further down to decide whether to delete the
                    ' file.
                    strCurFileName = Dir$(gstrAppPathDB + "Trab.mdb")
                    NomeDir = strPathName.Split("\")
                    LenDirArqv = NomeDir.GetUpperBound(0)
                    NomeArqv = NomeDir(LenDirArqv)

                    stBarTitle.Text = NomeArqv
                    strDir = ""
                    For i = 0 To NomeDir.GetUpperBound(0) - 1
                        strDir = strDir + NomeDir(i) + "\"
                    Next i
                    ' Splitting on "." keeps the text before the first dot, so "unit.v2.lannetor" gives
                    ' "unit".
                    NomeArquivo = NomeArqv.Split(".")
                    strNomeArquivoSemExt = NomeArquivo(0)


                    'EXTRACT ALL INFO FROM .strfilepath

                    If FunBln_CorrigeArquivoAberto(strPathName) = False Then
                        ' A failed validation returns before gdbTrab is touched, so the previous
                        ' working database stays open. The menus stay disabled and the child forms
                        ' stay closed.
                        Windows.Forms.Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    ' The database must be closed before Kill, because the open file cannot be
                    ' deleted. The old file must be gone because DAO CompactDatabase fails when
                    ' the destination already exists.
                    gdbTrab.Close()
                    gdbTrab = Nothing
                    ' Compare mode 1 is a text comparison, so the name check ignores case.
                    If StrComp(strCurFileName, "Trab.mdb", 1) = 0 Then
                        ' ** Trabalho existe.
                        ' ** Delete!
                        Kill(gstrAppPathDB + "Trab.mdb")
                    End If

                    ' Compacting writes a fresh copy of the chosen file as Trab.mdb and leaves the
                    ' source file unchanged.
                    DAODBEngine_definst.CompactDatabase(strCur, strNomeArquivodst)

                    strNomeArquivodst = gstrAppPathDB + "Trab.mdb"
                    gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeArquivodst)
                    gintFlagControl = CheckState.Checked
                    'Compatibilidade de arquivos
                    Dim strFileTag As String = ""
                    Dim strFileDateTime As String = ""
                    ' Runs after OpenDatabase because it reads from the newly opened gdbTrab.
                    ' gstrArquivoConfigAtual takes whatever strFileTag holds after the call.
                    Sub_GetFileTagAndDateTime(strFileTag, strFileDateTime)
                    gstrArquivoConfigAtual = strFileTag
                    ' Each open appends one new Information row with the running application
                    ' version and the current time. Existing rows are kept. A dynaset is used
                    ' because AddNew needs an updatable recordset.
                    rsDados = gdbTrab.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)
                    rsDados.AddNew()
                    rsDados.Fields("VersionMajor").Value = My.Application.Info.Version.Major
                    rsDados.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                    rsDados.Fields("VersionBuild").Value = My.Application.Info.Version.Build
                    rsDados.Fields("Revision").Value = My.Application.Info.Version.Revision
                    rsDados.Fields("Data").Value = Date.Now()
                    rsDados.Update(UpdateTypeEnum.dbUpdateRegular, False)
                    rsDados.Close()
                    ' The untitled template path is kept out of the file history. History receives
                    ' the folder and the file name separately.
                    If strCur <> gstrAppPath + gcstDNUntitled + ".lannetor" Then
                        Sub_AddFileHistory(strDir, NomeArqv)
                    End If

                    Dim intIDEquip As Integer = 0
                    Dim strModeloEquip As String = ""
                    ' The equipment ID is read from the freshly opened working database.
                    Sub_GetIDandNomeEqui(intIDEquip, strModeloEquip)
                    ' The wait cursor is cleared before frmSelecEquip appears, so the user can
                    ' work with that form.
                    Windows.Forms.Application.UseWaitCursor = False
                    ' IDs 1, 2, 4, 5, 6, 10–15, 19, 21, 22, 24–27, 30, 31 and 34 all show
                    ' frmSelecEquip. An ID of 3, 0 or any unlisted value shows nothing.
                    Select Case intIDEquip

                        Case 1, 5, 6

                            frmSelecEquip.Show()
                        Case 2, 26
                            'cdtools v3.xx
                            frmSelecEquip.Show()
                        Case 3
                            'cdplc v1.2g

                        Case 4
                            'cdplc v2.xx
                            frmSelecEquip.Show()
                        Case 10
                            'FCP3
                            frmSelecEquip.Show()
                        Case 11
                            'FCP3
                            frmSelecEquip.Show()
                        Case 12, 13, 14, 15
                            'Versao de firmware 2.xx
                            frmSelecEquip.Show()
                        Case 19, 34
                            frmSelecEquip.Show()
                        Case 21
                            'FMC2 PA
                            frmSelecEquip.Show()

                        Case 22
                            'FMC2 controle 
                            frmSelecEquip.Show()

                        Case 24, 25

                            frmSelecEquip.Show()

                        Case 27
                            'Versão Firmware 1.x
                            frmSelecEquip.Show()
                        Case 30
                            'Versão Firmware 1.x
                            frmSelecEquip.Show()

                        Case 31
                            frmSelecEquip.Show()

                    End Select
                    ' The Configuration menu (menu only) is disabled and Save As is enabled. The
                    ' other items disabled at the start are left disabled here.
                    sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False)

                    sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True)

                    ' The status label text depends on gobjFileStatus.Modified, which this method
                    ' does not reset.
                    gobjFileStatus.FileOpened = True
                    gobjFileStatus.FileSaved = True
                    If gobjFileStatus.Modified = True Then
                        stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)
                    Else
                        stBarLblStatusFileModify.Text = ""
                    End If

                End If
            End With

        Catch ex As Exception
            ' Resets the window the same way the start of the open does, then replaces Trab.mdb
            ' with a compacted copy of Branco.mdb so the application again has a working database.
            ' Errors raised inside this handler propagate to the caller.
            MsgBox(GetStrings((190 + gintLanguage)), MsgBoxStyle.Information)
            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)
            Me.Text = "SellaTra"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString
            Dim frmFilhos() As Form = MdiChildren
            For intCount = 0 To frmFilhos.Length - 1
                frmFilhos(intCount).Close()
            Next intCount
            Dim strTrabFileName As String = ""


            ' gdbTrab can already be Nothing here if the failure came after it was cleared but
            ' before the reopen.
            If gdbTrab IsNot Nothing Then gdbTrab.Close()
            strTrabFileName = Dir$(gstrAppPathDB + "Trab.mdb")
            If StrComp(strTrabFileName, "Trab.mdb", 1) = 0 Then
                ' ** Trabalho existe.
                ' ** Delete!
                Kill(gstrAppPathDB + "Trab.mdb")
            End If

            Dim strID As String = CStr(3)

            Dim strNomeArquivoSrc As String
            Dim strNomeArquivorsc As String
            strNomeArquivoSrc = gstrAppPathDB + "Branco.mdb"
            strNomeArquivorsc = gstrAppPathDB + "Trab.mdb"
            ' This follows the same rule as the normal path: the destination must have been
            ' deleted first for CompactDatabase to succeed.
            DAODBEngine_definst.CompactDatabase(strNomeArquivoSrc, strNomeArquivorsc)

            gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeArquivorsc)

            Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same open sequence for a path supplied by the caller. There is no dialog, no online
    ''' check, no unsaved-changes prompt and no gstrucPropTela reset, so callers handle those
    ''' themselves.
    ''' </summary>
    Public Sub Sub_OpenFileByUser(ByVal pstrPathFile As String)
        Dim strNomeArquivodst As String
        Dim strPathName As String
        Dim strDir As String

        Dim LenDirArqv As Short
        Dim NomeArqv As String
        Dim NomeDir() As String
        Dim strCur As String
        Dim strCurFileName As String
        Dim NomeArquivo() As String


        Dim strNomeArquivoSemExt As String
        Dim intCount As Integer
        Dim i As Integer
        Dim rsDados As DAO.Recordset

        Try
            strPathName = pstrPathFile
            Windows.Forms.Application.UseWaitCursor = True
            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)
            Me.Text = "SellaTra"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString
            Dim frmFilhos() As Form = MdiChildren
            For intCount = 0 To frmFilhos.Length - 1
                frmFilhos(intCount).Close()
            Next intCount

            strCur = strPathName
            gobjFileStatus.FilePath = strCur
            strNomeArquivodst = gstrAppPathDB + "Trab.mdb"
            strCurFileName = Dir$(gstrAppPathDB + "Trab.mdb")
            ' The path splits as in Sub_OpenFile. For example, "D:\x\a.lannetor" gives NomeArqv
            ' "a.lannetor" and strDir "D:\x\".
            NomeDir = strPathName.Split("\")
            LenDirArqv = NomeDir.GetUpperBound(0)
            NomeArqv = NomeDir(LenDirArqv)

            stBarTitle.Text = NomeArqv
            strDir = ""
            For i = 0 To NomeDir.GetUpperBound(0) - 1
                strDir = strDir + NomeDir(i) + "\"
            Next i
            NomeArquivo = NomeArqv.Split(".")
            strNomeArquivoSemExt = NomeArquivo(0)

            ' If validation fails, the method returns with gdbTrab still open on the previous
            ' working database.
            If FunBln_CorrigeArquivoAberto(strPathName) = False Then
                Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            End If
            ' The database is closed and Trab.mdb deleted before compacting, because the
            ' destination must not exist.
            gdbTrab.Close()
            gdbTrab = Nothing
            If StrComp(strCurFileName, "Trab.mdb", 1) = 0 Then
                ' ** Trabalho existe.
                ' ** Delete!
                Kill(gstrAppPathDB + "Trab.mdb")
            End If

            ' Copies the given file into a new Trab.mdb. The given file is left unchanged.
            DAODBEngine_definst.CompactDatabase(strCur, strNomeArquivodst)

            strNomeArquivodst = gstrAppPathDB + "Trab.mdb"
            gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeArquivodst)
            gintFlagControl = CheckState.Checked
            'Compatibilidade de arquivos
            Dim strFileTag As String = ""
            Dim strFileDateTime As String = ""
            Sub_GetFileTagAndDateTime(strFileTag, strFileDateTime)
            gstrArquivoConfigAtual = strFileTag
            ' Appends one version-and-time row per open, as in Sub_OpenFile.
            rsDados = gdbTrab.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)
            rsDados.AddNew()
            rsDados.Fields("VersionMajor").Value = My.Application.Info.Version.Major
            rsDados.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
            rsDados.Fields("VersionBuild").Value = My.Application.Info.Version.Build
            rsDados.Fields("Revision").Value = My.Application.Info.Version.Revision
            rsDados.Fields("Data").Value = Date.Now()
            rsDados.Update(UpdateTypeEnum.dbUpdateRegular, False)
            rsDados.Close()
            ' strPathName equals strCur here, so this untitled-template check matches the one in
            ' Sub_OpenFile.
            If strPathName <> gstrAppPath + gcstDNUntitled + ".lannetor" Then
                Sub_AddFileHistory(strDir, NomeArqv)
            End If

            Dim intIDEquip As Integer = 0
            Dim strModeloEquip As String = ""
            Sub_GetIDandNomeEqui(intIDEquip, strModeloEquip)
            Windows.Forms.Application.UseWaitCursor = False
            ' Uses the same ID-to-form mapping as Sub_OpenFile. ID 3 and any unlisted ID leave
            ' frmSelecEquip hidden.
            Select Case intIDEquip

                Case 1, 5, 6

                    frmSelecEquip.Show()
                Case 2, 26
                    'cdtools v3.xx
                    frmSelecEquip.Show()
                Case 3
                    'cdplc v1.2g

                Case 4
                    'cdplc v2.xx
                    frmSelecEquip.Show()
                Case 10
                    'FCP3
                    frmSelecEquip.Show()
                Case 11
                    'FCP3
                    frmSelecEquip.Show()
                Case 12, 13, 14, 15
                    'Versao de firmware 2.xx
                    frmSelecEquip.Show()
                Case 19, 34
                    frmSelecEquip.Show()
                Case 21
                    'FMC2 PA
                    frmSelecEquip.Show()

                Case 22
                    'FMC2 controle 
                    frmSelecEquip.Show()

                Case 24, 25

                    frmSelecEquip.Show()

                Case 27
                    'Versão Firmware 1.x
                    frmSelecEquip.Show()
                Case 30
                    'Versão Firmware 1.x
                    frmSelecEquip.Show()

                Case 31
                    frmSelecEquip.Show()

            End Select
            ' Disables the Configuration menu and enables Save As. The rest stays as
            ' Sub_EnableMenusStart(False) left it.
            sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False)

            sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True)

            gobjFileStatus.FileOpened = True
            gobjFileStatus.FileSaved = True
            If gobjFileStatus.Modified = True Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)
            Else
                stBarLblStatusFileModify.Text = ""
            End If

        Catch ex As Exception
            MsgBox(GetStrings((190 + gintLanguage)), MsgBoxStyle.Information)
            ' Unlike Sub_OpenFile, this handler also logs the error. Err.Description holds the
            ' message of the caught exception.
            Mod_SubRegistraLogError(Err.Description)
            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)
            Me.Text = "SellaTra"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString
            Dim frmFilhos() As Form = MdiChildren
            For intCount = 0 To frmFilhos.Length - 1
                frmFilhos(intCount).Close()
            Next intCount
            Dim strTrabFileName As String = ""


            ' The guard covers failures after gdbTrab was set to Nothing and before it was
            ' reopened.
            If gdbTrab IsNot Nothing Then gdbTrab.Close()
            strTrabFileName = Dir$(gstrAppPathDB + "Trab.mdb")
            If StrComp(strTrabFileName, "Trab.mdb", 1) = 0 Then
                ' ** Trabalho existe.
                ' ** Delete!
                Kill(gstrAppPathDB + "Trab.mdb")
            End If

            Dim strID As String = CStr(3)

            Dim strNomeArquivoSrc As String
            Dim strNomeArquivorsc As String
            strNomeArquivoSrc = gstrAppPathDB + "Branco.mdb"
            strNomeArquivorsc = gstrAppPathDB + "Trab.mdb"
            ' Rebuilds the working database from Branco.mdb, so the application continues with an
            ' empty working file.
            DAODBEngine_definst.CompactDatabase(strNomeArquivoSrc, strNomeArquivorsc)

            gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeArquivorsc)

            Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

#Region "Menus"


#End Region


#Region "Toolbar"

#End Region
#Region "Status Bar"

#End Region
#Region "Form Events"

#End Region
End Class
