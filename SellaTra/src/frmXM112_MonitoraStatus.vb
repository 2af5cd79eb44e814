''' <summary>
''' Shows the alarm, relay and internal fault state of the current equipment as stop-light bulbs,
''' and queues commands that force or reset its first relay. Status comes from a table in gdbTrab
''' named after the equipment with a _Modbus suffix. funblnUpdateStatusALarm reads the MSA1, SR01
''' and STDIV values through funbln_GetStatusAlarm and hands them to AtualizaLeds, which lights each
''' bulb from single bits. The relay buttons look up the LDREL offset in the same table, build a
''' six-byte buffer and append it to the shared gAsyncCmmdSend array, but only while the online flag
''' is set. Each routine gets the equipment name afresh from Sub_GetIDandNomeEqui.
''' </summary>
Public Class frmXM112_MonitoraStatus

    Private Sub frmXM112_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lintIDEquip As Integer = 0
        Dim lstrNomeEquip As String = ""

        Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)

        ' The equipment ID is fetched but only the name is used, so a name "A" gives the caption
        ' "A Status".
        Me.Text = lstrNomeEquip & " Status"
    End Sub

    ''' <summary>
    ''' Makes this form a child of frmMain and shows frmMain, so the MDI parent exists before this
    ''' form itself is shown.
    ''' </summary>
    Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Returns True only when the status rows were found and the bulbs were redrawn. On a failed
    ''' lookup or any exception, the bulbs keep their previous state and False is returned.
    ''' </summary>
    Function funblnUpdateStatusALarm() As Boolean
        'carrega valor das flags de alarme( global e canal 1 e 2)
        'ex: alarme global 0001 -> msa1 e bit 1 requant
        'ex canal 2 ativado      -> msa1 e bit 2 ativado requant
        'Equipamentos possui status rele 01,,rele sinaleira, exception event,statusinternal

        'SR01 0 -> desligado =1 ligado
        Dim lintVlrMSA1 As Integer = 0
        Dim lintVlrSR01 As Integer = 0
        Dim lintVlrSTDIV As Integer = 0

        Try
            ' The three values start at 0, so a mnemonic missing from the table leaves its bulbs
            ' off.
            If funbln_GetStatusAlarm(lintVlrMSA1, lintVlrSR01, lintVlrSTDIV) = True Then
                Call AtualizaLeds(lintVlrMSA1, lintVlrSR01, lintVlrSTDIV)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the three ByRef values from the Valor field of the rows whose Mnemonico is MSA1, SR01
    ''' or STDIV. It returns False only when none of these rows exist. If a single mnemonic is
    ''' missing, that argument keeps the caller's value. If a mnemonic appears twice, the later row
    ''' wins.
    ''' </summary>
    Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean
        Dim lstrSQL As String
        Dim lrstModbus As DAO.Recordset
        Dim lintIDEquipamento As Integer
        Dim lstrNomeEquip As String

        Try
            lstrSQL = ""
            lintIDEquipamento = 0
            lstrNomeEquip = ""
            Sub_GetIDandNomeEqui(lintIDEquipamento, lstrNomeEquip)

            ' Any ] in the name is removed so it cannot end the bracketed table name early. For
            ' example, a name "X" gives the table [X_Modbus].
            lstrSQL = "SELECT * FROM [" & Replace(lstrNomeEquip, "]", "") & "_Modbus] " & _
                      "Where Mnemonico = 'MSA1' or Mnemonico = 'SR01'" & _
                      " or Mnemonico = 'STDIV' ; "

            lrstModbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If lrstModbus.EOF = False Then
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

            Else
                lrstModbus.Close()
                Return False
            End If

            lrstModbus.Close()
            funbln_GetStatusAlarm = True
        Catch ex As Exception
            ' Closes the recordset here too when the exception came after it was opened.
            If lrstModbus IsNot Nothing Then lrstModbus.Close()
            funbln_GetStatusAlarm = False
        End Try


    End Function

    ''' <summary>
    ''' Each bulb follows one bit. Bit 0 of MSA1 drives the alarm bulb, bit 0 of SR01 the relay
    ''' bulb, and bits 0 and 1 of STDIV the memory and sensor bulbs. For example, STDIV = 2 lights
    ''' only the sensor bulb, while 3 lights both. Each widget is read through its first device and
    ''' that device's first bulb.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        Dim stpAlarm1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim stpRele1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim stpMem As GraphicsServer.GSNet.Widgets.StopLight
        Dim stpStatusSensor As GraphicsServer.GSNet.Widgets.StopLight
        Dim lbulAlarm1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim lbulRele1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim lbulMem As GraphicsServer.GSNet.Widgets.Bulb
        Dim lbulSensor As GraphicsServer.GSNet.Widgets.Bulb

        Dim pintIDEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        'MSASR0044
        'falha interna memoria
        'falha  interna sensor

        Sub_GetIDandNomeEqui(pintIDEquip, pstrNomeEquip)

        stpAlarm1 = VbWidgetAl1C1.Widget.DeviceList.Item(0)
        lbulAlarm1 = stpAlarm1.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 1) = 1 Then
            lbulAlarm1.IsActive = True
        Else
            lbulAlarm1.IsActive = False
        End If


        stpRele1 = VbWidgetRele1.Widget.DeviceList.Item(0)
        lbulRele1 = stpRele1.BulbList.GetBulb(0)
        If (pintSR01 And 1) = 1 Then
            lbulRele1.IsActive = True
        Else
            lbulRele1.IsActive = False
        End If

        stpMem = VbWidgetStatusMem.Widget.DeviceList.Item(0)
        lbulMem = stpMem.BulbList.GetBulb(0)
        stpStatusSensor = VbWidgetStatusSensor.Widget.DeviceList.Item(0)
        lbulSensor = stpStatusSensor.BulbList.GetBulb(0)

        If (pintSTDIV And 1) = 1 Then
            lbulMem.IsActive = True
        Else
            lbulMem.IsActive = False
        End If
        If (pintSTDIV And 2) = 2 Then
            lbulSensor.IsActive = True
        Else
            lbulSensor.IsActive = False
        End If

        ' Repaints the form so the new bulb states appear at once.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Appends one command to the shared gAsyncCmmdSend array only when the online flag bit is set;
    ''' otherwise the click does nothing. The slot is added before the LDREL lookup, so the branch
    ''' for a missing row shrinks the array back by one before warning the user.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim lngVetorSend As Long
        Dim lstrBufferSend As String
        lngVetorSend = 0
        lstrBufferSend = ""

        ' The bitwise And is nonzero only when gintOnLineStatus has the gcstOnlineState bit set.
        If (gintOnLineStatus And gcstOnlineState) Then
            lngVetorSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngVetorSend)
            'SD00SR0003
            'LDREL
            Dim lintIDEquip As Integer = 0
            Dim lstrNomeEquip As String = ""
            Dim lstrSQL As String = ""
            Dim lintOffset As Integer
            Dim lrstModbus As DAO.Recordset


            Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)

            lstrSQL = "SELECT * FROM [" & Replace(lstrNomeEquip, "]", "") & "_Modbus] " & _
                                  "Where Mnemonico = 'LDREL' ; "

            lrstModbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            lintOffset = 0
            If lrstModbus.EOF = False Then
                lintOffset = lrstModbus.Fields("Offset").Value
            Else
                lrstModbus.Close()
                ReDim Preserve gAsyncCmmdSend(lngVetorSend - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lrstModbus.Close()

            ' Builds six bytes: the device ID, &H6, the offset split into high and low bytes, then
            ' a two-byte value of 4. For example, offset 300 gives the bytes 1 and 44, since 300 \
            ' 256 = 1 and 300 Mod 256 = 44.
            lstrBufferSend = Chr(gbytID) & Chr(&H6) & Chr(lintOffset \ 256) & _
                Chr(lintOffset Mod 256) & Chr(&H0) & Chr(&H4)
            gAsyncCmmdSend(lngVetorSend).Buffer = lstrBufferSend
            gAsyncCmmdSend(lngVetorSend).TimeOut = 1000
            'FEOW
            gAsyncCmmdSend(lngVetorSend).CommandIndex = gcstAsyncOLSendCmdXM112ForceRele1
        End If
    End Sub

    ''' <summary>
    ''' Matches the force handler, except that the buffer's last byte is 1 instead of 4 and the
    ''' command index is the reset one.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim lngVetorSend As Long
        Dim lstrBufferSend As String
        lngVetorSend = 0
        lstrBufferSend = ""

        If (gintOnLineStatus And gcstOnlineState) Then
            lngVetorSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngVetorSend)
            'SD00SR0003
            'LDREL
            Dim lintIDEquip As Integer = 0
            Dim lstrNomeEquip As String = ""
            Dim lstrSQL As String = ""
            Dim lintOffset As Integer
            Dim lrstModbus As DAO.Recordset


            Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)

            lstrSQL = "SELECT * FROM [" & Replace(lstrNomeEquip, "]", "") & "_Modbus] " & _
                                  "Where Mnemonico = 'LDREL' ; "

            lrstModbus = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            lintOffset = 0
            If lrstModbus.EOF = False Then
                lintOffset = lrstModbus.Fields("Offset").Value
            Else
                lrstModbus.Close()
                ReDim Preserve gAsyncCmmdSend(lngVetorSend - 1)
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            lrstModbus.Close()

            lstrBufferSend = Chr(gbytID) & Chr(&H6) & Chr(lintOffset \ 256) & _
                Chr(lintOffset Mod 256) & Chr(&H0) & Chr(&H1)
            gAsyncCmmdSend(lngVetorSend).Buffer = lstrBufferSend
            gAsyncCmmdSend(lngVetorSend).TimeOut = 1000
            'FEOW
            gAsyncCmmdSend(lngVetorSend).CommandIndex = gcstAsyncOLSendCmdXM112ResetRele1
        End If
    End Sub

    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'SD00SR0013 enviar
    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'SE00SR0023 enviar
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
