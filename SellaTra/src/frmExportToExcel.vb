''' <summary>
''' Exports the data of a chosen .his file, opened as a DAO database, to an Excel workbook or an
''' HTML file. The open button stores the source path in txtFileOpened and enables the export
''' button, so cmbAbrir_Click must run before cmdExport_Click can do anything. The export then asks
''' for a target path, picks the first table whose name contains an underscore, and copies its rows
''' out with Jet SELECT INTO statements chosen by the save dialog's filter. User-facing text comes
''' from GetStrings, offset by gintLanguage.
''' </summary>
Public Class frmExportToExcel

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Makes this form a child window of frmMain and shows the main form, so the export window
        ' opens inside it.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub cmbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAbrir.Click
        Const FILTER_INDEX_CONST_VALUE As Integer = 2
        Dim strFile As String = ""
        Dim objOpenFileDialog As New OpenFileDialog

        Try

            ' Clears any earlier result and disables export, so a new file has to be chosen before
            ' exporting again.
            txtFileExported.Text = "" : cmdExport.Enabled = False : lblResultado.Text = ""
            '' Set the initial directory the dialog will show to open a file
            objOpenFileDialog.InitialDirectory = gstrAppPath & "Working"
            '' Set the filter for the extensions to be shown in the dialog
            objOpenFileDialog.Filter = "Files (*.his)|*.his"
            '' Set the default index to be used in the dialog
            objOpenFileDialog.FilterIndex = FILTER_INDEX_CONST_VALUE
            '' Ensure that the dialog will restore the current directory before closing
            objOpenFileDialog.RestoreDirectory = True
            '' Set the dialog title
            objOpenFileDialog.Title = GetStrings(115 + gintLanguage)
            '' Only if they select a file should we proceed
            If (objOpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                strFile = objOpenFileDialog.FileName
                Me.txtFileOpened.Text = strFile
                Me.cmdExport.Enabled = True
            Else
                ' On cancel the source path is cleared, and cmdExport stays disabled from the
                ' reset above.
                Me.txtFileOpened.Text = ""
            End If
        Catch ex As Exception
            '' If an exception occurred, show the user a message
            MsgBox(GetStrings(116 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Dim strSQL As String = ""
        Dim strFileOpened As String = "", strFileExported As String = ""
        Dim strFileExportedPath As String = ""

        Dim dtEvents() As String, strFName As String = ""
        Dim i As Integer

        Dim blnKill As Boolean = False
        Dim intStringLen As Integer = 0

        Dim objSaveFileDialog As New SaveFileDialog
        Dim db As DAO.Database = Nothing

        Try
            txtFileExported.Text = ""
            lblResultado.Text = ""
            '' Set the initial directory the dialog will show to save a file
            objSaveFileDialog.InitialDirectory = gstrAppPath & "Working"
            '' Set the filter for the extensions to be shown in the dialog
            objSaveFileDialog.Filter = "MS Excel(*.xls)|*.xls|HTML(*.html)|*.html"
            '' Set the dialog title
            objSaveFileDialog.Title = "Exportar Dados"
            If (objSaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                strFileExportedPath = objSaveFileDialog.FileName
                ' Without a chosen source file the save dialog's answer is not used and nothing is
                ' exported.
                If Me.txtFileOpened.Text.Length > 0 Then
                    db = DAODBEngine_definst.OpenDatabase(txtFileOpened.Text.Trim)

                    ' From here strFileOpened holds the save target, not the source. Dir returns
                    ' the bare file name when that target already exists, and an empty string
                    ' otherwise.
                    strFileOpened = strFileExportedPath : strFName = Dir(strFileOpened, vbNormal)
                    ' let's try to find the substring after the last \
                    ' e.g.:  let's try to find at the last part:
                    '        '20060426_0323_day.xls'
                    dtEvents = strFileExportedPath.Split("\")
                    intStringLen = dtEvents.GetUpperBound(0)
                    ' Keeps only the part after the last backslash, e.g.
                    ' "C:\App\Working\20060426_0323_day.xls" gives "20060426_0323_day.xls", so it
                    ' can be compared with Dir's result.
                    strFileExportedPath = dtEvents(intStringLen)

                    ' A case-insensitive match means the target already exists, and it is deleted
                    ' so the export writes a new file.
                    If StrComp(strFName, strFileExportedPath, CompareMethod.Text) = 0 Then
                        Kill(strFileOpened)
                    End If

                    strSQL = ""
                    i = 0
                    Dim lngIDEquip As Integer = 0 : Dim strNomeEquip As String = ""
                    Sub_GetIDandNomeEqui(lngIDEquip, strNomeEquip)
                    Dim strFirstTable As String = ""
                    Dim objTablesCount As Object = db.TableDefs.Count
                    ' The first table whose name splits on "_" into at least two parts is used.
                    ' For example, "20080812130059_day" has upper bound 1.
                    For i = 0 To db.TableDefs.Count - 1 '20080812130059_day
                        dtEvents = db.TableDefs(i).Name.Split("_")
                        intStringLen = dtEvents.GetUpperBound(0)
                        If intStringLen > 0 Then
                            strFirstTable = db.TableDefs(i).Name
                            Exit For
                        End If
                    Next
                    ' If no table qualifies, the user is told, the database is closed and nothing
                    ' is exported.
                    If strFirstTable.Length = 0 Then
                        MsgBox(GetStrings(269 + gintLanguage), MsgBoxStyle.Information)
                        db.Close()
                        Exit Sub
                    End If
                    ' For HTML the target's folder serves as the external database and its file
                    ' name as the table name.
                    Dim fiTempFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strFileOpened)
                    Dim strDirectoryName As String = fiTempFile.DirectoryName
                    Dim strFileName As String = fiTempFile.Name
                    Dim strExt As String = fiTempFile.Extension

                    ' FilterIndex is 1-based: 1 is the Excel entry and 2 is the HTML entry of the
                    ' save filter.
                    Select Case objSaveFileDialog.FilterIndex
                        Case 1
                            Dim intCount As Integer = 0
                            strSQL = "SELECT DISTINCT Sequencia FROM [" & strFirstTable & "] ;"
                            ' Counts the distinct Sequencia values by walking the recordset,
                            ' because DAO gives no direct count here.
                            Dim rsCount As DAO.Recordset = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If rsCount.EOF = False Then
                                While rsCount.EOF = False
                                    intCount += 1
                                    rsCount.MoveNext()
                                End While
                            End If
                            rsCount.Close()
                            For i = 1 To intCount
                                ' Each pass writes one worksheet through the Excel 8.0 ISAM. Sheet
                                ' i takes the rows whose Sequencia equals i, for i from 1 up to
                                ' the count. With 3 distinct values this gives Sequencia_1,
                                ' Sequencia_2 and Sequencia_3.
                                strSQL = "SELECT * INTO [Excel 8.0;Database=" & strFileOpened & "].[Sequencia_" & CStr(i) & "] FROM [" & strFirstTable & "] WHERE Sequencia = " & CStr(i) & " ;"
                                db.Execute(strSQL)
                            Next
                        Case 2
                            ' The whole table goes to a single HTML file through the HTML Export
                            ' ISAM.
                            strSQL = "SELECT * INTO [HTML Export;Database=" & strDirectoryName & "].[" & strFileName & "] FROM [" & strFirstTable & "] ;"
                            db.Execute(strSQL)
                    End Select

                    ' Success is shown by the target path and the language-specific message.
                    ' Closing the database releases the source file.
                    Me.txtFileExported.Text = strFileOpened
                    Me.lblResultado.Text = GetStrings(118 + gintLanguage)
                    db.Close()
                End If
            End If
        Catch ex As Exception
            ' Closing the database also closes any recordset still open on it.
            If db IsNot Nothing Then
                Try
                    db.Close()
                Catch
                End Try
            End If
            ' The error message follows the same filter index as the export that failed.
            Select Case objSaveFileDialog.FilterIndex
                Case 1
                    MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)
                Case 2
                    MsgBox("O arquivo não pode ser exportado para o formato HTML!", MsgBoxStyle.Information)
            End Select
        End Try
    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
        Me.Close()
    End Sub

    Private Sub frmExportToExcel_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With frmMain
            ' On close, frmMain's export menu item and toolbar button are passed back to
            ' sub_AjustaMenuToolBar with True flags.
            .sub_AjustaMenuToolBar(.mnuExport, Nothing, True, Nothing, ._tbToolBar_Exportar, Nothing, True, Nothing)
        End With
    End Sub

    Private Sub frmExportToExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Sub_AtualizaLinguaFrmExportToExcel()
    End Sub

    Public Sub Sub_AtualizaLinguaFrmExportToExcel()
        ' Each caption's string id is a base number plus gintLanguage, so a single offset switches
        ' every text to another language.
        cmbAbrir.Text = GetStrings(111 + gintLanguage)
        cmdExport.Text = GetStrings(112 + gintLanguage)
        cmdSair.Text = GetStrings(113 + gintLanguage)
        Me.Text = String.Format("{0}", "Exportar")
    End Sub

    Private Sub lblResultado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblResultado.Click

    End Sub

    Private Sub txtFileOpened_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFileOpened.TextChanged

    End Sub
End Class
