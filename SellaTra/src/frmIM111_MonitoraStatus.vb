Public Class frmIM111_MonitoraStatus

    Private Sub frmIM111_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' MdiParent requires frmMain to be an MDI container, or Windows Forms throws.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Assign MDI Parent Form
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Returns False if the read fails or throws. The LEDs are then left as they were.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean

        Dim pintVlrMSA1 As Integer = 0
        Dim pintPrevVlrMSA1 As Integer = 0
        Dim pintSR01 As Integer = 0
        Dim pintSTDIV As Integer = 0


        Try

            'Obtem o valor de MSA1, SR01 e STDIV
            If (funbln_GetStatusAlarm(pintVlrMSA1, pintSR01, pintSTDIV) = True) Then

                'Acerta mudança de estado dos Leds Alarme 1, Alarme 2, Rele 1 e Rele 2 
                Call AtualizaLeds(pintVlrMSA1, pintSR01, pintSTDIV)
                ' Any status row that was not found is passed as 0, so its LEDs show inactive.
                funblnUpdateStatusALarm = True
            Else
                funblnUpdateStatusALarm = False
            End If

        Catch ex As Exception

            funblnUpdateStatusALarm = False

        End Try

    End Function


    ''' <summary>
    ''' Reads MSA1, SR01 and STDIV from the device's "_Modbus" table into the ByRef arguments. A
    ''' mnemonic with no row leaves its argument unchanged.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, _
                                         ByRef pintSR01 As Integer, _
                                         ByRef pintSTDIV As Integer) As Boolean

        Dim rst As DAO.Recordset = Nothing
        Dim strSqlstring As String
        Dim pintId As Int32
        Dim pstrNomeEqui As String

        Try

            'Inicializa funções
            strSqlstring = ""

            'Obtem o ID e Nome da placa
            pintId = 0
            pstrNomeEqui = ""
            ' Only the equipment name is used here. It picks the "<name>_Modbus" table that holds
            ' this device's registers.
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

            'Monta StringSql de acesso ao Banco Access
            strSqlstring = "SELECT * " & _
                           "FROM [" & Replace(pstrNomeEqui, "]", "") & "_Modbus] " & _
                           "Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; "

            ' The "]" is stripped from the name so it cannot close the bracketed table name early.
            rst = gdbTrab.OpenRecordset(strSqlstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not (rst.EOF) Then


                ' If a mnemonic appears more than once, the last row read sets the value.
                While Not rst.EOF

                    'Obtem o Mnemonico e o ValorN2 da variável
                    Select Case rst.Fields("Mnemonico").Value


                        Case Is = "MSA1"

                            pintVlrMSA1 = rst.Fields("Valor").Value
                            Exit Select

                        Case Is = "SR01"

                            pintSR01 = rst.Fields("Valor").Value
                            Exit Select

                        Case Is = "STDIV"

                            pintSTDIV = rst.Fields("Valor").Value
                            Exit Select


                    End Select

                    'Próximo registro
                    rst.MoveNext()


                End While

            Else

                funbln_GetStatusAlarm = False
                rst.Close()
                Exit Function
            End If
            rst.Close()

            'Inicializa a função com valor OK
            funbln_GetStatusAlarm = True


        Catch ex As Exception

            Sub_FechaRecordset(rst)
            funbln_GetStatusAlarm = False

        End Try
    End Function


    ''' <summary>
    ''' Each flag is one bit of a status word. For example, MSA1 = 3 lights both alarms, and STDIV =
    ''' 6 lights both burn-out LEDs.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, _
                             ByVal pintSR01 As Integer, _
                             ByVal pintSTDIV As Integer)

        Dim LedAla1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim LedAla2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim LedRele1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim LedRele2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim LedBOHigh As GraphicsServer.GSNet.Widgets.Bulb
        Dim LedBOLow As GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLightAla1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLightAla2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLightRele1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLightRele2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLightBOHigh As GraphicsServer.GSNet.Widgets.StopLight
        Dim StopLightBOLow As GraphicsServer.GSNet.Widgets.StopLight
        Dim pintId As Int32
        Dim pstrNomeEqui As String

        'Obtem o ID e Nome da placa
        pintId = 0
        pstrNomeEqui = ""
        Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

        ' Index 0 works because the designer puts exactly one StopLight, with one bulb, into each
        ' widget.
        StopLightAla1 = VbWidgetAl1C1.Widget.DeviceList(0)
        LedAla1 = StopLightAla1.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 1) = 1 Then
            LedAla1.IsActive = True
        Else
            LedAla1.IsActive = False
        End If

        StopLightAla2 = VbWidgetAl2C1.Widget.DeviceList(0)
        LedAla2 = StopLightAla2.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 2) = 2 Then
            LedAla2.IsActive = True
        Else
            LedAla2.IsActive = False
        End If

        StopLightRele1 = VbWidgetRele1.Widget.DeviceList(0)
        LedRele1 = StopLightRele1.BulbList.GetBulb(0)

        StopLightRele2 = VbWidgetRele2.Widget.DeviceList(0)
        LedRele2 = StopLightRele2.BulbList.GetBulb(0)

        If (pintSR01 And 1) = 1 Then
            LedRele1.IsActive = True
        Else
            LedRele1.IsActive = False
        End If

        If (pintSR01 And 2) = 2 Then
            LedRele2.IsActive = True
        Else
            LedRele2.IsActive = False
        End If


        'Status Burn Out
        StopLightBOLow = VbWidgetBurnOutLow.Widget.DeviceList(0)
        LedBOLow = StopLightBOLow.BulbList.GetBulb(0)

        StopLightBOHigh = VbWidgetBurnOutHigh.Widget.DeviceList(0)
        LedBOHigh = StopLightBOHigh.BulbList.GetBulb(0)

        ' STDIV bit 0 (value 1) is not shown. Bit 1 drives Burn Out Low and bit 2 drives Burn Out
        ' High.
        If (pintSTDIV And 2) = 2 Then
            LedBOLow.IsActive = True
        Else
            LedBOLow.IsActive = False
        End If

        If (pintSTDIV And 4) = 4 Then
            LedBOHigh.IsActive = True
        Else
            LedBOHigh.IsActive = False
        End If

        ' Repaints now so the new bulb states show without waiting for the next paint.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Button3 and Button8 share this handler, so every "Force Rele 1" button queues the same
    ''' command.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click, Button3.Click, Button8.Click

        'Força Rele1
        Dim pCountFila As Long = 0
        Dim pstrcomando As String = ""

        ' Only bit 0 of the online status is tested. When offline, the click does nothing.
        If (gintOnLineStatus And gcstOnlineState) Then

            'Prepara leitura para colocar um comando na fila VT->IOC
            pCountFila = UBound(gAsyncCmmdSend) + 1
            ' Grows the global queue by one slot at the end. The slot is filled below once the
            ' offset is found, and dropped again when it is missing.
            ReDim Preserve gAsyncCmmdSend(pCountFila)

            'Compoe o comando Modbus RTU
            Dim pintId As Int32
            Dim pstrNomeEqui As String

            'Obtem o ID e Nome da placa
            pintId = 0
            pstrNomeEqui = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

            'Obtem offset do RTU FORCE RELE1
            Dim rst As DAO.Recordset
            Dim strSqlstring As String
            Dim intOffset As Int32

            'Monta StringSql de acesso ao Banco Access
            strSqlstring = "SELECT * " & _
                           "FROM [" & Replace(pstrNomeEqui, "]", "") & "_Modbus] " & _
                           "Where Mnemonico = 'LDREL' ; "


            rst = gdbTrab.OpenRecordset(strSqlstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If Not (rst.EOF) Then

                intOffset = rst.Fields("Offset").Value

            Else

                ' The message index is shifted by the language number to pick the translated text.
                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)

                rst.Close()
                ReDim Preserve gAsyncCmmdSend(pCountFila - 1)
                Exit Sub

            End If
            ' The frame is: slave ID, function 06 (write single register), register offset high
            ' and low byte, then value high byte 0 and low byte. An offset of 300 gives 01 and 2C.
            ' All four relay actions write the same LDREL register, and only the low value byte
            ' differs: 4 forces Rele 1, 8 forces Rele 2, 1 resets Rele 1, 2 resets Rele 2.
            rst.Close()

            'Enviar comando Modbus RTU Funcao 06 para acionar Rele1 ( LDREL )
            pstrcomando = Chr(gbytID) & Chr(&H6) & Chr(intOffset \ &H100) & Chr(intOffset Mod &H100) & vbNullChar & Chr(&H4)
            'Colocar na fila para IOC o comando RTU
            gAsyncCmmdSend(pCountFila).Buffer = pstrcomando
            gAsyncCmmdSend(pCountFila).TimeOut = 1000
            ' The command index values differ for each of the four relay actions. Keep each one
            ' paired with its value byte.
            gAsyncCmmdSend(pCountFila).CommandIndex = gcstAsyncOLSendCmdForceRele1

        End If

    End Sub

    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click, Button4.Click, Button9.Click
        'Reset Rele1
        Dim pCountFila As Long = 0
        Dim pstrcomando As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            'Prepara leitura para colocar um comando na fila VT->IOC
            pCountFila = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(pCountFila)

            'Compoe o comando Modbus RTU
            Dim pintId As Int32
            Dim pstrNomeEqui As String

            'Obtem o ID e Nome da placa
            pintId = 0
            pstrNomeEqui = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

            'Obtem offset do RTU RESET RELE1
            Dim rst As DAO.Recordset
            Dim strSqlstring As String
            Dim intOffset As Int32

            'Monta StringSql de acesso ao Banco Access
            strSqlstring = "SELECT * " & _
                           "FROM [" & Replace(pstrNomeEqui, "]", "") & "_Modbus] " & _
                           "Where Mnemonico = 'LDREL' ; "


            rst = gdbTrab.OpenRecordset(strSqlstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If Not (rst.EOF) Then

                intOffset = rst.Fields("Offset").Value

            Else

                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)

                rst.Close()
                ReDim Preserve gAsyncCmmdSend(pCountFila - 1)
                Exit Sub

            End If
            ' Same frame as the force command, with value byte 1 to reset Rele 1.
            rst.Close()

            'Enviar comando Modbus RTU Funcao 06 para zerar  Rele1 ( LDREL ) = 1
            pstrcomando = Chr(gbytID) & Chr(&H6) & Chr(intOffset \ &H100) & Chr(intOffset Mod &H100) & vbNullChar & Chr(&H1)
            'Colocar na fila para IOC o comando RTU
            gAsyncCmmdSend(pCountFila).Buffer = pstrcomando
            gAsyncCmmdSend(pCountFila).TimeOut = 1000
            gAsyncCmmdSend(pCountFila).CommandIndex = gcstAsyncOLSendCmdIM111ResetRele1

        End If
    End Sub

    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click, Button10.Click, Button5.Click
        'Reset Rele2
        Dim pCountFila As Long = 0
        Dim pstrcomando As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            'Prepara leitura para colocar um comando na fila VT->IOC
            pCountFila = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(pCountFila)

            'Compoe o comando Modbus RTU
            Dim pintId As Int32
            Dim pstrNomeEqui As String

            'Obtem o ID e Nome da placa
            pintId = 0
            pstrNomeEqui = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

            'Obtem offset do RTU RESET RELE2
            Dim rst As DAO.Recordset
            Dim strSqlstring As String
            Dim intOffset As Int32

            'Monta StringSql de acesso ao Banco Access
            strSqlstring = "SELECT * " & _
                           "FROM [" & Replace(pstrNomeEqui, "]", "") & "_Modbus] " & _
                           "Where Mnemonico = 'LDREL' ; "


            rst = gdbTrab.OpenRecordset(strSqlstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If Not (rst.EOF) Then

                intOffset = rst.Fields("Offset").Value

            Else

                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)

                rst.Close()
                ReDim Preserve gAsyncCmmdSend(pCountFila - 1)
                Exit Sub

            End If
            ' Same frame, with value byte 2 to reset Rele 2.
            rst.Close()

            'Enviar comando Modbus RTU Funcao 06 para zerar  Rele2 ( LDREL ) = 2
            pstrcomando = Chr(gbytID) & Chr(&H6) & Chr(intOffset \ &H100) & Chr(intOffset Mod &H100) & vbNullChar & Chr(&H2)
            'Colocar na fila para IOC o comando RTU
            gAsyncCmmdSend(pCountFila).Buffer = pstrcomando
            gAsyncCmmdSend(pCountFila).TimeOut = 1000
            gAsyncCmmdSend(pCountFila).CommandIndex = gcstAsyncOLSendCmdIM111ResetRele2

        End If

    End Sub

    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click, Button7.Click, Button2.Click

        'Força Rele2
        Dim pCountFila As Long = 0
        Dim pstrcomando As String = ""

        If (gintOnLineStatus And gcstOnlineState) Then

            'Prepara leitura para colocar um comando na fila VT->IOC
            pCountFila = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(pCountFila)

            'Compoe o comando Modbus RTU
            Dim pintId As Int32
            Dim pstrNomeEqui As String

            'Obtem o ID e Nome da placa
            pintId = 0
            pstrNomeEqui = ""
            Call Mod_Comm.Sub_GetIDandNomeEqui(pintId, pstrNomeEqui)

            'Obtem offset do RTU FORCE RELE2
            Dim rst As DAO.Recordset
            Dim strSqlstring As String
            Dim intOffset As Int32

            'Monta StringSql de acesso ao Banco Access
            strSqlstring = "SELECT * " & _
                           "FROM [" & Replace(pstrNomeEqui, "]", "") & "_Modbus] " & _
                           "Where Mnemonico = 'LDREL' ; "


            rst = gdbTrab.OpenRecordset(strSqlstring, DAO.RecordsetTypeEnum.dbOpenDynaset)

            intOffset = 0
            If Not (rst.EOF) Then

                intOffset = rst.Fields("Offset").Value

            Else

                MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)

                rst.Close()
                ReDim Preserve gAsyncCmmdSend(pCountFila - 1)
                Exit Sub

            End If
            ' Same frame, with value byte 8 to force Rele 2.
            rst.Close()

            'Enviar comando Modbus RTU Funcao 06 para acionar Rele2 ( LDREL )
            pstrcomando = Chr(gbytID) & Chr(&H6) & Chr(intOffset \ &H100) & Chr(intOffset Mod &H100) & vbNullChar & Chr(&H8)
            'Colocar na fila para IOC o comando RTU
            gAsyncCmmdSend(pCountFila).Buffer = pstrcomando
            gAsyncCmmdSend(pCountFila).TimeOut = 1000
            gAsyncCmmdSend(pCountFila).CommandIndex = gcstAsyncOLSendCmdForceRele2

        End If

    End Sub

    ''' <summary>
    ''' Button1 and Button6 are also "Fechar" buttons, so all three close the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click, Button1.Click, Button6.Click
        Me.Close()
    End Sub
End Class
