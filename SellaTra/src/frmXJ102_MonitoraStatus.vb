''' <summary>
''' XJ102 status: the 16 alarms (bits 0-15 of MSA1), relay 1 (SR01 bit 0) and the memory/sensor
''' faults (STDIV bits 0/1), read from the model's _Modbus table that the cyclic poll fills; relay 1
''' is forced or reset through LDREL (queued commands 1504/1503).
''' </summary>
Public Class frmXJ102_MonitoraStatus

    Private Sub frmXJ102_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lintIDEquip As Integer = 0
        Dim lstrNomeEquip As String = ""

        Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)
        Me.Text = lstrNomeEquip & " Status"
        ' Shows the values read last, before the next poll refreshes them.
        funblnUpdateStatusALarm()
    End Sub

    ''' <summary>
    ''' The form is made an MDI child of frmMain, and frmMain is shown as well.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Returns False when the read fails or throws, and the lamps then keep their previous state.
    ''' </summary>
    Function funblnUpdateStatusALarm() As Boolean
        Dim lintVlrMSA1 As Integer = 0
        Dim lintVlrSR01 As Integer = 0
        Dim lintVlrSTDIV As Integer = 0

        Try
            If funbln_GetStatusAlarm(lintVlrMSA1, lintVlrSR01, lintVlrSTDIV) Then
                Call AtualizaLeds(lintVlrMSA1, lintVlrSR01, lintVlrSTDIV)
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads MSA1, SR01 and STDIV from "&lt;name&gt;_Modbus". A mnemonic with no row keeps the
    ''' caller's value.
    ''' </summary>
    Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean
        Dim lrstModbus As DAO.Recordset
        Dim lintIDEquipamento As Integer = 0
        Dim lstrNomeEquip As String = ""

        Try
            Sub_GetIDandNomeEqui(lintIDEquipamento, lstrNomeEquip)
            lrstModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & Replace(lstrNomeEquip, "]", "") & "_Modbus] " & _
                      "Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; ", DAO.RecordsetTypeEnum.dbOpenDynaset)
            funbln_GetStatusAlarm = Not lrstModbus.EOF
            Do While Not lrstModbus.EOF
                Select Case lrstModbus.Fields("Mnemonico").Value
                    Case "MSA1"
                        pintVlrMSA1 = lrstModbus.Fields("Valor").Value
                    Case "SR01"
                        pintSR01 = lrstModbus.Fields("Valor").Value
                    Case "STDIV"
                        pintSTDIV = lrstModbus.Fields("Valor").Value
                End Select
                lrstModbus.MoveNext()
            Loop
            lrstModbus.Close()
        Catch ex As Exception
            If lrstModbus IsNot Nothing Then lrstModbus.Close()
            funbln_GetStatusAlarm = False
        End Try
    End Function

    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        Dim intAlarme As Integer

        ' Alarm n lights when bit n-1 of MSA1 is set: MSA1 = 5 lights alarms 1 and 3.
        For intAlarme = 1 To 16
            FunBulbo(fwdgAlarme(intAlarme)).IsActive = ((pintVlrMSA1 >> (intAlarme - 1)) And 1) = 1
        Next
        FunBulbo(VbWidgetRele1).IsActive = (pintSR01 And 1) = 1
        ' In STDIV, bit 0 is the memory fault and bit 1 the sensor fault.
        FunBulbo(VbWidgetStatusMem).IsActive = (pintSTDIV And 1) = 1
        FunBulbo(VbWidgetStatusSensor).IsActive = (pintSTDIV And 2) = 2

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The lamp of a widget: the designer puts one StopLight holding one bulb in each.
    ''' </summary>
    Private Function FunBulbo(ByVal pwdgLampada As GraphicsServer.GSNet.Widgets.VBWidgetWin) As GraphicsServer.GSNet.Widgets.Bulb
        Dim stpLampada As GraphicsServer.GSNet.Widgets.StopLight = pwdgLampada.Widget.DeviceList.Item(0)
        Return stpLampada.BulbList.GetBulb(0)
    End Function

    ''' <summary>
    ''' Queues a Modbus write single register (function 6) of pintValor to the LDREL register. Only
    ''' while online; the click does nothing offline.
    ''' </summary>
    Private Sub Sub_EnviaComandoRele(ByVal pintValor As Integer, ByVal pintCommandIndex As Integer)
        Dim lngVetorSend As Long
        Dim lintIDEquip As Integer = 0
        Dim lstrNomeEquip As String = ""
        Dim lintOffset As Integer
        Dim lrstModbus As DAO.Recordset

        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub

        Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)
        lrstModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & Replace(lstrNomeEquip, "]", "") & "_Modbus] " & _
                              "Where Mnemonico = 'LDREL' ; ", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If lrstModbus.EOF Then
            lrstModbus.Close()
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        lintOffset = lrstModbus.Fields("Offset").Value
        lrstModbus.Close()

        lngVetorSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngVetorSend)
        gAsyncCmmdSend(lngVetorSend).Buffer = Chr(gbytID) & Chr(&H6) & Chr(lintOffset \ 256) & _
            Chr(lintOffset Mod 256) & Chr(pintValor \ 256) & Chr(pintValor Mod 256)
        gAsyncCmmdSend(lngVetorSend).TimeOut = 1000
        gAsyncCmmdSend(lngVetorSend).CommandIndex = pintCommandIndex
    End Sub

    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        ' 0x0004 in LDREL forces relay 1.
        Sub_EnviaComandoRele(&H4, gcstAsyncOLSendCmdXJ102ForceRele1)
    End Sub

    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        ' 0x0001 in LDREL resets relay 1.
        Sub_EnviaComandoRele(&H1, gcstAsyncOLSendCmdXJ102ResetRele1)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
