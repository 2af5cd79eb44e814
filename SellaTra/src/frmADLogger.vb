''' <summary>
''' Keeps a password-gated management window that maintains a user table in Users.mdb beside the
''' executable and writes per-device calibration readings into an ADLog database whose path lives in
''' the shared strADLogDBPath. The password accepted at btnConfirmar sets managerLevel, which
''' decides whether the database-path group is shown and which Level new users receive.
''' verificarCadastro fills the logged* fields, and every *_ADLog method writes loggedNome and
''' loggedSobrenome into the Responsável column, so readings logged before a successful
''' verificarCadastro carry only a single space there. Each *_ADLog method opens the database into
''' the shared gdbADLog field, inserts or updates one row keyed by Serial in its model's table,
''' reports by message box and closes the connection again. The user-management handlers likewise
''' open and close gdbUsers on every call and finish by rebuilding lbUsers through RefreshUserList.
''' </summary>
Public Class frmADLogger

    ''' <summary>
    ''' Filled only by verificarCadastro from the matching Cadastros row; none of these four fields
    ''' is cleared when a later login attempt fails.
    ''' </summary>
    Public loggedUser As String
    ''' <summary>
    ''' Joined with loggedSobrenome and a space into the Responsável column of every row the *_ADLog
    ''' methods write; while both are still Nothing that join yields " ".
    ''' </summary>
    Public loggedNome As String
    Public loggedSobrenome As String
    ''' <summary>
    ''' Taken from the Level column through CSByte; nothing in this class reads it back.
    ''' </summary>
    Public loggedLevel As Byte
    ''' <summary>
    ''' Set to 1 by the first accepted password and to 0 by the second, and stored as the Level of
    ''' each user that btnCadastrar creates; it stays at the Byte default of 0 until a password is
    ''' accepted.
    ''' </summary>
    Private managerLevel As Byte


    ''' <summary>
    ''' Puts the window into its compact 224x160 password-only layout: the entry box is emptied, the
    ''' management group is hidden and only the password group is shown.
    ''' </summary>
    Private Sub frmADLogger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Size = New Size(224, 160)
        ' Centring is repeated after every resize in this class because changing Size keeps the
        ' top-left corner fixed.
        Me.CenterToScreen()

        txtSenhaADLogger.Text = ""

        gbADLogger.Visible = False
        gbSenhaADLogger.Visible = True

    End Sub

    ''' <summary>
    ''' Passes the entered text through Sha256Hex and compares the result with two fixed
    ''' 64-character hex strings. The first match opens the full view with managerLevel 1, the
    ''' second opens a reduced view with managerLevel 0, and any other text only shows an
    ''' invalid-password warning and leaves the form in its password layout.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click

        If Sha256Hex(txtSenhaADLogger.Text) = "a76d762cb9fbe20687821d46d6617ec248fb6032b33bd8b1022441d1dcd9d37a" Then

            ' Only this branch shows gbBancoADLog and uses the taller 470-pixel height; the other
            ' branch hides that group and stops at 350.
            gbBancoADLog.Visible = True
            Me.Size = New Size(650, 470)
            Me.CenterToScreen()

            gbSenhaADLogger.Visible = False
            gbADLogger.Visible = True

            lbInfo.Text = ""
            ' Shows the current shared path, which is the database every *_ADLog method opens and
            ' the one cmdExport reads from this box.
            txtFileOpened.Text = strADLogDBPath

            ' The registration boxes are emptied on each successful entry so values from an
            ' earlier session are not carried into btnCadastrar.
            txtNome.Text = ""
            txtSobrenome.Text = ""
            txtUser.Text = ""
            txtSenha.Text = ""

            ' Every account btnCadastrar creates in this view inherits 1 as its Level.
            managerLevel = 1

            ' Fills lbUsers from Users.mdb; if that fails, RefreshUserList shows its own message
            ' and the window stays open.
            RefreshUserList()

        ElseIf Sha256Hex(txtSenhaADLogger.Text) = "888df25ae35772424a560c7152a1de794440e0ea5cfee62828333a456a506e05" Then

            ' Reduced view: the path group is hidden and txtFileOpened is blanked, but
            ' strADLogDBPath itself is not changed, so logging continues to use the stored path.
            gbBancoADLog.Visible = False
            Me.Size = New Size(650, 350)
            Me.CenterToScreen()

            gbSenhaADLogger.Visible = False
            gbADLogger.Visible = True

            lbInfo.Text = ""
            txtFileOpened.Text = ""

            txtNome.Text = ""
            txtSobrenome.Text = ""
            txtUser.Text = ""
            txtSenha.Text = ""

            ' Accounts created in this view get Level 0.
            managerLevel = 0

            RefreshUserList()

        Else

            MessageBox.Show("Senha inválida!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Lets the manager pick a .log file as the ADLog database. On OK the choice becomes both the
    ''' displayed path and the shared strADLogDBPath that every *_ADLog method opens, and
    ''' frmMain.Sub_INISave(False) is called right after. Cancelling changes nothing.
    ''' </summary>
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click

        Dim opf As New OpenFileDialog

        Try

            ' Browsing starts from whatever strADLogDBPath currently holds; RestoreDirectory puts
            ' the process's current directory back once the dialog closes.
            opf.InitialDirectory = strADLogDBPath
            opf.Filter = "Files (*.log)|*.log"
            opf.FilterIndex = 2
            opf.RestoreDirectory = True
            opf.Title = "Selecionar o banco de dados ADLog"

            If opf.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                txtFileOpened.Text = opf.FileName
                ' The shared path is updated before frmMain.Sub_INISave runs, so that call happens
                ' after the new value is in place.
                strADLogDBPath = txtFileOpened.Text
                Call frmMain.Sub_INISave(False)
                lbInfo.Text = "Arquivo selecionado!"

            End If

        Catch ex As Exception

            ' Any exception from the dialog or from Sub_INISave ends here; if it came from
            ' Sub_INISave, the text box and strADLogDBPath already hold the new path.
            MsgBox("Não foi possível selecionar o arquivo!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Clears the database path from both the text box and strADLogDBPath, then calls
    ''' frmMain.Sub_INISave(False) the same way cmdAbrir does after a selection.
    ''' </summary>
    Private Sub cmdLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpar.Click

        txtFileOpened.Text = ""
        strADLogDBPath = String.Empty
        Call frmMain.Sub_INISave(False)
        lbInfo.Text = "O caminho foi apagado!"

    End Sub

    ''' <summary>
    ''' Copies every ordinary table of the database named in txtFileOpened into an .xls workbook
    ''' chosen by the user, one worksheet per table, through Jet's Excel 8.0 export. An existing
    ''' file at the target path is deleted first so that each export starts from an empty workbook.
    ''' The database is closed in Finally whether or not the copy succeeded.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        Dim sfd As New SaveFileDialog
        Dim strArquivo As String = ""
        Dim strNewFile As String = ""
        Dim strArquivoBase As String = ""
        Dim strFinal As Integer = 0
        Dim strSubs() As String
        Dim sFile As String = ""
        ' tdfTable is reassigned by the For Each below, so the instance created here is only a
        ' starting value.
        Dim tdfTable As New DAO.TableDef

        Try

            sfd.InitialDirectory = strADLogDBPath
            sfd.Filter = "MS Excel(*.xls)|*.xls"
            sfd.Title = "Exportar dados do database ADLog para o Excel"

            If sfd.ShowDialog(Me) = DialogResult.OK Then

                ' The source is the path shown in txtFileOpened rather than strADLogDBPath; an
                ' empty box skips the export and only shows a notice.
                If txtFileOpened.Text.Length > 0 Then

                    ' Trim drops leading and trailing spaces before the path is handed to DAO; the
                    ' connection is stored in the shared gdbADLog and closed in Finally.
                    gdbADLog = DAODBEngine_definst.OpenDatabase(txtFileOpened.Text.Trim)
                    strArquivo = sfd.FileName
                    strNewFile = strArquivo

                    ' Dir returns the bare file name only when the target file already exists, so
                    ' the comparison below can succeed only for an existing workbook.
                    sFile = Dir(strNewFile)
                    strSubs = strArquivo.Split("\")
                    strFinal = strSubs.GetUpperBound(0)
                    ' Example: C:\dados\saida.xls splits into C:, dados and saida.xls; the upper
                    ' bound 2 selects saida.xls, which is what Dir returns for that file when it
                    ' exists.
                    strArquivoBase = strSubs(strFinal)

                    ' Text comparison ignores letter case, as Windows file names do; deleting the
                    ' old workbook lets SELECT INTO create every sheet in a fresh file rather than
                    ' in one that already holds sheets with those names.
                    If StrComp(sFile, strArquivoBase, CompareMethod.Text) = 0 Then
                        Kill(strNewFile)
                    End If

                    ' Attributes = 0 keeps only ordinary local tables; Jet system tables and
                    ' linked tables carry nonzero attribute flags and are skipped.
                    For Each tdfTable In gdbADLog.TableDefs
                        If tdfTable.Attributes = 0 Then
                            ' The bracketed [Excel 8.0;Database=path].[name] target makes Jet
                            ' create a worksheet named after the table and copy all its rows into
                            ' it.
                            gdbADLog.Execute("SELECT * INTO [Excel 8.0;Database=" & strNewFile & "].[" & tdfTable.Name & "] FROM [" & tdfTable.Name & "];")
                        End If
                    Next

                    lbInfo.Text = "Arquivo exportado!"

                Else

                    MsgBox("Nenhum banco foi selecionado!", MsgBoxStyle.Information)
                    lbInfo.Text = ""

                End If

            End If

        Catch ex As Exception

            ' A failure partway through leaves the sheets already written in the workbook; only
            ' the status label is reset.
            MsgBox("Houve um problema ao exportar o banco selecionado para o Excel!", MsgBoxStyle.Critical)
            lbInfo.Text = ""

        Finally

            ' Close has its own Try because gdbADLog may not have been opened by this call, for
            ' example after a cancelled dialog or an empty path; any error from it is discarded.
            Try

                gdbADLog.Close()

            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Records one IM111 unit's readings in IM111Log, keyed by Serial = p1: an existing row is
    ''' edited in place, otherwise a new row is added with p1 as its Serial. p2 goes to Aprovado, p3
    ''' to Cor, p4 through p15 to the twelve zero/span columns in the order written below, and p16
    ''' and p17 to the firmware and SellaTra version columns. Success and failure are both reported
    ''' by message box; nothing is returned or rethrown to the caller.
    ''' </summary>
    Public Sub IM111_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As String, _
                           ByVal p17 As String)

        ' Left unassigned until OpenRecordset succeeds; the Finally block tests it for Nothing
        ' before closing it.
        Dim rs As DAO.Recordset

        Try

            ' The file is reopened on every call from strADLogDBPath, not from txtFileOpened, and
            ' the handle goes into the class-wide gdbADLog that Finally closes again.
            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' p1 is an Integer, so the filter is always a plain number; p1 = 1234 gives WHERE
            ' Serial = 1234. A dynaset is opened because the row is then edited or added through
            ' this recordset.
            rs = gdbADLog.OpenRecordset("SELECT * FROM IM111Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' A match means the serial was logged before; if several rows share it, only the first
            ' one returned is changed.
            If Not rs.EOF Then

                ' Edit leaves Serial as it is, since the row already carries it; the measured
                ' values, version strings and Responsável are overwritten.
                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Zero Span S Analog Curr AD").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                ' With no earlier verificarCadastro both names are Nothing and this concatenation
                ' stores a single space.
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Update commits the pending edit; 1 is DAO's regular update type and False means
                ' a change made meanwhile by another user is not forced over.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' AddNew starts from an empty record, so unlike the Edit branch the Serial column
                ' must be set here.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Zero Span S Analog Curr AD").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Failures in opening the file, a column name missing from the table or a value the
            ' column cannot hold all end here; a pending Edit or AddNew is discarded when the
            ' recordset is closed.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' rs is still Nothing if opening failed; errors from either Close are swallowed so the
            ' cleanup itself never throws.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Same insert-or-update pattern as IM111_ADLog, against XM210Log, with thirty-two parameters.
    ''' p4–p11 are the voltage zero/span readings, p12 the channel-1 current zero, p13–p28 the 20 mA
    ''' spans of channels C1 to C16, p29–p30 the PT100 pair, and p31–p32 the version strings.
    ''' </summary>
    Public Sub XM210_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As Integer, _
                           ByVal p17 As Integer, _
                           ByVal p18 As Integer, _
                           ByVal p19 As Integer, _
                           ByVal p20 As Integer, _
                           ByVal p21 As Integer, _
                           ByVal p22 As Integer, _
                           ByVal p23 As Integer, _
                           ByVal p24 As Integer, _
                           ByVal p25 As Integer, _
                           ByVal p26 As Integer, _
                           ByVal p27 As Integer, _
                           ByVal p28 As Integer, _
                           ByVal p29 As Integer, _
                           ByVal p30 As Integer, _
                           ByVal p31 As String, _
                           ByVal p32 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in XM210Log; p1 = 57 reads WHERE Serial = 57, and an empty result
            ' falls through to AddNew.
            rs = gdbADLog.OpenRecordset("SELECT * FROM XM210Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                ' Zeros are stored as 88mV then 44mV but spans as 44mV then 88mV, so callers must
                ' pass p6–p9 in that mixed order.
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                ' Only channel 1 has a current-zero column; the other fifteen channels get a span
                ' only.
                rs.Fields("Zero Curr 20mA AD C1").Value = p12
                rs.Fields("Span Curr 20mA AD C1").Value = p13
                rs.Fields("Span Curr 20mA AD C2").Value = p14
                rs.Fields("Span Curr 20mA AD C3").Value = p15
                rs.Fields("Span Curr 20mA AD C4").Value = p16
                rs.Fields("Span Curr 20mA AD C5").Value = p17
                rs.Fields("Span Curr 20mA AD C6").Value = p18
                rs.Fields("Span Curr 20mA AD C7").Value = p19
                rs.Fields("Span Curr 20mA AD C8").Value = p20
                rs.Fields("Span Curr 20mA AD C9").Value = p21
                rs.Fields("Span Curr 20mA AD C10").Value = p22
                rs.Fields("Span Curr 20mA AD C11").Value = p23
                rs.Fields("Span Curr 20mA AD C12").Value = p24
                rs.Fields("Span Curr 20mA AD C13").Value = p25
                rs.Fields("Span Curr 20mA AD C14").Value = p26
                rs.Fields("Span Curr 20mA AD C15").Value = p27
                rs.Fields("Span Curr 20mA AD C16").Value = p28
                rs.Fields("Zero PT100 Normal C1").Value = p29
                rs.Fields("Span PT100 AD").Value = p30
                rs.Fields("Firmware Version").Value = p31
                rs.Fields("SellaTra Version").Value = p32
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the edited row with the same regular, non-forced update used by every
                ' logging method.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' New serial: the row starts empty, so Serial is written from p1 before the
                ' thirty-one other values.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                rs.Fields("Zero Curr 20mA AD C1").Value = p12
                rs.Fields("Span Curr 20mA AD C1").Value = p13
                rs.Fields("Span Curr 20mA AD C2").Value = p14
                rs.Fields("Span Curr 20mA AD C3").Value = p15
                rs.Fields("Span Curr 20mA AD C4").Value = p16
                rs.Fields("Span Curr 20mA AD C5").Value = p17
                rs.Fields("Span Curr 20mA AD C6").Value = p18
                rs.Fields("Span Curr 20mA AD C7").Value = p19
                rs.Fields("Span Curr 20mA AD C8").Value = p20
                rs.Fields("Span Curr 20mA AD C9").Value = p21
                rs.Fields("Span Curr 20mA AD C10").Value = p22
                rs.Fields("Span Curr 20mA AD C11").Value = p23
                rs.Fields("Span Curr 20mA AD C12").Value = p24
                rs.Fields("Span Curr 20mA AD C13").Value = p25
                rs.Fields("Span Curr 20mA AD C14").Value = p26
                rs.Fields("Span Curr 20mA AD C15").Value = p27
                rs.Fields("Span Curr 20mA AD C16").Value = p28
                rs.Fields("Zero PT100 Normal C1").Value = p29
                rs.Fields("Span PT100 AD").Value = p30
                rs.Fields("Firmware Version").Value = p31
                rs.Fields("SellaTra Version").Value = p32
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Any failure while opening, reading or assigning one of the thirty-odd columns lands
            ' here, and nothing is written because Update was not reached.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Closing is guarded for a recordset that never opened; any close error is ignored.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs an XM102 unit in XM102Log with the same seventeen-parameter layout as IM111_ADLog,
    ''' except that p13 goes to "Span S Analog Curr 1" instead of "Zero Span S Analog Curr AD". An
    ''' existing Serial row is edited; otherwise a new one is added.
    ''' </summary>
    Public Sub XM102_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As String, _
                           ByVal p17 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Same numeric serial filter against XM102Log; the dynaset allows the Edit or AddNew
            ' that follows.
            rs = gdbADLog.OpenRecordset("SELECT * FROM XM102Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                ' This is the column in which this layout differs from IM111 and I210.
                rs.Fields("Span S Analog Curr 1").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Writes the row back; Responsável reflects whoever verificarCadastro last
                ' accepted.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' New record for an unseen serial; Serial is set explicitly because AddNew starts
                ' empty.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Span S Analog Curr 1").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reached on any database or field error; the caller gets no indication other than
            ' this message box.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Cleanup runs on both outcomes, and close errors are swallowed.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs an XM112 unit in XM112Log. The layout is XM102's plus a second analog-output span,
    ''' "Span S Analog Curr 2", at p14, which shifts the PT100 pair to p15–p16 and the version
    ''' strings to p17–p18, for eighteen parameters.
    ''' </summary>
    Public Sub XM112_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As Integer, _
                           ByVal p17 As String, _
                           ByVal p18 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Lookup by serial in XM112Log; a found row is updated and a missing one is created.
            rs = gdbADLog.OpenRecordset("SELECT * FROM XM112Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Span S Analog Curr 1").Value = p13
                ' The extra column that shifts every later parameter by one compared with
                ' XM102_ADLog.
                rs.Fields("Span S Analog Curr 2").Value = p14
                rs.Fields("Zero PT100 Normal").Value = p15
                rs.Fields("Span PT100 AD").Value = p16
                rs.Fields("Firmware Version").Value = p17
                rs.Fields("SellaTra Version").Value = p18
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Insert path: Serial plus the seventeen other values and Responsável.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Span S Analog Curr 1").Value = p13
                rs.Fields("Span S Analog Curr 2").Value = p14
                rs.Fields("Zero PT100 Normal").Value = p15
                rs.Fields("Span PT100 AD").Value = p16
                rs.Fields("Firmware Version").Value = p17
                rs.Fields("SellaTra Version").Value = p18
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Any failure ends here without saving, since the Update call is skipped.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Releases the recordset and the shared connection even after an error.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs a KM710 unit in KM710Log with thirteen parameters: p4–p11 go to eight input/output
    ''' readings under their own column names, and p12–p13 to the version strings. It uses the same
    ''' edit-or-add by Serial as the other models.
    ''' </summary>
    Public Sub KM710_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As String, _
                           ByVal p13 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Numeric serial filter on KM710Log; the dynaset supports both branches below.
            rs = gdbADLog.OpenRecordset("SELECT * FROM KM710Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero Entrada Tensão AD").Value = p4
                rs.Fields("1mA Entrada Corrente").Value = p5
                rs.Fields("Saída Tensão").Value = p6
                ' The 20 mA span comes before the 4 mA span, so p7 and p8 must follow that order.
                rs.Fields("Span Entrada Curr 20mA AD").Value = p7
                rs.Fields("Span Entrada Curr 4mA AD").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Saída Corrente").Value = p11
                rs.Fields("Firmware Version").Value = p12
                rs.Fields("SellaTra Version").Value = p13
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Saves the edited row.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' No row for this serial yet, so a new one is created carrying p1 as Serial.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero Entrada Tensão AD").Value = p4
                rs.Fields("1mA Entrada Corrente").Value = p5
                rs.Fields("Saída Tensão").Value = p6
                rs.Fields("Span Entrada Curr 20mA AD").Value = p7
                rs.Fields("Span Entrada Curr 4mA AD").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Saída Corrente").Value = p11
                rs.Fields("Firmware Version").Value = p12
                rs.Fields("SellaTra Version").Value = p13
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' On error nothing is saved and only this message reports it.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded cleanup identical to the other logging methods.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs a DM310_16V2 unit in DM310_16V2Log with thirty-eight parameters. p4–p15 are voltage and
    ''' current zero/span readings, p16 is a String stored in "PT100 Temp Out", p17–p32 are the 20
    ''' mA spans of channels C1–C16, p33–p36 are the PT100 and Cu10 zero/span values, and p37–p38
    ''' are the version strings.
    ''' </summary>
    Public Sub DM310_16V2ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As String, _
                           ByVal p17 As Integer, _
                           ByVal p18 As Integer, _
                           ByVal p19 As Integer, _
                           ByVal p20 As Integer, _
                           ByVal p21 As Integer, _
                           ByVal p22 As Integer, _
                           ByVal p23 As Integer, _
                           ByVal p24 As Integer, _
                           ByVal p25 As Integer, _
                           ByVal p26 As Integer, _
                           ByVal p27 As Integer, _
                           ByVal p28 As Integer, _
                           ByVal p29 As Integer, _
                           ByVal p30 As Integer, _
                           ByVal p31 As Integer, _
                           ByVal p32 As Integer, _
                           ByVal p33 As Integer, _
                           ByVal p34 As Integer, _
                           ByVal p35 As Integer, _
                           ByVal p36 As Integer, _
                           ByVal p37 As String, _
                           ByVal p38 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in DM310_16V2Log decides between editing and adding.
            rs = gdbADLog.OpenRecordset("SELECT * FROM DM310_16V2Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                ' As in XM210, the zero order is 88mV then 44mV while the span order is 44mV then
                ' 88mV.
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                rs.Fields("Zero 20mA").Value = p12
                rs.Fields("Zero 176mV").Value = p13
                rs.Fields("Span 176mV AD").Value = p14
                rs.Fields("Span S Analog Curr AD").Value = p15
                ' The only String in the middle of the list; callers pass text here, not a number.
                rs.Fields("PT100 Temp Out").Value = p16
                rs.Fields("Span Curr 20mA AD C1").Value = p17
                rs.Fields("Span Curr 20mA AD C2").Value = p18
                rs.Fields("Span Curr 20mA AD C3").Value = p19
                rs.Fields("Span Curr 20mA AD C4").Value = p20
                rs.Fields("Span Curr 20mA AD C5").Value = p21
                rs.Fields("Span Curr 20mA AD C6").Value = p22
                rs.Fields("Span Curr 20mA AD C7").Value = p23
                rs.Fields("Span Curr 20mA AD C8").Value = p24
                rs.Fields("Span Curr 20mA AD C9").Value = p25
                rs.Fields("Span Curr 20mA AD C10").Value = p26
                rs.Fields("Span Curr 20mA AD C11").Value = p27
                rs.Fields("Span Curr 20mA AD C12").Value = p28
                rs.Fields("Span Curr 20mA AD C13").Value = p29
                rs.Fields("Span Curr 20mA AD C14").Value = p30
                rs.Fields("Span Curr 20mA AD C15").Value = p31
                rs.Fields("Span Curr 20mA AD C16").Value = p32
                rs.Fields("Zero PT100 Normal").Value = p33
                rs.Fields("Span PT100 AD").Value = p34
                rs.Fields("Zero Cu10 AD").Value = p35
                rs.Fields("Span Cu10 AD").Value = p36
                rs.Fields("Firmware Version").Value = p37
                rs.Fields("SellaTra Version").Value = p38
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits all thirty-seven edited columns in one update.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' A new serial gets a fresh row with Serial taken from p1.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                rs.Fields("Zero 20mA").Value = p12
                rs.Fields("Zero 176mV").Value = p13
                rs.Fields("Span 176mV AD").Value = p14
                rs.Fields("Span S Analog Curr AD").Value = p15
                rs.Fields("PT100 Temp Out").Value = p16
                rs.Fields("Span Curr 20mA AD C1").Value = p17
                rs.Fields("Span Curr 20mA AD C2").Value = p18
                rs.Fields("Span Curr 20mA AD C3").Value = p19
                rs.Fields("Span Curr 20mA AD C4").Value = p20
                rs.Fields("Span Curr 20mA AD C5").Value = p21
                rs.Fields("Span Curr 20mA AD C6").Value = p22
                rs.Fields("Span Curr 20mA AD C7").Value = p23
                rs.Fields("Span Curr 20mA AD C8").Value = p24
                rs.Fields("Span Curr 20mA AD C9").Value = p25
                rs.Fields("Span Curr 20mA AD C10").Value = p26
                rs.Fields("Span Curr 20mA AD C11").Value = p27
                rs.Fields("Span Curr 20mA AD C12").Value = p28
                rs.Fields("Span Curr 20mA AD C13").Value = p29
                rs.Fields("Span Curr 20mA AD C14").Value = p30
                rs.Fields("Span Curr 20mA AD C15").Value = p31
                rs.Fields("Span Curr 20mA AD C16").Value = p32
                rs.Fields("Zero PT100 Normal").Value = p33
                rs.Fields("Span PT100 AD").Value = p34
                rs.Fields("Zero Cu10 AD").Value = p35
                rs.Fields("Span Cu10 AD").Value = p36
                rs.Fields("Firmware Version").Value = p37
                rs.Fields("SellaTra Version").Value = p38
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reached on any open or field failure; no partial row is saved because Update is not
            ' reached.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Closes whatever was opened, ignoring close errors.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Same column layout as DM310_16V2ADLog up to p16, written to DM310_10V2Log, but with only ten
    ''' channel spans (p17–p26, C1–C10). That moves the PT100/Cu10 values to p27–p30 and the version
    ''' strings to p31–p32, for thirty-two parameters.
    ''' </summary>
    Public Sub DM310_10V2ADLog(ByVal p1 As Integer, _
                       ByVal p2 As Integer, _
                       ByVal p3 As String, _
                       ByVal p4 As Integer, _
                       ByVal p5 As Integer, _
                       ByVal p6 As Integer, _
                       ByVal p7 As Integer, _
                       ByVal p8 As Integer, _
                       ByVal p9 As Integer, _
                       ByVal p10 As Integer, _
                       ByVal p11 As Integer, _
                       ByVal p12 As Integer, _
                       ByVal p13 As Integer, _
                       ByVal p14 As Integer, _
                       ByVal p15 As Integer, _
                       ByVal p16 As String, _
                       ByVal p17 As Integer, _
                       ByVal p18 As Integer, _
                       ByVal p19 As Integer, _
                       ByVal p20 As Integer, _
                       ByVal p21 As Integer, _
                       ByVal p22 As Integer, _
                       ByVal p23 As Integer, _
                       ByVal p24 As Integer, _
                       ByVal p25 As Integer, _
                       ByVal p26 As Integer, _
                       ByVal p27 As Integer, _
                       ByVal p28 As Integer, _
                       ByVal p29 As Integer, _
                       ByVal p30 As Integer, _
                       ByVal p31 As String, _
                       ByVal p32 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in DM310_10V2Log.
            rs = gdbADLog.OpenRecordset("SELECT * FROM DM310_10V2Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                ' Same mixed 88/44 mV zero and span order as the 16-channel variant.
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                rs.Fields("Zero 20mA").Value = p12
                rs.Fields("Zero 176mV").Value = p13
                rs.Fields("Span 176mV AD").Value = p14
                rs.Fields("Span S Analog Curr AD").Value = p15
                rs.Fields("PT100 Temp Out").Value = p16
                rs.Fields("Span Curr 20mA AD C1").Value = p17
                rs.Fields("Span Curr 20mA AD C2").Value = p18
                rs.Fields("Span Curr 20mA AD C3").Value = p19
                rs.Fields("Span Curr 20mA AD C4").Value = p20
                rs.Fields("Span Curr 20mA AD C5").Value = p21
                rs.Fields("Span Curr 20mA AD C6").Value = p22
                rs.Fields("Span Curr 20mA AD C7").Value = p23
                rs.Fields("Span Curr 20mA AD C8").Value = p24
                rs.Fields("Span Curr 20mA AD C9").Value = p25
                rs.Fields("Span Curr 20mA AD C10").Value = p26
                ' Compared with the 16-channel method, everything from here on moves down six
                ' parameters.
                rs.Fields("Zero PT100 Normal").Value = p27
                rs.Fields("Span PT100 AD").Value = p28
                rs.Fields("Zero Cu10 AD").Value = p29
                rs.Fields("Span Cu10 AD").Value = p30
                rs.Fields("Firmware Version").Value = p31
                rs.Fields("SellaTra Version").Value = p32
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Saves the edited row.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' A new serial gets a fresh row; Serial is set from p1.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 88mV").Value = p6
                rs.Fields("Zero 44mV").Value = p7
                rs.Fields("Span 44mV AD").Value = p8
                rs.Fields("Span 88mV AD").Value = p9
                rs.Fields("Span 10V AD").Value = p10
                rs.Fields("Span 5V AD").Value = p11
                rs.Fields("Zero 20mA").Value = p12
                rs.Fields("Zero 176mV").Value = p13
                rs.Fields("Span 176mV AD").Value = p14
                rs.Fields("Span S Analog Curr AD").Value = p15
                rs.Fields("PT100 Temp Out").Value = p16
                rs.Fields("Span Curr 20mA AD C1").Value = p17
                rs.Fields("Span Curr 20mA AD C2").Value = p18
                rs.Fields("Span Curr 20mA AD C3").Value = p19
                rs.Fields("Span Curr 20mA AD C4").Value = p20
                rs.Fields("Span Curr 20mA AD C5").Value = p21
                rs.Fields("Span Curr 20mA AD C6").Value = p22
                rs.Fields("Span Curr 20mA AD C7").Value = p23
                rs.Fields("Span Curr 20mA AD C8").Value = p24
                rs.Fields("Span Curr 20mA AD C9").Value = p25
                rs.Fields("Span Curr 20mA AD C10").Value = p26
                rs.Fields("Zero PT100 Normal").Value = p27
                rs.Fields("Span PT100 AD").Value = p28
                rs.Fields("Zero Cu10 AD").Value = p29
                rs.Fields("Span Cu10 AD").Value = p30
                rs.Fields("Firmware Version").Value = p31
                rs.Fields("SellaTra Version").Value = p32
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reports any failure; nothing is written.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Cleanup tolerant of an unopened recordset.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub
    ''' <summary>
    ''' Logs an I210 unit in I210Log with exactly the same parameters and columns as IM111_ADLog;
    ''' only the table name differs.
    ''' </summary>
    Public Sub I210_ADLog(ByVal p1 As Integer, _
                          ByVal p2 As Integer, _
                          ByVal p3 As String, _
                          ByVal p4 As Integer, _
                          ByVal p5 As Integer, _
                          ByVal p6 As Integer, _
                          ByVal p7 As Integer, _
                          ByVal p8 As Integer, _
                          ByVal p9 As Integer, _
                          ByVal p10 As Integer, _
                          ByVal p11 As Integer, _
                          ByVal p12 As Integer, _
                          ByVal p13 As Integer, _
                          ByVal p14 As Integer, _
                          ByVal p15 As Integer, _
                          ByVal p16 As String, _
                          ByVal p17 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in I210Log.
            rs = gdbADLog.OpenRecordset("SELECT * FROM I210Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Zero Span S Analog Curr AD").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the edit.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Inserts a new row for an unseen serial.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 100mV").Value = p6
                rs.Fields("Zero Curr 0mA").Value = p7
                rs.Fields("Zero Curr 4mA").Value = p8
                rs.Fields("Span 10V AD").Value = p9
                rs.Fields("Span 5V AD").Value = p10
                rs.Fields("Span 100mV AD").Value = p11
                rs.Fields("Span Curr 20mA AD").Value = p12
                rs.Fields("Zero Span S Analog Curr AD").Value = p13
                rs.Fields("Zero PT100 Normal").Value = p14
                rs.Fields("Span PT100 AD").Value = p15
                rs.Fields("Firmware Version").Value = p16
                rs.Fields("SellaTra Version").Value = p17
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Any failure shows this message and leaves the table unchanged.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded close of recordset and connection.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try
    End Sub
    ''' <summary>
    ''' Logs an XM152 unit in XM152Log with twenty-five parameters: five PT100 zeros (p4–p8,
    ''' channels C0–C4), five PT100 spans (p9–p13), five mV zeros (p14–p18), five mV spans
    ''' (p19–p23), then the two version strings.
    ''' </summary>
    Public Sub XM152_ADLog(ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As Integer, _
                           ByVal p17 As Integer, _
                           ByVal p18 As Integer, _
                           ByVal p19 As Integer, _
                           ByVal p20 As Integer, _
                           ByVal p21 As Integer, _
                           ByVal p22 As Integer, _
                           ByVal p23 As Integer, _
                           ByVal p24 As String, _
                           ByVal p25 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in XM152Log; the channels here are numbered from C0, unlike the
            ' C1-based models.
            rs = gdbADLog.OpenRecordset("SELECT * FROM XM152Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero PT100 C0").Value = p4
                rs.Fields("Zero PT100 C1").Value = p5
                rs.Fields("Zero PT100 C2").Value = p6
                rs.Fields("Zero PT100 C3").Value = p7
                rs.Fields("Zero PT100 C4").Value = p8
                rs.Fields("Span PT100 C0").Value = p9
                rs.Fields("Span PT100 C1").Value = p10
                rs.Fields("Span PT100 C2").Value = p11
                rs.Fields("Span PT100 C3").Value = p12
                rs.Fields("Span PT100 C4").Value = p13
                rs.Fields("Zero mV C0").Value = p14
                rs.Fields("Zero mV C1").Value = p15
                rs.Fields("Zero mV C2").Value = p16
                rs.Fields("Zero mV C3").Value = p17
                rs.Fields("Zero mV C4").Value = p18
                rs.Fields("Span mV C0").Value = p19
                rs.Fields("Span mV C1").Value = p20
                rs.Fields("Span mV C2").Value = p21
                rs.Fields("Span mV C3").Value = p22
                rs.Fields("Span mV C4").Value = p23
                rs.Fields("Firmware Version").Value = p24
                rs.Fields("SellaTra Version").Value = p25
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the edited row.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Inserts a new row; Serial comes from p1.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero PT100 C0").Value = p4
                rs.Fields("Zero PT100 C1").Value = p5
                rs.Fields("Zero PT100 C2").Value = p6
                rs.Fields("Zero PT100 C3").Value = p7
                rs.Fields("Zero PT100 C4").Value = p8
                rs.Fields("Span PT100 C0").Value = p9
                rs.Fields("Span PT100 C1").Value = p10
                rs.Fields("Span PT100 C2").Value = p11
                rs.Fields("Span PT100 C3").Value = p12
                rs.Fields("Span PT100 C4").Value = p13
                rs.Fields("Zero mV C0").Value = p14
                rs.Fields("Zero mV C1").Value = p15
                rs.Fields("Zero mV C2").Value = p16
                rs.Fields("Zero mV C3").Value = p17
                rs.Fields("Zero mV C4").Value = p18
                rs.Fields("Span mV C0").Value = p19
                rs.Fields("Span mV C1").Value = p20
                rs.Fields("Span mV C2").Value = p21
                rs.Fields("Span mV C3").Value = p22
                rs.Fields("Span mV C4").Value = p23
                rs.Fields("Firmware Version").Value = p24
                rs.Fields("SellaTra Version").Value = p25
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reports failures without saving.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded cleanup.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs an XM101 unit into one of four tables chosen by xmType: 12 selects XM101AILog, 13
    ''' XM101AVLog, 14 XM101BILog and 15 XM101BVLog. All four receive the same twenty-four columns
    ''' from p1–p25. Any other xmType opens no recordset, so the EOF test then raises and the call
    ''' ends in the error message.
    ''' </summary>
    Public Sub XM101_ADLog(ByVal xmType As Integer, _
                           ByVal p1 As Integer, _
                           ByVal p2 As Integer, _
                           ByVal p3 As String, _
                           ByVal p4 As Integer, _
                           ByVal p5 As Integer, _
                           ByVal p6 As Integer, _
                           ByVal p7 As Integer, _
                           ByVal p8 As Integer, _
                           ByVal p9 As Integer, _
                           ByVal p10 As Integer, _
                           ByVal p11 As Integer, _
                           ByVal p12 As Integer, _
                           ByVal p13 As Integer, _
                           ByVal p14 As Integer, _
                           ByVal p15 As Integer, _
                           ByVal p16 As Integer, _
                           ByVal p17 As Integer, _
                           ByVal p18 As Integer, _
                           ByVal p19 As Integer, _
                           ByVal p20 As Integer, _
                           ByVal p21 As Integer, _
                           ByVal p22 As Integer, _
                           ByVal p23 As Integer, _
                           ByVal p24 As String, _
                           ByVal p25 As String)

        Dim rs As DAO.Recordset

        Try

            ' Each branch opens the database itself, so for an unlisted xmType gdbADLog is not
            ' reopened by this call.
            If xmType = 12 Then

                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rs = gdbADLog.OpenRecordset("SELECT * FROM XM101AILog WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ElseIf xmType = 13 Then

                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rs = gdbADLog.OpenRecordset("SELECT * FROM XM101AVLog WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ElseIf xmType = 14 Then

                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rs = gdbADLog.OpenRecordset("SELECT * FROM XM101BILog WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ElseIf xmType = 15 Then

                gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
                rs = gdbADLog.OpenRecordset("SELECT * FROM XM101BVLog WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            End If

            ' rs is Nothing here when xmType was not 12–15, which makes this line throw into the
            ' Catch.
            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                ' The zeros run 150mV, 75mV, 35mV, while the spans below run 10V, 5V, 35mV, 75mV;
                ' the p-numbers follow this column order.
                rs.Fields("Zero 150mV").Value = p6
                rs.Fields("Zero 75mV").Value = p7
                rs.Fields("Zero 35mV").Value = p8
                rs.Fields("Zero Curr 20mA").Value = p9
                rs.Fields("Zero 250Vcc").Value = p10
                rs.Fields("Zero 5Aca").Value = p11
                rs.Fields("Span 10V").Value = p12
                rs.Fields("Span 5V").Value = p13
                rs.Fields("Span 35mV").Value = p14
                rs.Fields("Span 75mV").Value = p15
                rs.Fields("Span Curr PT100 20mA").Value = p16
                rs.Fields("Zero PT100 75mA").Value = p17
                rs.Fields("Span PT100 700C").Value = p18
                rs.Fields("Zero 250Vca").Value = p19
                rs.Fields("Span 250Vca").Value = p20
                rs.Fields("Span 5Aca").Value = p21
                rs.Fields("Span S Analog Curr 1").Value = p22
                rs.Fields("Span S Analog Curr 2").Value = p23
                rs.Fields("Firmware Version").Value = p24
                rs.Fields("SellaTra Version").Value = p25
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the edited row in the table chosen by xmType.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Inserts a new row into the selected table with Serial taken from p1.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero 10V").Value = p4
                rs.Fields("Zero 5V").Value = p5
                rs.Fields("Zero 150mV").Value = p6
                rs.Fields("Zero 75mV").Value = p7
                rs.Fields("Zero 35mV").Value = p8
                rs.Fields("Zero Curr 20mA").Value = p9
                rs.Fields("Zero 250Vcc").Value = p10
                rs.Fields("Zero 5Aca").Value = p11
                rs.Fields("Span 10V").Value = p12
                rs.Fields("Span 5V").Value = p13
                rs.Fields("Span 35mV").Value = p14
                rs.Fields("Span 75mV").Value = p15
                rs.Fields("Span Curr PT100 20mA").Value = p16
                rs.Fields("Zero PT100 75mA").Value = p17
                rs.Fields("Span PT100 700C").Value = p18
                rs.Fields("Zero 250Vca").Value = p19
                rs.Fields("Span 250Vca").Value = p20
                rs.Fields("Span 5Aca").Value = p21
                rs.Fields("Span S Analog Curr 1").Value = p22
                rs.Fields("Span S Analog Curr 2").Value = p23
                rs.Fields("Firmware Version").Value = p24
                rs.Fields("SellaTra Version").Value = p25
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Also reached for an unlisted xmType.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            Try
                ' rs stays Nothing for an unlisted xmType, so only the connection close is
                ' attempted, and its errors are ignored.
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Writes the first-stage values of an SD3000 unit into SD3000Log, keyed by Serial = p1:
    ''' stage-1 colour, AD and current zero/span, two current outputs and three DA channels.
    ''' SD3000_ADLogP2 writes other columns of the same row, and both overwrite Aprovado, the
    ''' version columns and Responsável, so whichever runs last sets those shared columns.
    ''' </summary>
    Public Sub SD3000_ADLogP1(ByVal p1 As Integer, _
                              ByVal p2 As Integer, _
                              ByVal p3 As String, _
                              ByVal p4 As Integer, _
                              ByVal p5 As Integer, _
                              ByVal p6 As Integer, _
                              ByVal p7 As Integer, _
                              ByVal p8 As Integer, _
                              ByVal p9 As Integer, _
                              ByVal p10 As Integer, _
                              ByVal p11 As Integer, _
                              ByVal p12 As Integer, _
                              ByVal p13 As String, _
                              ByVal p14 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Both SD3000 stages look up the same table and serial, which is how their values end
            ' up in a single row.
            rs = gdbADLog.OpenRecordset("SELECT * FROM SD3000Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                ' Stage-specific colour column; stage 2 writes "Cor Etapa 2" and never touches
                ' this one.
                rs.Fields("Cor Etapa 1").Value = p3
                rs.Fields("Zero AD1").Value = p4
                rs.Fields("Span AD1").Value = p5
                rs.Fields("Zero Curr 20mA").Value = p6
                rs.Fields("Span Curr 20mA").Value = p7
                rs.Fields("Saida Curr 1").Value = p8
                rs.Fields("Saida Curr 2").Value = p9
                ' Channels are stored in the order 1, 4, 3, so p10–p12 must follow that order.
                rs.Fields("Canal 1 DA").Value = p10
                rs.Fields("Canal 4 DA").Value = p11
                rs.Fields("Canal 3 DA").Value = p12
                rs.Fields("Firmware Version").Value = p13
                rs.Fields("SellaTra Version").Value = p14
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the stage-1 edit; any stage-2 columns already in the row are kept.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' A new row created by stage 1 leaves the stage-2 columns empty until
                ' SD3000_ADLogP2 runs for the same serial.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor Etapa 1").Value = p3
                rs.Fields("Zero AD1").Value = p4
                rs.Fields("Span AD1").Value = p5
                rs.Fields("Zero Curr 20mA").Value = p6
                rs.Fields("Span Curr 20mA").Value = p7
                rs.Fields("Saida Curr 1").Value = p8
                rs.Fields("Saida Curr 2").Value = p9
                rs.Fields("Canal 1 DA").Value = p10
                rs.Fields("Canal 4 DA").Value = p11
                rs.Fields("Canal 3 DA").Value = p12
                rs.Fields("Firmware Version").Value = p13
                rs.Fields("SellaTra Version").Value = p14
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reports failures without saving.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded cleanup.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Writes the second-stage values of an SD3000 unit into the same SD3000Log row as
    ''' SD3000_ADLogP1: stage-2 colour, the String "Haste" value in p4, the XS and RS scale
    ''' zero/span readings in p5–p8, and the versions in p9–p10.
    ''' </summary>
    Public Sub SD3000_ADLogP2(ByVal p1 As Integer, _
                              ByVal p2 As Integer, _
                              ByVal p3 As String, _
                              ByVal p4 As String, _
                              ByVal p5 As Integer, _
                              ByVal p6 As Integer, _
                              ByVal p7 As Integer, _
                              ByVal p8 As Integer, _
                              ByVal p9 As String, _
                              ByVal p10 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Same serial lookup as stage 1, so an existing stage-1 row is completed rather than
            ' duplicated.
            rs = gdbADLog.OpenRecordset("SELECT * FROM SD3000Log WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                ' Overwrites the Aprovado value written by stage 1, so the row ends up with this
                ' stage's result.
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor Etapa 2").Value = p3
                rs.Fields("Haste").Value = p4
                rs.Fields("Zero Escala XS").Value = p5
                rs.Fields("Span Escala XS").Value = p6
                rs.Fields("Zero Escala RS").Value = p7
                rs.Fields("Span Escala RS").Value = p8
                rs.Fields("Firmware Version").Value = p9
                rs.Fields("SellaTra Version").Value = p10
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the stage-2 columns; stage-1 columns are left as they were.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' If stage 1 never ran for this serial, a row is created holding only stage-2
                ' values.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor Etapa 2").Value = p3
                rs.Fields("Haste").Value = p4
                rs.Fields("Zero Escala XS").Value = p5
                rs.Fields("Span Escala XS").Value = p6
                rs.Fields("Zero Escala RS").Value = p7
                rs.Fields("Span Escala RS").Value = p8
                rs.Fields("Firmware Version").Value = p9
                rs.Fields("SellaTra Version").Value = p10
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reports failures without saving.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded cleanup.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Logs a PSM750A unit in PSM750ALog with eleven parameters: p4–p9 are the SP, PV and pwm
    ''' zero/span pairs and p10–p11 the version strings, using the same edit-or-add by Serial.
    ''' </summary>
    Public Sub PSM750A_ADLog(ByVal p1 As Integer, _
                             ByVal p2 As Integer, _
                             ByVal p3 As String, _
                             ByVal p4 As Integer, _
                             ByVal p5 As Integer, _
                             ByVal p6 As Integer, _
                             ByVal p7 As Integer, _
                             ByVal p8 As Integer, _
                             ByVal p9 As Integer, _
                             ByVal p10 As String, _
                             ByVal p11 As String)

        Dim rs As DAO.Recordset

        Try

            gdbADLog = DAODBEngine_definst.OpenDatabase(strADLogDBPath)
            ' Serial lookup in PSM750ALog.
            rs = gdbADLog.OpenRecordset("SELECT * FROM PSM750ALog WHERE Serial = " & p1, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                rs.Edit()
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero SP AD").Value = p4
                rs.Fields("Span SP AD").Value = p5
                rs.Fields("Zero PV AD").Value = p6
                rs.Fields("Span PV AD").Value = p7
                rs.Fields("Zero pwm").Value = p8
                rs.Fields("Span pwm").Value = p9
                rs.Fields("Firmware Version").Value = p10
                rs.Fields("SellaTra Version").Value = p11
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                ' Commits the edited row.
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            Else

                ' Inserts a new row with Serial taken from p1.
                rs.AddNew()
                rs.Fields("Serial").Value = p1
                rs.Fields("Aprovado").Value = p2
                rs.Fields("Cor").Value = p3
                rs.Fields("Zero SP AD").Value = p4
                rs.Fields("Span SP AD").Value = p5
                rs.Fields("Zero PV AD").Value = p6
                rs.Fields("Span PV AD").Value = p7
                rs.Fields("Zero pwm").Value = p8
                rs.Fields("Span pwm").Value = p9
                rs.Fields("Firmware Version").Value = p10
                rs.Fields("SellaTra Version").Value = p11
                rs.Fields("Responsável").Value = loggedNome & " " & loggedSobrenome
                rs.Update(1, False)

                MsgBox("Os valores de AD foram registrados com sucesso!", MsgBoxStyle.Information)

            End If

        Catch ex As Exception

            ' Reports failures without saving.
            MsgBox("Houve um erro ao registrar valores de AD no banco de dados!", MsgBoxStyle.Critical)

        Finally

            ' Guarded cleanup.
            Try
                If rs IsNot Nothing Then rs.Close()
                gdbADLog.Close()
            Catch ex As Exception
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Adds a user to Cadastros in Users.mdb when all four boxes are filled and the login is not
    ''' taken yet, giving the new user the Level held in managerLevel. Every attempt that reaches
    ''' the database is followed by a list refresh.
    ''' </summary>
    Private Sub btnCadastrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCadastrar.Click

        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef

        ' And evaluates all four tests; any empty box leads straight to the fill-in message
        ' without opening the database.
        If txtNome.Text <> "" And txtSobrenome.Text <> "" And txtUser.Text <> "" And txtSenha.Text <> "" Then

            Try

                ' Users.mdb is always opened from the application's own directory, independent of
                ' strADLogDBPath.
                gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
                ' A temporary QueryDef (empty name) binds the typed login to pUsuario instead of
                ' concatenating it into the SQL text.
                qd = gdbUsers.CreateQueryDef("", "PARAMETERS pUsuario Text(255); SELECT * FROM Cadastros WHERE Usuário = pUsuario")
                qd.Parameters("pUsuario").Value = txtUser.Text
                rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs.EOF Then

                    MsgBox("Este usuário já existe!", MsgBoxStyle.Information)
                    ' Exit Sub still runs the Finally block, so the recordset and database are
                    ' closed and the list is refreshed on this path too.
                    Exit Sub

                Else

                    rs.AddNew()
                    rs.Fields("Nome").Value = txtNome.Text
                    rs.Fields("Sobrenome").Value = txtSobrenome.Text
                    rs.Fields("Usuário").Value = txtUser.Text
                    rs.Fields("Senha").Value = txtSenha.Text
                    ' Level is 1 or 0 depending on which password opened the window.
                    rs.Fields("Level").Value = managerLevel
                    rs.Update(1, False)

                    MsgBox("Cadastro efetuado com sucesso!", MsgBoxStyle.Information)

                    ' The boxes are cleared only after a successful insert; after a duplicate or
                    ' an error the typed values stay in place.
                    lbInfo.Text = ""
                    txtNome.Text = ""
                    txtSobrenome.Text = ""
                    txtUser.Text = ""
                    txtSenha.Text = ""

                End If

            Catch ex As Exception

                MsgBox("Não foi possível cadastrar um novo usuário!", MsgBoxStyle.Critical)

            Finally

                Try

                    ' rs is Nothing if opening failed; that exception and any close error are
                    ' swallowed here.
                    rs.Close()
                    gdbUsers.Close()

                Catch ex As Exception

                End Try

                ' Runs after cleanup on every outcome, reopening Users.mdb, so lbUsers reflects
                ' the table even after a failed insert.
                Call RefreshUserList()

            End Try

        Else

            MsgBox("Preencha todos os dados cadastrais!", MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lbUsers from every row of Cadastros, formatting each entry as "Nome Sobrenome
    ''' (Usuário)"; btnRemover relies on that exact format to recover the login.
    ''' </summary>
    Private Sub RefreshUserList()

        Dim emphName As String
        Dim emphLastName As String
        Dim emphUser As String

        Dim rs As DAO.Recordset

        Try

            gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
            rs = gdbUsers.OpenRecordset("SELECT * FROM Cadastros", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' The list is cleared only after the open succeeds, so a failure to open leaves the
            ' previous list on screen.
            lbUsers.Items.Clear()

            If Not rs.EOF Then

                Do Until rs.EOF

                    emphName = rs.Fields("Nome").Value
                    emphLastName = rs.Fields("Sobrenome").Value
                    emphUser = rs.Fields("Usuário").Value

                    ' Example: Nome "N1", Sobrenome "S1" and Usuário "u1" give the entry "N1 S1
                    ' (u1)".
                    lbUsers.Items.Add(emphName & " " & emphLastName & " (" & emphUser & ")")

                    rs.MoveNext()

                Loop

            End If

        Catch ex As Exception

            MsgBox("Não foi possível carregar a lista de usuários!", MsgBoxStyle.Critical)

        Finally

            Try

                ' Errors from closing a recordset that never opened are swallowed.
                rs.Close()
                gdbUsers.Close()

            Catch ex As Exception

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the Cadastros row whose login matches the selected list entry after a Yes/No
    ''' confirmation; nothing happens when no entry is selected.
    ''' </summary>
    Private Sub btnRemover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemover.Click

        Dim answer As New DialogResult
        Dim strSelectedUser As String
        Dim strUserOnly As String()
        Dim strSub As String()

        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef

        If lbUsers.SelectedIndex <> -1 Then

            answer = MessageBox.Show("Deseja realmente remover o usuário?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If answer = Windows.Forms.DialogResult.Yes Then

                ' Recovers the login from "Nome Sobrenome (Usuário)": split on "(" and keep the
                ' last piece, then split that on ")" and keep the first. For "N1 S1 (u1)" this
                ' gives "N1 S1 " and "u1)", then "u1" and an empty piece, leaving "u1".
                strUserOnly = lbUsers.SelectedItem.Split("(")
                strSelectedUser = strUserOnly(strUserOnly.GetUpperBound(0))
                strSub = strSelectedUser.Split(")")
                strSelectedUser = strSub(strSub.GetLowerBound(0))

                Try

                    gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
                    ' The login is bound as a parameter of a temporary QueryDef, as in
                    ' btnCadastrar.
                    qd = gdbUsers.CreateQueryDef("", "PARAMETERS pUsuario Text(255); SELECT * FROM Cadastros WHERE Usuário = pUsuario")
                    qd.Parameters("pUsuario").Value = strSelectedUser
                    rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' If the login is no longer in the table, nothing is deleted and no message is
                    ' shown; the refresh below then drops the stale entry.
                    If Not rs.EOF Then

                        ' Only the current row is deleted; btnCadastrar refuses duplicates, so
                        ' normally this is the only match.
                        rs.Delete()

                    End If

                Catch ex As Exception

                    MsgBox("Não foi possível remover o usuário!", MsgBoxStyle.Critical)

                Finally

                    Try

                        rs.Close()
                        gdbUsers.Close()

                    Catch ex As Exception

                    End Try

                    ' Runs after every attempt, successful or not, so the list matches the table
                    ' again.
                    Call RefreshUserList()

                End Try

            ElseIf answer = Windows.Forms.DialogResult.No Then

                Exit Sub

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True when a Cadastros row matches both user and password as given, and on that path
    ''' copies its login, names and Level into the logged* fields. It returns False with a message
    ''' box when there is no match or any error occurs. On failure the logged* fields are left
    ''' unchanged, so values from an earlier successful login remain.
    ''' </summary>
    Public Function verificarCadastro(ByVal user As String, ByVal password As String) As Boolean

        Dim rs As DAO.Recordset
        Dim qd As DAO.QueryDef

        Try

            gdbUsers = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Users.mdb")
            ' Both values are bound as Text(255) parameters of a temporary QueryDef, and a row
            ' must match both at once.
            qd = gdbUsers.CreateQueryDef("", "PARAMETERS pUsuario Text(255), pSenha Text(255); SELECT * FROM Cadastros WHERE Usuário = pUsuario AND Senha = pSenha")
            qd.Parameters("pUsuario").Value = user
            qd.Parameters("pSenha").Value = password
            rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then

                ' All four fields are read before Return; a Return inside Try still runs Finally,
                ' which closes the recordset and database.
                loggedUser = rs.Fields("Usuário").Value
                loggedNome = rs.Fields("Nome").Value
                loggedSobrenome = rs.Fields("Sobrenome").Value
                ' CSByte converts the stored Level, which btnCadastrar writes as 0 or 1 from
                ' managerLevel.
                loggedLevel = CSByte(rs.Fields("Level").Value)
                Return True

            Else

                MsgBox("Senha incorreta ou usuário inexistente!", MsgBoxStyle.Information)
                Return False

            End If

        Catch ex As Exception

            ' A failure to open Users.mdb or a missing column leads here; the method reports False
            ' as it does for a wrong password.
            MsgBox("Houve um problema ao verificar o cadastro do usuário!", MsgBoxStyle.Critical)
            Return False

        Finally

            Try

                ' rs is Nothing when the open failed; the close errors are swallowed so the
                ' Boolean result still reaches the caller.
                rs.Close()
                gdbUsers.Close()

            Catch ex As Exception

            End Try

        End Try

    End Function

End Class
