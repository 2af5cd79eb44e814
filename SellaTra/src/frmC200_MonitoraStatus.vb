' Shows the alarm and relay state of the current equipment as lit or unlit bulb widgets, and
' queues relay commands for it. funblnUpdateStatusALarm reads the MSA1 and SR01 rows of the
' equipment's "_Modbus" table through funbln_GetStatusAlarm, then passes both values to
' AtualizaLeds, which maps their low bits onto four bulbs. The read button switches the
' gcstOLUpdateStatusAlarm bit in the shared gintOnLineStatus flags. The four relay buttons each
' append one entry to the global gAsyncCmmdSend array, holding a Modbus write-single-register
' frame aimed at the R101 register. Every button does its work only while gcstOnlineState is set.
Imports GraphicsServer.GSNet.Widgets
Imports VB = Microsoft.VisualBasic

Imports _
System, _
System.Security.Cryptography, _
System.Text, _
System.Runtime.Serialization.Formatters.Binary, _
System.IO, System.Drawing, System.Windows.Forms

Public Class frmC200_MonitoraStatus
    Private Sub frmC200_MonitoraStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Makes the form a child of frmMain's default instance, then shows that parent so the child
    ''' appears inside it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MdiParent = frmMain

        ' Add any initialization after the InitializeComponent() call.
        frmMain.Show()
    End Sub
    ''' <summary>
    ''' Returns True only when the read found rows and the bulbs were updated. Both values start at
    ''' 0, so a missing MSA1 or SR01 row leaves its bulbs off. Any exception, including one from
    ''' widget access inside AtualizaLeds, is swallowed and returns False.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intVlrMSA1 As Integer = 0
        Dim intVlrSR01 As Integer = 0
        Dim blnRtn As Boolean


        Try
            blnRtn = funbln_GetStatusAlarm(intVlrMSA1, intVlrSR01)
            If blnRtn = True Then
                AtualizaLeds(intVlrMSA1, intVlrSR01)
                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch ex As Exception
            funblnUpdateStatusALarm = False
        End Try

    End Function
    ''' <summary>
    ''' Results come back through the ByRef parameters. A parameter whose mnemonic has no row keeps
    ''' the caller's value. Returns False when neither row exists or the query fails.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer) As Boolean

        Dim qrySQL As String = "", lintIDEqui As Integer = 0
        Dim ldbTable As DAO.Recordset, lstrNomeEqui As String = ""

        Try
            qrySQL = ""
            lintIDEqui = 0
            lstrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            ' The equipment name has "]" stripped so it cannot close the bracketed table name
            ' early; a name of C200 gives the table [C200_Modbus].
            qrySQL = "SELECT * FROM [" & Replace(lstrNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' ; "

            ldbTable = gdbTrab.OpenRecordset(qrySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An empty result is reported as failure, so the caller leaves the bulbs unchanged.
            If (Not ldbTable.EOF) Then

                While (Not ldbTable.EOF)
                    Select Case ldbTable.Fields("Mnemonico").Value
                        Case "MSA1"
                            ' Valor is converted implicitly to Integer; a non-numeric value throws
                            ' and ends in the Catch with False.
                            pintVlrMSA1 = ldbTable.Fields("Valor").Value
                        Case "SR01"
                            pintSR01 = ldbTable.Fields("Valor").Value
                        Case Else
                    End Select
                    ldbTable.MoveNext()
                End While
            Else
                funbln_GetStatusAlarm = False
                ldbTable.Close()
                Exit Function

            End If

            ldbTable.Close()

            funbln_GetStatusAlarm = True
        Catch ex As Exception
            ' ldbTable is still Nothing if OpenRecordset itself threw, hence the check before
            ' closing.
            If ldbTable IsNot Nothing Then ldbTable.Close()
            funbln_GetStatusAlarm = False
        End Try

    End Function
    ''' <summary>
    ''' Bit 0 and bit 1 of MSA1 drive the two alarm bulbs; bit 0 and bit 1 of SR01 drive the two
    ''' relay bulbs. For example, MSA1 = 3 lights both alarm bulbs, and SR01 = 2 leaves relay 1 off
    ''' and lights relay 2. Each widget's first device is taken as a StopLight and its first bulb is
    ''' used.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer)
        Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = ""
        Dim lStopLight As StopLight
        Dim lBulb As Bulb
        Dim lBulb2 As Bulb

        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        ' If the first device is not a StopLight, the cast throws; the exception reaches the
        ' caller's Try.
        lStopLight = VbWidgetAl1C1.Widget.DeviceList.Item(0)
        lBulb = lStopLight.BulbList.GetBulb(0)

        If (pintVlrMSA1 And &H1) = &H1 Then
            lBulb.IsActive = True
        Else
            lBulb.IsActive = False
        End If

        lStopLight = VbWidgetAl2C1.Widget.DeviceList.Item(0)
        lBulb = lStopLight.BulbList.GetBulb(0)

        If (pintVlrMSA1 And &H2) = &H2 Then
            lBulb.IsActive = True
        Else
            lBulb.IsActive = False
        End If

        lStopLight = VbWidgetRele1.Widget.DeviceList.Item(0)
        lBulb = lStopLight.BulbList.GetBulb(0)
        lStopLight = VbWidgetRele2.Widget.DeviceList.Item(0)
        lBulb2 = lStopLight.BulbList.GetBulb(0)

        If (pintSR01 And &H1) = &H1 Then
            lBulb.IsActive = True
        Else
            lBulb.IsActive = False
        End If

        If (pintSR01 And &H2) = &H2 Then
            lBulb2.IsActive = True
        Else
            lBulb2.IsActive = False
        End If
        ' Repaints the form so the new bulb states show at once.
        Refresh()
    End Sub

    ''' <summary>
    ''' The button's caption records the polling state: the caption from string 77 means "not
    ''' polling" and the caption from string 127 means "polling". Both are offset by gintLanguage
    ''' for the current language.
    ''' </summary>
    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        ' The And yields a nonzero Integer when the online bit is set, which converts to True.
        If (gintOnLineStatus And gcstOnlineState) Then
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                ' Sets the update flag and disables Close, so the form cannot be closed while
                ' polling is on.
                gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateStatusAlarm
                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                cmdClose.Enabled = False
            Else
                gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateStatusAlarm
                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                cmdClose.Enabled = True
            End If
        Else
            ' When offline, the flag is always cleared and the button is reset, whatever its
            ' caption shows.
            gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateStatusAlarm
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdClose.Enabled = True
        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Writes value 4 to R101. The reset and force buttons differ only in the value written (1, 2,
    ''' 4 or 8) and in the CommandIndex.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngCMDQueueStruIndex As Long = 0
        Dim lngQrySQL As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            ' Reserves a new slot at the end of the queue before the lookup; on a lookup failure
            ' the array is shrunk back to its old size.
            lngCMDQueueStruIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex)

            Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = "", qrySQL As String = "", ldbTable As DAO.Recordset

            qrySQL = ""
            lintIDEqui = 0
            lstrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            ' Only the Offset column of the R101 row is needed; it gives the register address to
            ' write.
            qrySQL = "SELECT * FROM [" & Replace(lstrNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'R101' ; "

            ldbTable = gdbTrab.OpenRecordset(qrySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim lintOffSet As Integer = 0
            If Not ldbTable.EOF Then
                lintOffSet = ldbTable!Offset
            Else
                ' Message box style 48 shows the exclamation icon.
                MsgBox(GetStrings(233 + gintLanguage), 48) 'Nao pode ler informacao do equipamento, deixara de funcinar
                ldbTable.Close()
                ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex - 1)
                Exit Sub
            End If

            ldbTable.Close()

            ' Frame layout: unit id, function 6 (write single register), address high byte,
            ' address low byte, then the value as two bytes (0, 4). An offset of 300 gives the
            ' address bytes 1 and 44, since 300 \ 256 = 1 and 300 Mod 256 = 44.
            lngQrySQL = Chr(gbytID) + Chr(&H6) + Chr((lintOffSet) \ 256) + Chr((lintOffSet) Mod 256) + Chr(&H0) + Chr(&H4)

            gAsyncCmmdSend(lngCMDQueueStruIndex).Buffer = lngQrySQL
            gAsyncCmmdSend(lngCMDQueueStruIndex).TimeOut = 1000
            ' CommandIndex marks which command this queued entry carries.
            gAsyncCmmdSend(lngCMDQueueStruIndex).CommandIndex = gcstAsyncOLSendCmdForceRele1

        End If

    End Sub

    ''' <summary>
    ''' Same steps as the force handler, writing value 1 to the R101 register.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngCMDQueueStruIndex As Long = 0
        Dim lngQrySQL As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngCMDQueueStruIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex)

            Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = "", qrySQL As String = "", ldbTable As DAO.Recordset

            qrySQL = ""
            lintIDEqui = 0
            lstrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            qrySQL = "SELECT * FROM [" & Replace(lstrNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'R101' ; "

            ldbTable = gdbTrab.OpenRecordset(qrySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim lintOffSet As Integer = 0
            If Not ldbTable.EOF Then
                lintOffSet = ldbTable!Offset
            Else
                MsgBox(GetStrings(233 + gintLanguage), 48) 'Nao pode ler informacao do equipamento, deixara de funcinar
                ldbTable.Close()
                ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex - 1)
                Exit Sub
            End If

            ldbTable.Close()

            lngQrySQL = Chr(gbytID) + Chr(&H6) + Chr((lintOffSet) \ 256) + Chr((lintOffSet) Mod 256) + Chr(&H0) + Chr(&H1)

            gAsyncCmmdSend(lngCMDQueueStruIndex).Buffer = lngQrySQL
            gAsyncCmmdSend(lngCMDQueueStruIndex).TimeOut = 1000
            gAsyncCmmdSend(lngCMDQueueStruIndex).CommandIndex = gcstAsyncOLSendCmdC200ResetRele1

        End If

    End Sub

    ''' <summary>
    ''' Same steps as the force handler, writing value 2 to the R101 register.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim lngCMDQueueStruIndex As Long = 0
        Dim lngQrySQL As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngCMDQueueStruIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex)

            Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = "", qrySQL As String = "", ldbTable As DAO.Recordset

            qrySQL = ""
            lintIDEqui = 0
            lstrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            qrySQL = "SELECT * FROM [" & Replace(lstrNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'R101' ; "

            ldbTable = gdbTrab.OpenRecordset(qrySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim lintOffSet As Integer = 0
            If Not ldbTable.EOF Then
                lintOffSet = ldbTable!Offset
            Else
                MsgBox(GetStrings(233 + gintLanguage), 48) 'Nao pode ler informacao do equipamento, deixara de funcinar
                ldbTable.Close()
                ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex - 1)
                Exit Sub
            End If

            ldbTable.Close()

            lngQrySQL = Chr(gbytID) + Chr(&H6) + Chr((lintOffSet) \ 256) + Chr((lintOffSet) Mod 256) + Chr(&H0) + Chr(&H2)

            gAsyncCmmdSend(lngCMDQueueStruIndex).Buffer = lngQrySQL
            gAsyncCmmdSend(lngCMDQueueStruIndex).TimeOut = 1000
            gAsyncCmmdSend(lngCMDQueueStruIndex).CommandIndex = gcstAsyncOLSendCmdC200ResetRele2

        End If

    End Sub

    ''' <summary>
    ''' Same steps as the force handler, writing value 8 to the R101 register.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngCMDQueueStruIndex As Long = 0
        Dim lngQrySQL As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngCMDQueueStruIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex)

            Dim lintIDEqui As Integer = 0, lstrNomeEqui As String = "", qrySQL As String = "", ldbTable As DAO.Recordset

            qrySQL = ""
            lintIDEqui = 0
            lstrNomeEqui = ""

            Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

            qrySQL = "SELECT * FROM [" & Replace(lstrNomeEqui, "]", "") & "_Modbus] Where Mnemonico = 'R101' ; "

            ldbTable = gdbTrab.OpenRecordset(qrySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            Dim lintOffSet As Integer = 0
            If Not ldbTable.EOF Then
                lintOffSet = ldbTable!Offset
            Else
                MsgBox(GetStrings(233 + gintLanguage), 48) 'Nao pode ler informacao do equipamento, deixara de funcinar
                ldbTable.Close()
                ReDim Preserve gAsyncCmmdSend(lngCMDQueueStruIndex - 1)
                Exit Sub
            End If

            ldbTable.Close()

            lngQrySQL = Chr(gbytID) + Chr(&H6) + Chr((lintOffSet) \ 256) + Chr((lintOffSet) Mod 256) + Chr(&H0) + Chr(&H8)

            gAsyncCmmdSend(lngCMDQueueStruIndex).Buffer = lngQrySQL
            gAsyncCmmdSend(lngCMDQueueStruIndex).TimeOut = 1000
            gAsyncCmmdSend(lngCMDQueueStruIndex).CommandIndex = gcstAsyncOLSendCmdForceRele2

        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
