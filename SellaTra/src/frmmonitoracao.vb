' Shows the live Modbus register values of the selected equipment in an MDI child grid and keeps
' them current from the device. The constructor fills DataGridView1 from the Jet database Trab.mdb
' with one row per register, using placeholder value and timestamp. FunBln_MonitoringRead then
' polls the device in blocks of up to 100 registers, writes scaled values and timestamps back into
' the equipment's _Modbus table through DAO, and Funbln_AtualizaCamposDataGrid copies them into
' the grid rows by position. Cyclic polling is driven by the ONLINE_CYCLIC bit of the global
' gintOnLineStatus: cmdCyclic_Click sets or clears it, and each tmrCyclic tick polls while it is
' set and stops the timer once it is cleared. A second, data-bound path (Sub_InicializaFormMonit,
' then FunBlnUpdateGrid) shares the protected conn, cmd, da and table fields, and uses fintRow,
' which the grid's input handlers keep current, to restore the scroll position after each refill.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Public Class frmmonitoracao

    ''' <summary>
    ''' conn, cmd, da and table are set up by Sub_InicializaFormMonit and reused by
    ''' FunBlnUpdateGrid, which refills table through da without rebuilding the query, so that
    ''' method must run before any refill.
    ''' </summary>
    Protected conn As New OleDbConnection
    Protected cmd As New OleDbCommand
    Protected da As New OleDbDataAdapter
    Protected ds As New DataSet
    Protected table As New DataTable
    ''' <summary>
    ''' Row index that FunBlnUpdateGrid reselects and scrolls to after a refill. It is set by
    ''' clicks, key releases and vertical scrolls, and moved by two on each wheel event. Only
    ''' negative values are clamped, and that happens in FunBlnUpdateGrid.
    ''' </summary>
    Protected fintRow As Integer
    ''' <summary>
    ''' Gates DataGridView1_Resize so that its column split applies only after
    ''' Sub_InicializaFormMonit has finished. Resizes that happen during construction keep the
    ''' designer widths.
    ''' </summary>
    Private gblnResize As Boolean
    ''' <summary>
    ''' Cleared at the end of a successful FunBlnUpdateGrid.
    ''' </summary>
    Public fblnComeFromUpdateGrid As Boolean = False
    Public fblnComeFromMouseUp As Boolean = False
    Public fblnComeFromMouseDown As Boolean = False

    ''' <summary>
    ''' Re-centres the header text each time the form is activated.
    ''' </summary>
    Private Sub frmmonitoracao_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Refresh()
    End Sub
    ''' <summary>
    ''' Order matters here. InitializeComponent must create the designer columns before
    ''' Sub_PopulateDataGrid adds rows and sub_UpdateLanguage_frmmonitoracao renames headers by
    ''' column name. The form becomes a child of frmMain, and frmMain is shown before the grid is
    ''' filled.
    ''' </summary>
    Sub New()

        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()

        gblnResize = False

        Call Sub_PopulateDataGrid()

        sub_UpdateLanguage_frmmonitoracao()

    End Sub
    ''' <summary>
    ''' Reapplies every caption from the string table, with gintLanguage added as an offset to each
    ''' base index. The five header lookups address columns by their designer names, so renaming
    ''' those columns makes this method fail.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmmonitoracao()
        Me.Text = GetStrings(150 + gintLanguage)
        cmdRead.Text = GetStrings(151 + gintLanguage)
        cmdCyclic.Text = GetStrings(152 + gintLanguage)
        cmdClose.Text = GetStrings(129 + gintLanguage)
        cmbExportToExcel.Text = GetStrings(274 + gintLanguage)
        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage)
        cmbExportToExcel.Text = GetStrings(607 + gintLanguage)
        lblErros.Text = GetStrings(608 + gintLanguage)

        DataGridView1.Columns("colEndModbus").HeaderText = GetStrings(609 + gintLanguage)
        DataGridView1.Columns("colValor").HeaderText = GetStrings(610 + gintLanguage)
        DataGridView1.Columns("colTimeStamp").HeaderText = GetStrings(611 + gintLanguage)
        DataGridView1.Columns("colMnemonico").HeaderText = GetStrings(612 + gintLanguage)
        DataGridView1.Columns("colDescricao").HeaderText = GetStrings(613 + gintLanguage)
        DataGridView1.Refresh()
    End Sub
    Private Sub frmmonitoracao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    ''' <summary>
    ''' Rebuilds the grid rows from scratch, one row per register: address, "0" placeholders for
    ''' value and timestamp, mnemonic and description. The ascending Modbus_End order set here is
    ''' the order Funbln_AtualizaCamposDataGrid relies on when it writes values by row index. Any
    ''' exception shows a generic message and closes whatever was opened.
    ''' </summary>
    Sub Sub_PopulateDataGrid()

        Dim lngID As Integer
        Dim CmdDB As System.Data.OleDb.OleDbCommand
        Dim ConnectionDB As System.Data.OleDb.OleDbConnection
        Dim colConnectionState As System.Data.ConnectionState
        Dim readerDB As System.Data.OleDb.OleDbDataReader
        Dim row() As String
        Dim strEquiNome As String

        Dim strSql As String
        Dim strSqlAlternate As String
        Dim strCOL1 As String
        Dim strCOL3 As String
        Dim strCOL5 As String
        Dim StrLanguage As String
        Dim strTemp As String
        Dim strCurDir As String

        Try
            strCurDir = Nothing
            ' Open Data Base
            ConnectionDB = New OleDb.OleDbConnection

            CmdDB = New OleDbCommand

            ' Each method opens its own Jet connection to Trab.mdb. The file name is appended
            ' directly to gstrAppPathDB, so that path must already end with a separator.
            ConnectionDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                             gstrAppPathDB & "Trab.mdb"

            colConnectionState = ConnectionDB.State  ' return ConnectionState.Closed
            If ConnectionDB.State = ConnectionState.Closed Then
                ConnectionDB.Open()
            End If
            CmdDB.Connection = ConnectionDB


            lngID = 0
            strEquiNome = ""

            ' Fills lngID and the table-name prefix for the selected equipment. The prefix is
            ' spliced into the table name, so a prefix X reads [X_Modbus].
            Call Sub_GetIDandNomeEqui(lngID, strEquiNome)

            strSql = ""
            strSqlAlternate = ""
            ' The string at 392 plus the language offset is appended to "Descricao" to choose the
            ' description column for the current language.
            StrLanguage = GetStrings(gintLanguage + 392)
            strCOL1 = ""
            strCOL3 = ""
            strCOL5 = ""

            ' Offsets below 10000 select the Portuguese column aliases, and offsets from 10000 to
            ' 20000 select the English ones. The strCOL names must match these aliases because the
            ' reader looks columns up by alias. For any other offset both queries stay empty, so
            ' ExecuteReader fails into the Catch.
            If gintLanguage < 10000 Then

                strSql = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" + StrLanguage + _
                             "  AS Descrição" + " FROM [" & strEquiNome & "_Modbus]" + _
                             " WHERE Pertence = True" + _
                             " ORDER BY Modbus_End ASC; "

                strSqlAlternate = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" + StrLanguage + " AS Descrição" + " FROM PSM750A_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC ; "
                strCOL1 = "Endereço Modbus"
                strCOL3 = "Mnemônico"
                strCOL5 = "Descrição"


            Else
                If gintLanguage >= 10000 And gintLanguage <= 20000 Then
                    strSql = "SELECT Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] " + _
                                 ", Descricao" + StrLanguage + " AS [Description]" + _
                                 " FROM [" & strEquiNome & "_Modbus]" + _
                                 " WHERE Pertence = True" + _
                                 " ORDER BY Modbus_End ASC; "

                    strSqlAlternate = "SELECT Modbus_End AS [Modbus Address], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" + StrLanguage + " AS [Description] FROM PSM750A_Modbus WHERE Mostrar = -1 ORDER BY Modbus_End ASC; "
                    strCOL1 = "Modbus Address"
                    strCOL3 = "Mnemonic"
                    strCOL5 = "Description"

                End If
            End If

            ' Only ID 4 reads the fixed PSM750A_Modbus table filtered on Mostrar. Every other ID
            ' reads its own table filtered on Pertence.
            Select Case lngID   '  equipament ID so far  -1 COM  ;  0 monit ; 1 Q700 ; 2 Z300
                Case 4 '   kt710
                    CmdDB.CommandText = strSqlAlternate

                Case Else

                    CmdDB.CommandText = strSql

            End Select


            ' Clearing first keeps repeated calls from appending duplicate rows.
            DataGridView1.Rows.Clear()
            readerDB = CmdDB.ExecuteReader

            Do While readerDB.Read()

                strTemp = " "

                ' A null description is shown as a single space. Address and mnemonic are
                ' converted as they are, so a null in either column raises and ends in the Catch.
                If readerDB(strCOL5) Is DBNull.Value Then
                    strTemp = " "
                Else
                    strTemp = readerDB(strCOL5)
                End If

                row = New String() {readerDB(strCOL1), "0", "0", readerDB(strCOL3), strTemp}

                DataGridView1.Rows.Add(row)

            Loop

            readerDB.Close()
            ConnectionDB.Close()
            CmdDB.Dispose()

        Catch ex As Exception
            MsgBox("Erro interno.", MsgBoxStyle.Exclamation)
            If readerDB IsNot Nothing Then readerDB.Close()
            If ConnectionDB IsNot Nothing Then ConnectionDB.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Copies Valor and Timestamp from the equipment's table into existing grid rows by position:
    ''' the n-th record read goes to row n. The grid must therefore already hold rows with the same
    ''' filter and ascending Modbus_End order. Returns True once all records are copied. More
    ''' records than rows, or any other error, returns False without a message.
    ''' </summary>
    Function Funbln_AtualizaCamposDataGrid() As Boolean

        Dim CmdDB As System.Data.OleDb.OleDbCommand
        Dim ConnectionDB As System.Data.OleDb.OleDbConnection
        Dim colConnectionState As System.Data.ConnectionState
        Dim readerDB As System.Data.OleDb.OleDbDataReader
        Dim intIndex As Int16
        Dim lngID As Integer
        Dim strNomeEqui As String
        Dim strexecSql As String
        Dim strTemp As String

        Try
            Funbln_AtualizaCamposDataGrid = False
            strexecSql = Nothing
            ' Open Data Base
            ConnectionDB = New OleDb.OleDbConnection

            CmdDB = New OleDbCommand

            ConnectionDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                             gstrAppPathDB & "Trab.mdb"

            colConnectionState = ConnectionDB.State  ' return ConnectionState.Closed
            If ConnectionDB.State = ConnectionState.Closed Then
                ConnectionDB.Open()
            End If
            CmdDB.Connection = ConnectionDB

            lngID = 0
            strNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lngID, strNomeEqui)

            strTemp = GetStrings(gintLanguage + 392)

            ' Jet stores True as -1, so "Mostrar = True" here selects the same rows as "Mostrar =
            ' -1" in the other queries.
            If lngID = 4 Then

                strexecSql = "SELECT Modbus_End , Valor , Timestamp , Mnemonico , Descricao" + _
                             strTemp + _
                             "  FROM [" & strNomeEqui & "_Modbus]" + _
                             " WHERE Mostrar = True" + _
                             " ORDER BY Modbus_End ASC; "
            Else
                strexecSql = "SELECT Modbus_End , Valor , Timestamp , Mnemonico , Descricao" + _
                            strTemp + _
                            "  FROM [" & strNomeEqui & "_Modbus]" + _
                            " WHERE Pertence = True" + _
                            " ORDER BY Modbus_End ASC; "

            End If

            CmdDB.CommandText = strexecSql
            readerDB = CmdDB.ExecuteReader

            intIndex = 0

            Do While readerDB.Read()
                ' The cells are addressed by the designer column names, not by the aliases
                ' Sub_PopulateDataGrid reads by.
                DataGridView1.Rows(intIndex).Cells("colValor").Value = readerDB("Valor")

                DataGridView1.Rows(intIndex).Cells("colTimestamp").Value = readerDB("Timestamp")
                intIndex = intIndex + 1

            Loop

            readerDB.Close()
            ConnectionDB.Close()
            CmdDB.Dispose()

            Funbln_AtualizaCamposDataGrid = True

        Catch ex As Exception
            Funbln_AtualizaCamposDataGrid = False
            If readerDB IsNot Nothing Then readerDB.Close()
            If ConnectionDB IsNot Nothing Then ConnectionDB.Close()

        End Try

    End Function
    ''' <summary>
    ''' Switches the grid to data binding. It fills the shared table through da with the
    ''' language-specific query, binds it through BindingSource1, and leaves da ready for later
    ''' refills by FunBlnUpdateGrid. Read and cyclic buttons are enabled only while the
    ''' ONLINE_CONNECTED bit is set. Errors end at labError, which shows the error text.
    ''' </summary>
    Sub Sub_InicializaFormMonit()


        On Error GoTo labError

        If (gintOnLineStatus And ONLINE_CONNECTED) = 0 Then
            cmdCyclic.Enabled = False
            cmdRead.Enabled = False
        Else
            cmdCyclic.Enabled = True
            cmdRead.Enabled = True
        End If

        table.Clear()
        table.Columns.Clear()

        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                               gstrAppPathDB & "Trab.mdb"

        cmd.Connection = conn

        Dim lngID As Integer

        lngID = 0
        Dim strNomeEqui As String

        Call Sub_GetIDandNomeEqui(lngID, strNomeEqui)

        Dim strQuerySql As String
        Dim strQuerySqlAlternate As String
        Dim strTemp As String

        strQuerySql = ""
        strQuerySqlAlternate = ""
        strTemp = GetStrings(gintLanguage + 392)

        If gintLanguage < 10000 Then

            strQuerySql = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, Timestamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" + strTemp + _
                          "  AS Descrição" + " FROM [" & strNomeEqui & "_Modbus]" + _
                          " WHERE Pertence = True; "

            strQuerySqlAlternate = "SELECT Modbus_End AS [Endereço Modbus], Valor as Valor, TimeStamp as [TimeStamp], Mnemonico AS Mnemônico, Descricao" + strTemp + " AS Descrição" + " FROM PSM750A_Modbus WHERE Mostrar = -1 ; "

        Else
            If gintLanguage >= 10000 And gintLanguage <= 20000 Then
                strQuerySql = "SELECT Modbus_End AS [Modbus Address], Valor as [Value], Timestamp as [TimeStamp], Mnemonico AS [Mnemonic] " + _
                             ", Descricao" + strTemp + " AS [Description]" + _
                             " FROM [" & strNomeEqui & "_Modbus]" + _
                             " WHERE Pertence = True; "

                strQuerySqlAlternate = "SELECT Modbus_End AS [Endereço Modbus], Valor as [Value] , Timestamp as [TimeStamp], Mnemonico AS Mnemonic, Descricao" + strTemp + " AS [Description] FROM PSM750A_Modbus WHERE Mostrar = -1 ; "

            End If
        End If

        ' IDs not listed here leave cmd.CommandText as it was. da.Fill then runs the previous
        ' query, or fails into labError if none was ever set.
        Select Case lngID  '  equipament ID so far  -1 COM  ;  0 monit ; 1  Z300

            Case 1, 5, 6   '    I210,Q700

                cmd.CommandText = strQuerySql

            Case 2, 26, 32, 34    '       Z300


                cmd.CommandText = strQuerySql

            Case 4   '   kt710
                cmd.CommandText = strQuerySqlAlternate

            Case 10  '  kt700
                cmd.CommandText = strQuerySql
            Case 11  '  BlackEagle
                cmd.CommandText = strQuerySql
            Case 12, 13, 14, 15 '  xm210
                cmd.CommandText = strQuerySql
            Case 19 '             xm101
                cmd.CommandText = strQuerySql

            Case 27 '             JNIO

                cmd.CommandText = strQuerySql
            Case 22   '    Q700M/5005
                cmd.CommandText = strQuerySql

            Case 28, 29, 30, 31, 53   '    I210pl,KT710pl,KT700pl,BMS600pl         
                cmd.CommandText = strQuerySql

            Case 24, 25  '    VS600,SATEC
                cmd.CommandText = strQuerySql
            Case 35  '    IMS600
                cmd.CommandText = strQuerySql
            Case 38
                cmd.CommandText = strQuerySql
            Case 39
                cmd.CommandText = strQuerySql
            Case 40
                cmd.CommandText = strQuerySql
            Case 41
                cmd.CommandText = strQuerySql
        End Select

        ' da keeps cmd as its SelectCommand, which is what lets FunBlnUpdateGrid refill without
        ' rebuilding the query.
        da.SelectCommand = cmd
        da.Fill(table)

        BindingSource1.Clear()
        BindingSource1.DataSource = table

        ' The rows and designer columns added by Sub_PopulateDataGrid are removed so that the
        ' bound table's columns replace them.
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        DataGridView1.Update()
        Me.Refresh()

        DataGridView1.DataSource = BindingSource1

        lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString

        DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        ' Maximising and then restoring forces a full relayout of the form and grid before the
        ' final refresh.
        Me.WindowState = FormWindowState.Maximized
        Me.WindowState = FormWindowState.Normal
        DataGridView1.Refresh()
        Me.Refresh()

        ' Set last, so DataGridView1_Resize applies its split only to the bound layout.
        gblnResize = True

        Exit Sub
labError:

        MsgBox(Err.Description, MsgBoxStyle.Critical)


    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
    Private Sub frmmonitoracao_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Queues a one-shot read instead of polling directly. A new entry is appended to the global
    ''' gAsyncCmmdSend queue, using UBound + 1 as its index, with ReDim Preserve keeping the earlier
    ''' entries. The entry gets a 1000 timeout and the monitoring command index. Nothing is queued
    ''' while offline.
    ''' </summary>
    Private Sub cmdRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRead.Click

        Dim lngCount As Long
        Dim command03Buffer As String = ""

        lngCount = 0

        If (gintOnLineStatus And ONLINE_CONNECTED) = 0 Then


        Else

            lngCount = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngCount)

            ' Frame: device ID, function 3, start address 0 as two bytes, count 1 as two bytes.
            ' This reads one register at address 0.
            command03Buffer = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)
            gAsyncCmmdSend(lngCount).Buffer = (command03Buffer)

            gAsyncCmmdSend(lngCount).TimeOut = 1000
            gAsyncCmmdSend(lngCount).CommandIndex = gcstAsyncOLSendMonitoring

        End If

    End Sub
    ''' <summary>
    ''' Polls every register of the selected equipment and stores the results in its _Modbus table.
    ''' It first reads akaRevision registers starting at the PD01 offset into ArrayOf10Bytes, which
    ''' later serve as per-channel decimal counts. It then reads all registers in blocks of up to
    ''' 100, signs and scales each value, writes Valor and Timestamp through DAO, and finally
    ''' refreshes the grid. Returns True only when that grid refresh succeeds.
    ''' </summary>
    Function FunBln_MonitoringRead() As Boolean

        FunBln_MonitoringRead = False

        Dim intIndex As Integer
        Dim intLoop As Integer
        Dim RecSet As DAO.Recordset
        Dim ValorTemp As Integer
        Dim ValorTempReal As Single



        Dim readingStartAddressHigh As Integer = 0
        Dim numberOfpackets As Integer = 0
        Dim readingStartAddressLow As Integer = 0
        Dim numberOfpacketsinModbusAddress As Integer = 0
        Dim readingCounter As Integer = 0
        Dim intstartmodbusHighPTR As Integer = 0


        Dim ReadModbusAddStartnPTR As Integer = 0
        Dim pointerAddStartn As Integer = 0
        Dim pointerAddCounter As Integer = 0

        Dim startnModbusAddressHigh As Integer = 0
        Dim strtxRxBuffer As String = 0
        Dim df850monitRxBuffer As String = 0
        Dim strModbusAdd As String = ""

        Dim intId As Integer = 0
        Dim intPTRStartAddressDF850Monit As Integer
        Dim strReadModbusAddress As String = ""

        Dim readingStartAddressLength As Integer
        Dim readingStartAddressLengthHigh As Integer

        On Error GoTo labError

        Call Sub_GetIDandNomeEqui(intId, strModbusAdd)

        Dim akaRevision As Integer

        Select Case intId
            Case 1, 6
                akaRevision = 10

            Case 2, 26 'Z300
                akaRevision = 16

            Case 5 '  I-210 10 bit
                akaRevision = 16

            Case 10, 11, 12, 22, 24, 25, 27, 30
                akaRevision = 1

            Case 31
                akaRevision = 5

        End Select

        ' The array is sized by akaRevision, the register count read below, as the cyclic poll
        ' sizes its table. Any ID not listed leaves it at 0, which gives a one-element array and
        ' passes 0 as the register count.
        Dim ArrayOf10Bytes(akaRevision) As Integer

        Dim RxBuffer As String


        RxBuffer = String.Empty

        ' The Offset of the PD01 row is the start address of the first read. Without such a row,
        ' the read starts at address 0.
        strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus] WHERE Mnemonico =  'PD01' " & " ; "

        RecSet = gdbTrab.OpenRecordset(strReadModbusAddress, DAO.RecordsetTypeEnum.dbOpenDynaset)

        intPTRStartAddressDF850Monit = 0

        If RecSet.EOF = False Then

            intPTRStartAddressDF850Monit = CInt(RecSet.Fields("Offset").Value)

        End If

        RecSet.Close()

        Dim respondtotalbyteReceived As Short

        If FunBlnSendGenericCmd03(intPTRStartAddressDF850Monit, akaRevision, RxBuffer) = True Then

            respondtotalbyteReceived = Asc(Mid(RxBuffer, 3, 1)) ' contar total de bytes recebidos
            RxBuffer = Mid(RxBuffer, 4)      '  take out STX ,EQ,and 03 commands

            RxBuffer = Strings.Left(RxBuffer, Len(RxBuffer) - 2)  '  take out ChecKSum -- start from 0 to total - 2, 2 bits of check and end with zero at end of String

            intIndex = 0

            ' Registers are unpacked high byte first into ArrayOf10Bytes from index 1, so element
            ' k holds the k-th register read. For example, 16 registers give a byte count of 32
            ' and fill elements 1 to 16 of the 17-element array. If the read fails, every element
            ' stays 0, which turns off the decimal scaling below.
            For intLoop = 1 To respondtotalbyteReceived Step 2

                ValorTempReal = (Asc(Mid(RxBuffer, intLoop, 1)) * 256 + Asc(Mid(RxBuffer, intLoop + 1, 1)))

                intIndex = intIndex + 1
                ArrayOf10Bytes(intIndex) = ValorTempReal

            Next

        End If

        ' Every case except 3 and 4 counts all rows of the table. Case 4 counts only rows with
        ' Mostrar = -1. Case 3 assigns nothing, so the PD01 query above is reused.
        Select Case intId    '  equipament ID so far  -1 COM  ;  0 monit ; 1  1 Q700MK ; 2 = Z300 / I210

            Case 1, 5, 6   '    I210,Q700

                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "

            Case 2   '    Z300

                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "


            Case 3   '   kt710
            Case 4   '   kt710
                strReadModbusAddress = "SELECT * FROM " & strModbusAdd & "_Modbus" _
                                         & " Where Mostrar = -1" & "; "

            Case 10  '  kt700
                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "

            Case 11  ' blackEagle
                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "
            Case 12, 13, 14, 15 '  xm210
                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "
            Case Else
                strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus]" & " ; "
        End Select


        RecSet = gdbTrab.OpenRecordset(strReadModbusAddress, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If RecSet.EOF = False Then

            ' DAO fills a dynaset's RecordCount only as far as it has moved, so MoveLast is needed
            ' before RecordCount gives the full row count.
            RecSet.MoveFirst()
            RecSet.MoveLast(0)

            numberOfpackets = CInt(RecSet.RecordCount)

        End If

        If numberOfpackets > 0 Then RecSet.MoveFirst() ' resets record pointer

        strtxRxBuffer = vbNullString

        ' Splits the row count N into blocks of 100 with a shorter last block. N = 250 gives 3
        ' blocks, the last of 50. N = 200 gives 2 blocks, with the last set back to 100. N = 0
        ' gives 0 blocks, so no request is sent.
        numberOfpacketsinModbusAddress = numberOfpackets \ 100 + 1

        readingStartAddressLengthHigh = numberOfpackets Mod 100
        ReadModbusAddStartnPTR = 0

        If readingStartAddressLengthHigh = 0 Then
            numberOfpacketsinModbusAddress = numberOfpacketsinModbusAddress - 1
            readingStartAddressLengthHigh = 100
        End If

        ' Block k starts at address (k - 1) * 100, split into high and low bytes: block 3 starts
        ' at 200 (high 0, low 200), block 4 at 300 (high 1, low 44). Every block except the last
        ' asks for 100 registers, and the last asks for the remainder. The count's high byte stays
        ' 0, which is enough because a block never exceeds 100.
        For readingCounter = 1 To numberOfpacketsinModbusAddress

            If readingCounter <= numberOfpacketsinModbusAddress - 1 Then
                readingStartAddressHigh = CInt(((readingCounter - 1) * 100) \ 256)
                readingStartAddressLow = CInt(((readingCounter - 1) * 100) Mod 256)

                ReadModbusAddStartnPTR = 0
                readingStartAddressLength = 100

                strtxRxBuffer = (Chr(gbytID) & Chr(3) & Chr(readingStartAddressHigh) & Chr(readingStartAddressLow) & _
                                Chr(ReadModbusAddStartnPTR) & Chr(readingStartAddressLength))

            Else
                If (numberOfpacketsinModbusAddress = 1 And readingStartAddressLengthHigh <> 0) Then

                    readingStartAddressHigh = CInt(((readingCounter - 1) * 100) \ 256)
                    readingStartAddressLow = CInt(((readingCounter - 1) * 100) Mod 256)

                Else

                    readingStartAddressHigh = CInt(((readingCounter - 1) * 100) \ 256)
                    readingStartAddressLow = CInt(((readingCounter - 1) * 100) Mod 256)
                End If


                ReadModbusAddStartnPTR = 0
                readingStartAddressLength = readingStartAddressLengthHigh  '   total packers to display


                strtxRxBuffer = Chr(gbytID) & Chr(3) & Chr(readingStartAddressHigh) & Chr(readingStartAddressLow) & _
                                   Chr(ReadModbusAddStartnPTR) & Chr(readingStartAddressLength)


            End If

            Dim TemporVal As Single = 0.0
            Dim TxDataLenDF As Short = 0

            ' Expected reply length: two bytes per register plus five for the device ID, function,
            ' byte count and two CRC bytes. For 100 registers this is 205.
            TxDataLenDF = ((ReadModbusAddStartnPTR * 256) + readingStartAddressLength) * 2 + 5

            ' Each block gets up to gbytNumRetrans + 1 attempts. A parsed reply ends the attempts
            ' with Exit For. A short reply, or one whose second byte is neither 3 nor 131, tries
            ' again. Failing the last attempt abandons the whole poll.
            For intLoop = 1 To gbytNumRetrans + 1

                ' A failed send or receive stops cyclic polling at once: tmrCyclic is disabled,
                ' the ONLINE_CYCLIC bit is cleared, and frmMain's tmrOnLineComm is re-enabled
                ' before the message.
                If MCO_FunboolEnvRecDado(intLoop, strtxRxBuffer, df850monitRxBuffer, TxDataLenDF, False, 100) = False Then

                    frmMain.tmrOnLineComm.Enabled = True

                    tmrCyclic.Enabled = False
                    gintOnLineStatus = gintOnLineStatus And Not (ONLINE_CYCLIC)
                    MsgBox(GetStrings(102 + (gintLanguage)), MsgBoxStyle.Critical, GetStrings(103 + (gintLanguage)))

                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    cmdClose.Enabled = True
                    cmdRead.Enabled = True
                    Application.UseWaitCursor = False

                    Exit Function

                End If

                Call MCO_Sub_GeraCRC_TCP_Com(df850monitRxBuffer)

                If Len(df850monitRxBuffer) > 2 Then

                    ' A CRC mismatch abandons the poll without another attempt.
                    If MCO_funbool_ComparaCRC(df850monitRxBuffer) = True Then

                        If Asc(Mid(df850monitRxBuffer, 2, 1)) <> 131 And _
                           Asc(Mid(df850monitRxBuffer, 2, 1)) = 3 Then
                            ' pointerAddStartn is the block's first address and pointerAddCounter
                            ' is the reply's byte count, so the block covers addresses start to
                            ' start + count / 2 - 1. A full block 2 with 200 bytes covers 100 to
                            ' 199. Rows are read in that Offset range in ascending order so that
                            ' they line up with the registers in the reply.
                            pointerAddStartn = ((readingCounter - 1) * 100) ' pointer Start Byte / number of received bytes
                            pointerAddCounter = Asc(Mid(df850monitRxBuffer, 3, 1))          ' pointer counter / number of reading points

                            df850monitRxBuffer = Mid(df850monitRxBuffer, 4, pointerAddCounter)  ' data into string Only withouth Checksum and EQ

                            startnModbusAddressHigh = CInt((pointerAddStartn + pointerAddCounter / 2) - 1) ' top modbus address

                            strReadModbusAddress = "SELECT * FROM [" & strModbusAdd & "_Modbus] WHERE Offset >= " & pointerAddStartn _
                                            & " AND Offset <= " & startnModbusAddressHigh _
                                            & " ORDER BY Offset ASC ;"

                            RecSet = gdbTrab.OpenRecordset(strReadModbusAddress, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            If RecSet.EOF = False Then

                                intIndex = 1

                                Do While RecSet.EOF = False

                                    RecSet.Edit()

                                    If Len(df850monitRxBuffer) > 2 Then

                                        ' Each row consumes the next two reply bytes, high byte
                                        ' first. A value with bit 15 set is made negative: 0xFFFE
                                        ' = 65534 becomes (65536 - 65534) * -1 = -2.
                                        ValorTemp = (Asc(Mid(df850monitRxBuffer, intIndex, 1)) * 256) + Asc(Mid(df850monitRxBuffer, intIndex + 1, 1))

                                        If (ValorTemp And &H8000) <> 0 Then
                                            ValorTempReal = (65536 - ValorTemp) * -1
                                        Else
                                            ValorTempReal = ValorTemp
                                        End If

                                    End If

                                    ' Sessão apara ajustar casa décimal
                                    If intId = 1 Or intId = 5 Or intId = 6 Or intId = 2 Or intId = 26 Or intId = 10 Or intId = 11 Or intId = 12 Or intId = 22 Or _
                                        intId = 24 Or intId = 25 Or intId = 27 Or intId = 30 Or intId = 31 Then


                                        ' For the listed IDs, a row flagged TemPontoDecimal is
                                        ' scaled by the ArrayOf10Bytes entry at its Canal index.
                                        ' Entries 1, 2 and 3 divide by 10, 100 and 1000, and any
                                        ' other entry leaves the value unchanged. For example, a
                                        ' raw 12345 with entry 2 is stored as 123.45. A Canal
                                        ' outside the array bounds raises and ends in labError.
                                        If (RecSet.Fields("TemPontoDecimal").Value) = True Then

                                            Select Case ArrayOf10Bytes(RecSet.Fields("Canal").Value)
                                                Case 0 ' default nao faz nada
                                                Case 1
                                                    ValorTempReal = ValorTempReal / 10
                                                Case 2
                                                    ValorTempReal = ValorTempReal / 100
                                                Case 3
                                                    ValorTempReal = ValorTempReal / 1000
                                                Case Else

                                            End Select

                                        End If

                                    End If

                                    ' The value is stored rounded to three decimals. A TAMB row is
                                    ' then divided by ten again, on top of any decimal scaling.
                                    RecSet.Fields("Valor").Value = Math.Round(ValorTempReal, 3)

                                    intIndex = intIndex + 2

                                    intstartmodbusHighPTR = RecSet.Fields("offset").Value

                                    ' The timestamp is stored as text formatted
                                    ' day/month/two-digit year.
                                    RecSet.Fields("Timestamp").Value = VB6.Format(Date.Now, "d/M/yy hh:mm:ss")
                                    If RecSet.Fields("Mnemonico").Value = "TAMB" Then
                                        RecSet.Fields("Valor").Value = RecSet.Fields("Valor").Value / 10
                                    End If

                                    RecSet.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                                    RecSet.MoveNext()

                                Loop

                            End If

                            RecSet.Close()

                            ' This leaves only the attempt loop; the outer loop goes on to the
                            ' next block.
                            Exit For

                        ElseIf Asc(Mid(df850monitRxBuffer, 2, 1)) = 131 Then

                            ' A reply whose second byte is 131 stops cyclic polling the same way a
                            ' failed send does, and shows the reply's third byte in the message.
                            tmrCyclic.Enabled = False
                            gintOnLineStatus = gintOnLineStatus And Not (ONLINE_CYCLIC)
                            frmMain.tmrOnLineComm.Enabled = True
                            MsgBox(GetStrings(104 + (gintLanguage)) & " " & Asc(Mid(df850monitRxBuffer, 3, 1)) & "", MsgBoxStyle.Information)

                            cmdCyclic.Text = GetStrings(152 + gintLanguage)
                            cmdClose.Enabled = True
                            cmdRead.Enabled = True
                            Application.UseWaitCursor = False
                            Exit Function

                        End If

                    Else

                        ' This path disables tmrCyclic and clears gblnIsCommPolling.IsCommPoll,
                        ' but leaves the ONLINE_CYCLIC bit as it is.
                        tmrCyclic.Enabled = False
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        cmdCyclic.Text = GetStrings(152 + gintLanguage)
                        cmdClose.Enabled = True
                        cmdRead.Enabled = True
                        frmMain.tmrOnLineComm.Enabled = True
                        gblnIsCommPolling.IsCommPoll = False
                        Application.UseWaitCursor = False
                        Exit Function

                    End If

                End If

                ' Reached when this attempt did not end the loop. After the final attempt, the
                ' poll is abandoned and the buttons and cursor are reset.
                If intLoop > gbytNumRetrans Then

                    tmrCyclic.Enabled = False
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    cmdCyclic.Text = GetStrings(152 + gintLanguage)
                    cmdClose.Enabled = True
                    cmdRead.Enabled = True
                    frmMain.tmrOnLineComm.Enabled = True
                    Application.UseWaitCursor = False
                    Exit Function

                End If

            Next

        Next

        ' Polled values reach the grid only through this copy. If the copy fails, the function
        ' returns False without a message.
        If Funbln_AtualizaCamposDataGrid() = False Then
        Else
            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString
            FunBln_MonitoringRead = True

            Application.UseWaitCursor = False
            Exit Function

        End If

        Exit Function
' Any runtime error in the poll lands here. The buttons and timers are reset as on the other
' failure paths, and the status label gets the text cmdCyclic_Click shows when cyclic mode stops.
' MCO_FunBool_AbrirConexao is then called with both arguments False.
labError:
        MsgBox(GetStrings(99 + gintLanguage))
        cmdCyclic.Text = GetStrings(152 + (gintLanguage))
        frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

        cmdClose.Enabled = True
        cmdRead.Enabled = True
        frmMain.tmrOnLineComm.Enabled = True
        Application.UseWaitCursor = False
        Call MCO_FunBool_AbrirConexao(False, False)

    End Function
    ''' <summary>
    ''' Refills the bound table through da and restores the view at fintRow, so
    ''' Sub_InicializaFormMonit must have set up da first. DoEvents lets pending grid events update
    ''' fintRow before it is used. On success the shared transmission counter is incremented and
    ''' shown. Any exception returns False.
    ''' </summary>
    Function FunBlnUpdateGrid() As Boolean

        Try
            FunBlnUpdateGrid = False

            Application.DoEvents()
            If fintRow < 0 Then
                fintRow = 0
            End If

            ' An index at or beyond the row count raises here, and the function returns False.
            DataGridView1.Rows(fintRow).Selected = True


            ' Clearing first keeps Fill from adding the rows a second time.
            table.Clear()
            da.Fill(table)
            DataGridView1.SelectedRows(0).Selected = False

            lblNumOfRegistries.Text = GetStrings(157 + gintLanguage) & " " & DataGridView1.Rows.Count.ToString

            ' While minimised, the row is neither scrolled into view nor made current.
            If Me.WindowState <> FormWindowState.Minimized Then
                DataGridView1.FirstDisplayedScrollingRowIndex = fintRow
                DataGridView1.Rows(fintRow).Selected = True

                DataGridView1.Rows(DataGridView1.Rows(fintRow).Cells(0).RowIndex).Cells(0).Selected = True

                DataGridView1.CurrentCell = DataGridView1.Rows(fintRow).Cells(0)
            End If

            FunBlnUpdateGrid = True
            gtypMonitTxError.intTotalTx = gtypMonitTxError.intTotalTx + 1
            txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            fblnComeFromUpdateGrid = False
        Catch ex As Exception
            FunBlnUpdateGrid = False
        End Try

    End Function
    ''' <summary>
    ''' Toggles cyclic mode, using the button text as the state: the caption from string 152 means
    ''' stopped. Starting requires the ONLINE_CONNECTED bit, sets ONLINE_CYCLIC, switches the
    ''' caption and disables Close and Read. Stopping reverses each of these. Anything else that
    ''' rewrites this caption therefore changes which mode the next click chooses.
    ''' </summary>
    Sub cmdCyclic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyclic.Click

        Dim lngID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(lngID, strNomeEqui)

        If cmdCyclic.Text = (GetStrings(152 + gintLanguage)) Then

            If ((gintOnLineStatus And ONLINE_CONNECTED) = 0) Then
                Exit Sub
            End If

            cmdCyclic.Text = GetStrings(127 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)
            cmdClose.Enabled = False
            cmdRead.Enabled = False

            gintOnLineStatus = (gintOnLineStatus Or ONLINE_CYCLIC)

        Else
            cmdCyclic.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
            cmdClose.Enabled = True
            cmdRead.Enabled = True

            gintOnLineStatus = gintOnLineStatus And Not (ONLINE_CYCLIC)

        End If
    End Sub
    ''' <summary>
    ''' Each tick either stops the timer, once ONLINE_CYCLIC is cleared, or disables frmMain's
    ''' tmrOnLineComm and runs a full poll. The poll's failure paths re-enable tmrOnLineComm.
    ''' </summary>
    Private Sub tmrCyclic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCyclic.Tick


        If ((gintOnLineStatus And ONLINE_CYCLIC) <> ONLINE_CYCLIC) Then
            tmrCyclic.Stop()
            tmrCyclic.Enabled = False
        Else
            frmMain.tmrOnLineComm.Enabled = False

            Dim fblnUpdateDFMonit As Boolean

            fblnUpdateDFMonit = FunBln_MonitoringRead()

        End If


        ' Pending form-show requests are checked after the poll, in this fixed order. Only the
        ' first flag found set is handled per tick: it is cleared, and frmMain.tmrFormShow is
        ' started with an interval from 1 to 17 that differs for each flag. Flags still set wait
        ' for later ticks.
        If (gblnShowFormGrafico = True) Then

            gblnShowFormGrafico = False     '  user asked for it


            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowFormMonitoracao = True) Then

            gblnShowFormMonitoracao = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmConfigDM310 = True) Then

            gblnShowfrmConfigDM310 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmTestComm = True) Then

            gblnShowfrmTestComm = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmMonitoraAlarme = True) Then

            gblnShowfrmMonitoraAlarme = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmPSM750 = True) Then

            gblnShowfrmPSM750 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmConfigXM210 = True) Then

            gblnShowfrmConfigXM210 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmXM210_Dwl_Up = True) Then

            gblnShowfrmXM210_Dwl_Up = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmKM710_Dwl_Up = True) Then

            gblnShowfrmKM710_Dwl_Up = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 9
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmMonitoraAlarmeKM710 = True) Then

            gblnShowfrmMonitoraAlarmeKM710 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmConfigKM710 = True) Then

            gblnShowfrmConfigKM710 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmConfigXM101 = True) Then

            gblnShowfrmConfigXM101 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmXM101_Dwl_Up = True) Then

            gblnShowfrmXM101_Dwl_Up = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmMonitoraAlarmeXM101 = True) Then

            gblnShowfrmMonitoraAlarmeXM101 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmMonitoraAlarmeI200 = True) Then

            gblnShowfrmMonitoraAlarmeI200 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmI200_Dwl_Up = True) Then

            gblnShowfrmI200_Dwl_Up = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        ElseIf (gblnShowfrmConfigI200 = True) Then

            gblnShowfrmConfigI200 = False     '  user asked for it

            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

            Exit Sub

        End If

    End Sub
    Sub sub_Teste()

    End Sub

    ''' <summary>
    ''' Keeps the first selected row as fintRow.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click


        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            fintRow = row.Index
            Exit For
        Next

    End Sub
    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

    End Sub
    ''' <summary>
    ''' Once gblnResize is set, splits the width into sixths. Columns 0 to 3 get one sixth each,
    ''' with column 0 five pixels wider, and column 4 gets three sixths minus 40. A 600-pixel grid
    ''' gives 105, 100, 100, 100 and 260. At least five columns are needed. The columns' Name values
    ''' are replaced from the string table, so lookups by designer names no longer find them
    ''' afterwards.
    ''' </summary>
    Private Sub DataGridView1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize

        Dim intCol1 As Integer

        If gblnResize = True Then

            intCol1 = CInt(DataGridView1.Width / 6)

            DataGridView1.Columns(0).Width = 200
            DataGridView1.Columns(0).Width = intCol1 + 5
            DataGridView1.Columns(0).Name = GetStrings(153 + gintLanguage)

            DataGridView1.Columns(1).Width = intCol1
            DataGridView1.Columns(1).Name = GetStrings(154 + gintLanguage)

            DataGridView1.Columns(2).Width = intCol1
            DataGridView1.Columns(2).Name = "TimeStamp"
            ' Only the timestamp column gets an explicit display format.
            DataGridView1.Columns(2).DefaultCellStyle.Format = "d/M/yy HH:mm:ss"

            DataGridView1.Columns(3).Width = intCol1
            DataGridView1.Columns(3).Name = GetStrings(155 + gintLanguage)

            DataGridView1.Columns(4).Width = (intCol1 * 3) - 40
            DataGridView1.Columns(4).Name = GetStrings(156 + gintLanguage)

            DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Closing ends monitoring. The polling flag and the ONLINE_CYCLIC bit are cleared, frmMain's
    ''' menu and toolbar entries for this form are adjusted through sub_AjustaMenuToolBar, and the
    ''' shared counters are zeroed.
    ''' </summary>
    Private Sub frmmonitoracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        gblnIsCommPolling.IsCommPoll = False
        With frmMain
            .sub_AjustaMenuToolBar(frmMain.mnuMonitoracao, Nothing, True, False, ._tbToolBar_Monitoracao, Nothing, True, False)

            gintOnLineStatus = gintOnLineStatus And Not (ONLINE_CYCLIC)
            gtypMonitTxError.intTotalError = 0
            gtypMonitTxError.intTotalTx = 0
        End With

    End Sub
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

    End Sub
    ''' <summary>
    ''' Takes the current cell's row, then replaces it with the first selected row when there is a
    ''' selection.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp

        If DataGridView1.CurrentCell IsNot Nothing Then fintRow = DataGridView1.CurrentCell.RowIndex

        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            fintRow = row.Index
            Exit For
        Next
    End Sub
    Private Sub frmmonitoracao_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged

    End Sub
    Private Sub frmmonitoracao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub
    ''' <summary>
    ''' Moves fintRow two rows per wheel event, up for a positive Delta. It is not bounded here;
    ''' negative values are clamped only in FunBlnUpdateGrid.
    ''' </summary>
    Private Sub DataGridView1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseWheel

        If (e.Delta > 0) Then
            fintRow = fintRow - 2
        Else
            fintRow = fintRow + 2
        End If

    End Sub
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' On vertical scrolls, NewValue becomes the row restored after the next refill.
        If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then fintRow = e.NewValue
    End Sub
    Private Sub frmmonitoracao_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Exports the equipment's rows to an Excel workbook through a Jet SELECT ... INTO on gdbTrab,
    ''' writing a sheet named "Equipamento: " plus the equipment name. Any failure shows one generic
    ''' message.
    ''' </summary>
    Private Sub cmbExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExportToExcel.Click

        Dim strExportFile As String = ""
        Dim strBackupFile As String = ""
        Dim strDestinationNameBackup As String = ""
        Dim astrFilename As String() = Nothing
        Dim strFileName As String = ""
        Dim strFileNameTemp As String = ""
        Dim blnfileinuse As Boolean = False
        Dim intArrayPoint As Integer = 0

        Dim saveFileDialog As New SaveFileDialog
        Try

            saveFileDialog.InitialDirectory = gstrAppPath & "Working"
            saveFileDialog.Filter = "Excel Files (*.xls)|*.xls"

            saveFileDialog.Title = GetStrings(276 + gintLanguage)

            If saveFileDialog.ShowDialog(Me) = DialogResult.OK Then

                strFileNameTemp = saveFileDialog.FileName
                strExportFile = strFileNameTemp

                ' Dir returns the file's name when the file exists. Comparing it
                ' case-insensitively with the last path segment detects an existing file, which is
                ' deleted so the export writes into a new workbook.
                strBackupFile = Dir(strExportFile, FileAttribute.Normal)
                astrFilename = strFileNameTemp.Split("\"c)
                intArrayPoint = astrFilename.GetUpperBound(0)
                strFileName = astrFilename(intArrayPoint)

                If StrComp(strBackupFile, strFileName, CompareMethod.Text) = 0 Then
                    Kill(strExportFile)
                End If

                Dim strExportSQL As String = ""
                Dim lngID As Integer = 0
                Dim strNomeEqui As String = ""
                Call Sub_GetIDandNomeEqui(lngID, strNomeEqui)

                Dim strSourceTable As String = ""
                strSourceTable = strNomeEqui & "_Modbus"

                ' Uses the same filter split as the grid (Mostrar for ID 4, Pertence otherwise),
                ' but always reads the equipment's own table.
                If lngID = 4 Then

                    strExportSQL = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao INTO [Excel 8.0;Database=" & strExportFile & "].[Equipamento: " & strNomeEqui & "] " & _
                                       "FROM [" & strSourceTable & "] Where Mostrar = -1 ;"
                Else

                    strExportSQL = "SELECT Modbus_End, Offset, [Valor], [Timestamp], Mnemonico, Descricao INTO [Excel 8.0;Database=" & strExportFile & "].[Equipamento: " & strNomeEqui & "] " & _
                                       "FROM [" & strSourceTable & "] Where Pertence = -1 ;"

                End If

                gdbTrab.Execute(strExportSQL)

                MsgBox(GetStrings(277 + gintLanguage) & " " & strFileName & " " & GetStrings(278 + gintLanguage), MsgBoxStyle.Information)

            End If
        Catch ex As Exception
            MsgBox(GetStrings(119 + gintLanguage), MsgBoxStyle.Information)

        End Try
    End Sub
    ''' <summary>
    ''' Zeroes the shared transmission and error counters and shows them. FunBlnUpdateGrid counts
    ''' transmissions up again from zero.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        gtypMonitTxError.intTotalError = 0
        gtypMonitTxError.intTotalTx = 0

        txtErros.Text = gtypMonitTxError.intTotalError
        txtTx.Text = gtypMonitTxError.intTotalTx

    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
    End Sub
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
    End Sub
End Class
