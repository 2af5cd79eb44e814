' Shows the alarm and relay state of the current equipment as lamps and lets the operator queue
' relay commands for it. funblnUpdateStatusALarm reads the MSA1 and SR01 values through
' funbln_GetStatusAlarm, then hands them to AtualizaLeds, which lights each bulb from one bit.
' cmdLeitura turns the gcstOLUpdateStatusAlarm flag in the shared gintOnLineStatus on or off. The
' four relay buttons each look up the R101 offset, build a six-byte frame with function code 6 and
' append it to the shared gAsyncCmmdSend array.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General

Public Class frmI200_MonitoraStatus

#Region "Implementação do Form"
    Private Sub frmI200_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load



    End Sub

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain, so the parent window is visible
    ''' whenever this form is created.
    ''' </summary>
    Public Sub New()

        '' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when the read finds at least one row and the lamps are updated; an
    ''' exception from either step, such as a missing widget device, yields False instead of
    ''' propagating.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intVlrMSA1 As Integer
        Dim intVlrSR01 As Integer
        Dim intStatusData As Integer

        ' Both values start at zero, so a register with no row in the table reads as all bits
        ' clear and its lamps are switched off.
        intVlrMSA1 = 0
        intVlrSR01 = 0
        intStatusData = 0

        Try
            'Leitura dos status do registro MSA1
            If (funbln_GetStatusAlarm(intVlrMSA1, intStatusData)) Then
                ' intStatusData holds the SR01 value here, filled through the second ByRef
                ' argument.
                AtualizaLeds(intVlrMSA1, intStatusData)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try


    End Function


    ''' <summary>
    ''' Fills the two ByRef arguments from the equipment's Modbus table and returns False when
    ''' neither mnemonic has a row, leaving both arguments untouched.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer) As Boolean
        Dim pintID As Integer
        Dim prec As DAO.Recordset = Nothing
        Dim pstrSQL, pstrEquipID As String

        Try
            pstrSQL = ""
            pintID = 0
            pstrEquipID = ""
            Sub_GetIDandNomeEqui(pintID, pstrEquipID)

            ' The table name comes from the equipment name, so each equipment has its own table of
            ' Modbus registers.
            pstrSQL = "SELECT * FROM [" & pstrEquipID & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' ; "
            prec = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            '' Se tiver acha o relacionamento e prossegue 
            If (prec.EOF = False) Then
                While prec.EOF = False
                    ' Rows are matched by mnemonic, not by order; if a mnemonic appears twice, the
                    ' last row read wins.
                    Select Case prec.Fields("Mnemonico").Value
                        Case "MSA1"
                            pintVlrMSA1 = prec.Fields("Valor").Value
                        Case "SR01"
                            pintSR01 = prec.Fields("Valor").Value
                    End Select
                    prec.MoveNext()
                End While
            Else
                '' Se não tiver termina com erro
                prec.Close()
                ' The recordset is closed on this early exit as well, so no path leaves it open.
                Return False
            End If
            prec.Close()
            Return True
        Catch ex As Exception
            If prec IsNot Nothing Then prec.Close()
            ' After an exception, either argument may already hold a value even though the
            ' function reports failure.
            funbln_GetStatusAlarm = False
        End Try
    End Function

    ''' <summary>
    ''' Maps single bits to lamps. MSA1 bit 0 drives VbWidgetAl1C1 and bit 1 drives VbWidgetAl2C1.
    ''' SR01 bit 0 drives VbWidgetRele1 and bit 1 drives VbWidgetRele2. For example, MSA1 = 3 and
    ''' SR01 = 2 light both alarm lamps, leave Rele1 dark and light Rele2. Higher bits are ignored.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer)
        Dim grpCh1Stop As GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele1Stop As GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele3Stop As GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele2Stop As GraphicsServer.GSNet.Widgets.StopLight
        Dim GrpCh1Bulb0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim GrpCh1Rele1Bulb0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim GrpCh1Rele3Bulb0 As GraphicsServer.GSNet.Widgets.Bulb
        Dim GrpCh1Rele2Bulb0 As GraphicsServer.GSNet.Widgets.Bulb

        Dim intEquiID As Integer
        Dim strNomeEqui As String

        intEquiID = 0
        strNomeEqui = ""
        Sub_GetIDandNomeEqui(intEquiID, strNomeEqui)

        ' Each widget is assumed to hold at least one device with at least one bulb; if it does
        ' not, the indexing throws and the caller returns False.
        grpCh1Stop = VbWidgetAl1C1.Widget.DeviceList.Item(0)
        GrpCh1Bulb0 = grpCh1Stop.BulbList.GetBulb(0)
        If (pintVlrMSA1 And &H1) = &H1 Then
            GrpCh1Bulb0.IsActive = True
        Else
            GrpCh1Bulb0.IsActive = False
        End If

        grpCh1Rele3Stop = VbWidgetAl2C1.Widget.DeviceList.Item(0)
        GrpCh1Rele3Bulb0 = grpCh1Rele3Stop.BulbList.GetBulb(0)
        If (pintVlrMSA1 And &H2) = &H2 Then
            GrpCh1Rele3Bulb0.IsActive = True
        Else
            GrpCh1Rele3Bulb0.IsActive = False
        End If

        grpCh1Rele1Stop = VbWidgetRele1.Widget.DeviceList.Item(0)
        GrpCh1Rele1Bulb0 = grpCh1Rele1Stop.BulbList.GetBulb(0)

        grpCh1Rele2Stop = VbWidgetRele2.Widget.DeviceList.Item(0)
        GrpCh1Rele2Bulb0 = grpCh1Rele2Stop.BulbList.GetBulb(0)
        If (pintSR01 And &H1) = &H1 Then
            GrpCh1Rele1Bulb0.IsActive = True
        Else
            GrpCh1Rele1Bulb0.IsActive = False
        End If

        If (pintSR01 And &H2) = &H2 Then
            GrpCh1Rele2Bulb0.IsActive = True
        Else
            GrpCh1Rele2Bulb0.IsActive = False
        End If
        ' Repaints at once so the new bulb states show without waiting for the next paint.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The button text doubles as the state: if it shows string 77 for the current language,
    ''' polling is off and a click turns it on. Otherwise the click turns polling off.
    ''' </summary>
    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        Dim pintID As Integer
        Dim pstrEquipID As String

        pintID = 0
        pstrEquipID = ""
        Sub_GetIDandNomeEqui(pintID, pstrEquipID)
        ' Testa se está off-line
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                gintOnLineStatus = (gintOnLineStatus Or gcstOLUpdateStatusAlarm)
                cmdLeitura.Text = GetStrings(127 + gintLanguage)
                ' Close stays disabled while polling is on, so the form cannot be closed with the
                ' flag still set.
                cmdClose.Enabled = False
            Else
                gintOnLineStatus = (gintOnLineStatus And Not gcstOLUpdateStatusAlarm)
                cmdLeitura.Text = GetStrings(77 + gintLanguage)
                cmdClose.Enabled = True
            End If
        Else
            ' The same reset as the "turn off" branch, so an offline click always leaves the form
            ' in its idle state.
            gintOnLineStatus = (gintOnLineStatus And Not gcstOLUpdateStatusAlarm)
            cmdLeitura.Text = GetStrings(77 + gintLanguage)
            cmdClose.Enabled = True
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Does nothing unless the online bit is set; the nonzero result of the And is converted to
    ''' True.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngIndex As Long
        Dim strBuffer As String

        lngIndex = 0
        strBuffer = ""

        If gintOnLineStatus And gcstOnlineState Then
            ' The array grows by one slot before the lookup. If R101 is missing, the slot is
            ' removed again by shrinking the array to its old upper bound.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim pintID As Integer
            Dim pstrEquipID, pstrSQL As String
            Dim pintAddress As Integer
            Dim prec As DAO.Recordset
            pintID = 0
            pstrEquipID = ""
            pstrSQL = ""
            Sub_GetIDandNomeEqui(pintID, pstrEquipID)
            ' All four relay buttons write to the same R101 register and differ only in the value
            ' word and the command index.
            pstrSQL = "SELECT * FROM [" & pstrEquipID & "_Modbus] Where Mnemonico = 'R101' ; "
            prec = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            pintAddress = 0

            If prec.EOF = False Then
                pintAddress = prec.Fields("Offset").Value
            Else
                prec.Close()
                ReDim Preserve gAsyncCmmdSend(lngIndex - 1)
                ' String 233 for the current language warns that the register is not defined for
                ' this equipment; nothing is queued.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Return
            End If
            prec.Close()

            ' The frame is the device ID, function code 6 (write single register), address high
            ' and low bytes, then value 0x0004. Example: offset 300 gives address bytes 1 and 44
            ' (300 \ 256 = 1, 300 Mod 256 = 44).
            strBuffer = Chr(gbytID) & Chr(6) & Chr(pintAddress \ 256) & Chr(pintAddress Mod 256) & Chr(0) & Chr(4)

            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            ' CommandIndex tags the queued frame so the entry can be told apart from the other
            ' relay commands in gAsyncCmmdSend.
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdForceRele1
        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdForceRele1_Click, but the value word written to R101 is 0x0001.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngIndex As Long
        Dim strBuffer As String

        lngIndex = 0
        strBuffer = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim pintID As Integer
            Dim pstrEquipID, pstrSQL As String
            Dim pintAddress As Integer
            Dim prec As DAO.Recordset
            pintID = 0
            pstrEquipID = ""
            pstrSQL = ""
            Sub_GetIDandNomeEqui(pintID, pstrEquipID)
            pstrSQL = "SELECT * FROM [" & pstrEquipID & "_Modbus] Where Mnemonico = 'R101' ; "
            prec = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            pintAddress = 0

            If prec.EOF = False Then
                pintAddress = prec.Fields("Offset").Value
            Else
                prec.Close()
                ReDim Preserve gAsyncCmmdSend(lngIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Return
            End If
            prec.Close()

            ' The only difference from the force command is the low value byte, 1 instead of 4.
            strBuffer = Chr(gbytID) & Chr(6) & Chr(pintAddress \ 256) & Chr(pintAddress Mod 256) & Chr(0) & Chr(1)

            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdI200ResetRele1

        End If

    End Sub

    ''' <summary>
    ''' Same flow as cmdForceRele1_Click, but the value word written to R101 is 0x0002.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim lngIndex As Long
        Dim strBuffer As String

        lngIndex = 0
        strBuffer = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim pintID As Integer
            Dim pstrEquipID, pstrSQL As String
            Dim pintAddress As Integer
            Dim prec As DAO.Recordset
            pintID = 0
            pstrEquipID = ""
            pstrSQL = ""
            Sub_GetIDandNomeEqui(pintID, pstrEquipID)
            pstrSQL = "SELECT * FROM [" & pstrEquipID & "_Modbus] Where Mnemonico = 'R101' ; "
            prec = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            pintAddress = 0

            If prec.EOF = False Then
                pintAddress = prec.Fields("Offset").Value
            Else
                prec.Close()
                ReDim Preserve gAsyncCmmdSend(lngIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Return
            End If
            prec.Close()

            ' The low value byte is 2, so the four buttons write 4, 1, 2 and 8 to the same
            ' register.
            strBuffer = Chr(gbytID) & Chr(6) & Chr(pintAddress \ 256) & Chr(pintAddress Mod 256) & Chr(0) & Chr(2)

            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdI200ResetRele2

        End If
    End Sub

    ''' <summary>
    ''' Same flow as cmdForceRele1_Click, but the value word written to R101 is 0x0008.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim lngIndex As Long
        Dim strBuffer As String

        lngIndex = 0
        strBuffer = ""

        If gintOnLineStatus And gcstOnlineState Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            Dim pintID As Integer
            Dim pstrEquipID, pstrSQL As String
            Dim pintAddress As Integer
            Dim prec As DAO.Recordset
            pintID = 0
            pstrEquipID = ""
            pstrSQL = ""
            Sub_GetIDandNomeEqui(pintID, pstrEquipID)
            pstrSQL = "SELECT * FROM [" & pstrEquipID & "_Modbus] Where Mnemonico = 'R101' ; "
            prec = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            pintAddress = 0

            If prec.EOF = False Then
                pintAddress = prec.Fields("Offset").Value
            Else
                prec.Close()
                ReDim Preserve gAsyncCmmdSend(lngIndex - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Return
            End If
            prec.Close()

            ' The value word here is 0x0008; the rest of the frame matches the other relay
            ' buttons.
            strBuffer = Chr(gbytID) & Chr(6) & Chr(pintAddress \ 256) & Chr(pintAddress Mod 256) & Chr(0) & Chr(8)

            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = gcstAsyncOLSendCmdForceRele2

        End If

    End Sub

    ''' <summary>
    ''' Closes the form directly; the button can only be clicked while polling is off, because
    ''' cmdLeitura_Click disables it otherwise.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click


        Me.Close()
    End Sub
End Class
