''' <summary>
''' Shows the alarm, relay, sensor and digital-input status of the equipment chosen through
''' Sub_GetIDandNomeEqui as lit or unlit bulbs, and lets the user force or reset two relays. A
''' refresh goes through funblnUpdateStatusALarm. It calls funbln_GetStatusAlarm to read the MSA1,
''' SR01 and STDIV values from that equipment's "_Modbus" table in gdbTrab, then AtualizaLeds to map
''' single bits of them onto the widgets. Each relay button works only while gintOnLineStatus has
''' the gcstOnlineState bit. It looks up the LDREL offset in the same table and appends a command
''' frame to the global gAsyncCmmdSend array; nothing in this class transmits it. When built, the
''' form makes itself an MDI child of frmMain.
''' </summary>
Public Class frmI210_MonitoraStatus

    Private Sub frmI210_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
#Region "Inicialização etc"
    ''' <summary>
    ''' Attaches the form to frmMain as an MDI child right after the designer has created the
    ''' controls, and shows frmMain so the child has a visible parent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        'Set parent MDI form
        Me.MdiParent = frmMain

        frmMain.Show()

    End Sub

#End Region

    ''' <summary>
    ''' Redraws the bulbs from the current table values and returns True. It returns False when no
    ''' matching row exists or when reading or drawing fails; on a read failure the bulbs keep their
    ''' previous state.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        'atualiza o LEDs de alarme
        Dim lintVlrMSA1 As Integer = 0
        Dim lintVlrMSA2 As Integer = 0
        Dim lintSR01 As Integer = 0
        Dim lintSTDIV As Integer = 0
        Try
            If funbln_GetStatusAlarm(lintVlrMSA1, lintSR01, lintSTDIV) Then
                AtualizaLeds(lintVlrMSA1, lintSR01, lintSTDIV)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Exceptions thrown inside AtualizaLeds also land here, so a widget error can leave
            ' some bulbs updated and others not.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the three ByRef values from the rows whose Mnemonico is MSA1, SR01 or STDIV, and
    ''' returns True if at least one such row exists. A value whose row is absent keeps whatever the
    ''' caller passed in; if a mnemonic appears twice, the last row read wins. Returns False when no
    ''' row matches or on any error.
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer, ByRef pintSTDIV As Integer) As Boolean

        'Obtem os valores da memória do registrador para atualização do form
        Dim strSQL As String         'Comando SQL
        Dim rsDados As DAO.Recordset = Nothing 'Recodset com os dados
        Dim intID As Integer         'Id do equipamento
        Dim strNomeEqui As String    'Nome do equipamento
        Try

            ' The query reads a table named after the equipment, so equipment X is read from
            ' [X_Modbus]; the brackets let the name contain spaces.
            strSQL = ""
            intID = 0
            strNomeEqui = ""

            'Pega ID e o Nome do equipamento presente no ConfigComBox
            Sub_GetIDandNomeEqui(intID, strNomeEqui)


            'Monta comando SQL para obter os valores atuais a partir do nome do equipamento
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus]" & " Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' or Mnemonico = 'STDIV' ; "

            'Abre tabela e verifica se conseguiu...
            rsDados = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' EOF right after opening means the WHERE clause matched nothing; this is treated as
            ' failure so the caller does not redraw the bulbs from all-zero values.
            If Not (rsDados.EOF) Then

                Do Until rsDados.EOF
                    ' CInt throws on a Null or non-numeric Valor, which ends in the Catch and
                    ' makes the whole read return False.
                    Select Case rsDados.Fields("Mnemonico").Value
                        Case "MSA1"
                            pintVlrMSA1 = CInt(rsDados.Fields("Valor").Value)
                        Case "SR01"
                            pintSR01 = CInt(rsDados.Fields("Valor").Value)
                        Case "STDIV"
                            pintSTDIV = CInt(rsDados.Fields("Valor").Value)
                    End Select
                    ' MoveNext is what lets the loop reach EOF; without it the loop never ends.
                    rsDados.MoveNext()
                Loop

            Else
                'Não conseguiu abrir tabela
                rsDados.Close()
                funbln_GetStatusAlarm = False
                Exit Function
            End If

            'fecha tabela
            rsDados.Close()

            Return True
        Catch ex As Exception
            ' rsDados is still Nothing if Sub_GetIDandNomeEqui or OpenRecordset threw, hence the
            ' check before closing.
            If rsDados IsNot Nothing Then rsDados.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Each bulb mirrors one bit of one value: a set bit turns it on and a clear bit turns it off.
    ''' MSA1 values 1 and 2 drive the two alarm bulbs, and SR01 values 1 and 2 drive the two relay
    ''' bulbs. STDIV values 2, 4, 16 and 32 drive the memory-status, sensor-status and two
    ''' digital-input bulbs. Example: STDIV = 22 (16+4+2) lights memory status, sensor status and
    ''' input 1, and leaves input 2 off.
    ''' </summary>
    Private Sub AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer, ByVal pintSTDIV As Integer)
        'Atualiza as leds 

        Dim intID As Integer         'Id do equipamento
        Dim strNomeEqui As String    'Nome do equipamento

        Dim StopLight As GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb As GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLightStatus As GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbStatus As GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLightHistorico As GraphicsServer.GSNet.Widgets.StopLight
        Dim BulbHistorico As GraphicsServer.GSNet.Widgets.Bulb

        Dim StopLightRele1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulbrele1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLightRele2 As GraphicsServer.GSNet.Widgets.StopLight
        Dim bulbrele2 As GraphicsServer.GSNet.Widgets.Bulb

        intID = 0
        strNomeEqui = ""

        'Pega ID e o Nome do equipamento presente no ConfigComBox
        Sub_GetIDandNomeEqui(intID, strNomeEqui)

#Region "Status Alarme 1 e 2"
        'Status Alarme 1
        StopLight = CType(VbWidgetAl1C1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        ' Each widget holds a StopLight as its first device, and only that StopLight's first bulb
        ' is used.
        Bulb = StopLight.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 1) = 1 Then
            Bulb.IsActive = True
        Else
            Bulb.IsActive = False
        End If


        StopLight = CType(VbWidgetAl2C1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Bulb = StopLight.BulbList.GetBulb(0)
        If (pintVlrMSA1 And 2) = 2 Then
            Bulb.IsActive = True
        Else
            Bulb.IsActive = False
        End If
#End Region

#Region "Alarmes do Rele"
        StopLight = CType(VbWidgetRele1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        Bulb = StopLight.BulbList.GetBulb(0)

        ' BulbStatus holds the second relay bulb here and is reassigned to the sensor-status bulb
        ' further down, so the SR01 test that sets it must run before that reassignment.
        StopLight = CType(VbWidgetRele2.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        BulbStatus = StopLight.BulbList.GetBulb(0)

        If (pintSR01 And 1) = 1 Then
            Bulb.IsActive = True
        Else
            Bulb.IsActive = False
        End If

        If (pintSR01 And 2) = 2 Then
            BulbStatus.IsActive = True
        Else
            BulbStatus.IsActive = False
        End If
#End Region

#Region "Status Burn Out"
        ' Despite the variable names, BulbHistorico is the bulb of VbWidgetStatusMem and
        ' BulbStatus becomes the bulb of VbWidgetStatusSensor; both are set from STDIV below.
        StopLightStatus = CType(VbWidgetStatusMem.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        BulbHistorico = StopLightStatus.BulbList.GetBulb(0)

        StopLightHistorico = CType(VbWidgetStatusSensor.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        BulbStatus = StopLightHistorico.BulbList.GetBulb(0)
#End Region

#Region "Entrada Digitais"
        StopLightRele1 = CType(VbWidgetEntradaDigital1.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        bulbrele1 = StopLightRele1.BulbList.GetBulb(0)

        StopLightRele2 = CType(VbWidgetEntradaDigital2.Widget.DeviceList.Item(0), GraphicsServer.GSNet.Widgets.StopLight)
        bulbrele2 = StopLightRele2.BulbList.GetBulb(0)


        ' STDIV values 1 and 8 drive no bulb on this form.
        If (pintSTDIV And 2) = 2 Then
            BulbHistorico.IsActive = True
        Else
            BulbHistorico.IsActive = False
        End If

        If (pintSTDIV And 4) = 4 Then
            BulbStatus.IsActive = True
        Else
            BulbStatus.IsActive = False
        End If

        If (pintSTDIV And 16) = 16 Then
            bulbrele1.IsActive = True
        Else
            bulbrele1.IsActive = False
        End If

        If (pintSTDIV And 32) = 32 Then
            bulbrele2.IsActive = True
        Else
            bulbrele2.IsActive = False
        End If
#End Region

        ' Refresh repaints the form so the changed bulbs show at once rather than at the next
        ' paint.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Builds a frame from gbytID, the byte 6, the LDREL offset as high and low bytes, a zero byte
    ''' and the value 4. It stores the frame in a new last slot of gAsyncCmmdSend with a 1000
    ''' timeout and the force-relay-1 command index. Nothing happens if the online bit is clear.
    ''' </summary>
    Private Sub cmdForceRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele1.Click
        Dim intIndex As Long = 0
        Dim strCodeCommand As String = ""
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            ' The slot is reserved before the lookup, so the failure branch below must shrink the
            ' array by one to restore its previous size.
            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(intIndex))

            Dim intIDAux As Integer = 0
            Dim strNomeEquiAux As String = ""

            'Pega ID e o Nome do equipamento presente no ConfigComBox
            Sub_GetIDandNomeEqui(intIDAux, strNomeEquiAux)
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquiAux & "_Modbus]" & " Where Mnemonico = 'LDREL' ; "
            'Abre tabela e verifica se conseguiu...
            Dim rsDadosAux As DAO.Recordset
            rsDadosAux = gdbTrab.OpenRecordset(strSQLAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffset1 As Integer = 0
            ' If the table has no LDREL row, a message is shown and the new slot is removed
            ' again.
            If Not (rsDadosAux.EOF) Then
                intOffset1 = CInt(rsDadosAux.Fields("Offset").Value)
            Else
                'Não conseguiu abrir tabela
                rsDadosAux.Close()
                ReDim Preserve gAsyncCmmdSend(CInt(intIndex) - 1)
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'fecha tabela
            rsDadosAux.Close()

            ' The offset is split into a high byte (\ 256) and a low byte (Mod 256); for example,
            ' offset 300 gives Chr(1) followed by Chr(44).
            strCodeCommand = Chr(gbytID) & Chr(6) & Chr(intOffset1 \ 256) & Chr(intOffset1 Mod 256) & vbNullChar & Chr(4)

            'Pega comando selecionado
            gAsyncCmmdSend(CInt(intIndex)).Buffer = strCodeCommand

            ' All four relay buttons use the same 1000 timeout; only the last frame byte and
            ' CommandIndex differ.
            gAsyncCmmdSend(CInt(intIndex)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intIndex)).CommandIndex = gcstAsyncOLSendCmdForceRele1

        End If
    End Sub


    ''' <summary>
    ''' Same steps as cmdForceRele1_Click, except that the final byte is 1 and the command index is
    ''' gcstAsyncOLSendCmdI210ResetRele1.
    ''' </summary>
    Private Sub cmdResetRele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele1.Click
        Dim intIndex As Long = 0
        Dim strCodeCommand As String = ""
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(intIndex))

            Dim intIDAux As Integer = 0
            Dim strNomeEquiAux As String = ""

            'Pega ID e o Nome do equipamento presente no ConfigComBox
            Sub_GetIDandNomeEqui(intIDAux, strNomeEquiAux)
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquiAux & "_Modbus]" & " Where Mnemonico = 'LDREL' ; "
            'Abre tabela e verifica se conseguiu...
            Dim rsDadosAux As DAO.Recordset
            rsDadosAux = gdbTrab.OpenRecordset(strSQLAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffset1 As Integer = 0
            If Not (rsDadosAux.EOF) Then
                intOffset1 = CInt(rsDadosAux.Fields("Offset").Value)
            Else
                'Não conseguiu abrir tabela
                rsDadosAux.Close()
                ReDim Preserve gAsyncCmmdSend(CInt(intIndex) - 1)
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'fecha tabela
            rsDadosAux.Close()

            ' The last byte chooses the action on the shared LDREL register: 4 and 8 are sent by
            ' the force buttons for relays 1 and 2, and 1 and 2 by the matching reset buttons.
            strCodeCommand = Chr(gbytID) & Chr(6) & Chr(intOffset1 \ 256) & Chr(intOffset1 Mod 256) & vbNullChar & Chr(1)

            'Pega comando selecionado
            gAsyncCmmdSend(CInt(intIndex)).Buffer = strCodeCommand

            gAsyncCmmdSend(CInt(intIndex)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intIndex)).CommandIndex = gcstAsyncOLSendCmdI210ResetRele1

        End If
    End Sub

    ''' <summary>
    ''' Same steps as cmdForceRele1_Click, except that the final byte is 2 and the command index is
    ''' gcstAsyncOLSendCmdI210ResetRele2.
    ''' </summary>
    Private Sub cmdResetRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele2.Click
        Dim intIndex As Long = 0
        Dim strCodeCommand As String = ""
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(intIndex))

            Dim intIDAux As Integer = 0
            Dim strNomeEquiAux As String = ""

            'Pega ID e o Nome do equipamento presente no ConfigComBox
            Sub_GetIDandNomeEqui(intIDAux, strNomeEquiAux)
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquiAux & "_Modbus]" & " Where Mnemonico = 'LDREL' ; "
            'Abre tabela e verifica se conseguiu...
            Dim rsDadosAux As DAO.Recordset
            rsDadosAux = gdbTrab.OpenRecordset(strSQLAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffset1 As Integer = 0
            If Not (rsDadosAux.EOF) Then
                intOffset1 = CInt(rsDadosAux.Fields("Offset").Value)
            Else
                'Não conseguiu abrir tabela
                rsDadosAux.Close()
                ReDim Preserve gAsyncCmmdSend(CInt(intIndex) - 1)
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'fecha tabela
            rsDadosAux.Close()

            strCodeCommand = Chr(gbytID) & Chr(6) & Chr(intOffset1 \ 256) & Chr(intOffset1 Mod 256) & vbNullChar & Chr(2)

            'Pega comando selecionado
            gAsyncCmmdSend(CInt(intIndex)).Buffer = strCodeCommand

            gAsyncCmmdSend(CInt(intIndex)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intIndex)).CommandIndex = gcstAsyncOLSendCmdI210ResetRele2

        End If
    End Sub

    ''' <summary>
    ''' Same steps as cmdForceRele1_Click, except that the final byte is 8 and the command index is
    ''' gcstAsyncOLSendCmdForceRele2.
    ''' </summary>
    Private Sub cmdForceRele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForceRele2.Click
        Dim intIndex As Long = 0
        Dim strCodeCommand As String = ""
        If (gintOnLineStatus And gcstOnlineState) <> 0 Then

            intIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(intIndex))

            Dim intIDAux As Integer = 0
            Dim strNomeEquiAux As String = ""

            'Pega ID e o Nome do equipamento presente no ConfigComBox
            Sub_GetIDandNomeEqui(intIDAux, strNomeEquiAux)
            Dim strSQLAux As String = ""
            strSQLAux = "SELECT * FROM [" & strNomeEquiAux & "_Modbus]" & " Where Mnemonico = 'LDREL' ; "
            'Abre tabela e verifica se conseguiu...
            Dim rsDadosAux As DAO.Recordset
            rsDadosAux = gdbTrab.OpenRecordset(strSQLAux, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim intOffset1 As Integer = 0
            If Not (rsDadosAux.EOF) Then
                intOffset1 = CInt(rsDadosAux.Fields("Offset").Value)
            Else
                'Não conseguiu abrir tabela
                rsDadosAux.Close()
                ' If the array held a single slot at bound 0 before the click, intIndex is 1 and
                ' this shrinks it back to bound 0, discarding only the slot just added.
                ReDim Preserve gAsyncCmmdSend(CInt(intIndex) - 1)
                MsgBox(GetStrings(gintLanguage + 233), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'fecha tabela
            rsDadosAux.Close()

            strCodeCommand = Chr(gbytID) & Chr(6) & Chr(intOffset1 \ 256) & Chr(intOffset1 Mod 256) & vbNullChar & Chr(8)

            'Pega comando selecionado
            gAsyncCmmdSend(CInt(intIndex)).Buffer = strCodeCommand

            gAsyncCmmdSend(CInt(intIndex)).TimeOut = 1000
            gAsyncCmmdSend(CInt(intIndex)).CommandIndex = gcstAsyncOLSendCmdForceRele2


        End If
    End Sub

    ''' <summary>
    ''' Closes only this child form; frmMain, its MDI parent, stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
