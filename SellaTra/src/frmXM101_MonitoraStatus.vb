''' <summary>
''' Shows the alarm and relay state of an XM101 device and sends relay set/reset commands to it. The
''' read button turns a status-update bit in the shared gintOnLineStatus flags on or off.
''' funblnXM101_UpdateStatusALarm reads the MSA1 and SR01 values from the device's Modbus table in
''' Trab.mdb through funbln_XM101GetStatusAlarm, then passes them to XM101_AtualizaLeds, which sets
''' the bulbs and labels. The set and reset buttons append a write frame to the shared
''' gAsyncCmmdSend array, using the global device ID gbytID and the register offset looked up for
''' "R101".
''' </summary>
Public Class frmXM101_MonitoraStatus

    Private Sub frmXM101_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = SellaTra.frmMain
        ' Showing the MDI parent makes sure this child has a visible container to open inside.
        frmMain.Show()

        ' The status labels stay blank until the first successful update fills them.
        lblSetReset.Text = ""
        lblStatusAlarme1.Text = ""
        lblStatusAlarme2.Text = ""
    End Sub

    Private Sub cmdLeitura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeitura.Click
        Dim lngID As Integer = 0
        Dim strArquivo As String = ""

        Call Sub_GetIDandNomeEqui(lngID, strArquivo)

        ' The bitwise And is non-zero only while the online bit is set, so when the device is
        ' offline the polling flag is always cleared.
        If gintOnLineStatus And gcstOnlineState Then
            ' The button caption itself records the toggle state: the localized text at index 77
            ' plus the language offset means polling is off, and index 127 means it is on.
            If cmdLeitura.Text = GetStrings(77 + gintLanguage) Then
                gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateStatusAlarm
                cmdLeitura.Text = GetStrings(127 + gintLanguage)

                ' Closing is blocked while the status-update flag is set, so the form cannot close
                ' with polling still requested.
                cmdClose.Enabled = False
            Else
                gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateStatusAlarm
                cmdLeitura.Text = GetStrings(77 + gintLanguage)

                cmdClose.Enabled = True
            End If
        Else
            gintOnLineStatus = gintOnLineStatus And Not gcstOLUpdateStatusAlarm
            cmdLeitura.Text = GetStrings(77 + gintLanguage)

            cmdClose.Enabled = True
        End If
        Me.Refresh()

    End Sub

    Public Function funbln_XM101GetStatusAlarm(ByRef pintVlrMSA1 As Integer, ByRef pintSR01 As Integer) As Boolean
        Dim cnDB As OleDb.OleDbConnection = Nothing
        Dim cmdDB As OleDb.OleDbCommand = Nothing
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Dim OldConnState As ConnectionState
        Dim File As String
        Dim lngID As Integer
        Dim Existe As Boolean
        Dim strSQLSelect As String

        Try

            cnDB = New OleDb.OleDbConnection
            cmdDB = New OleDb.OleDbCommand

            ' Each call opens its own Jet connection to Trab.mdb in gstrAppPathDB and closes it
            ' before returning.
            cnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            OldConnState = cnDB.State
            If cnDB.State = ConnectionState.Closed Then cnDB.Open()
            cmdDB.Connection = cnDB

            '__________________________________________
            '
            '    Verifica se o arquivo já existe.
            '__________________________________________
            lngID = 0
            File = ""
            Call Sub_GetIDandNomeEqui(lngID, File)

            ' The table name is the equipment name plus "_Modbus". Any "]" is removed so the name
            ' cannot end the bracketed identifier early.
            strSQLSelect = "SELECT * FROM [" & Replace(File, "]", "") & "_Modbus] Where Mnemonico = 'MSA1' or Mnemonico = 'SR01' ; "
            cmdDB.CommandText = strSQLSelect

            myReader = cmdDB.ExecuteReader

            Existe = False

            ' Each matching row writes its Valor into the ByRef argument for its mnemonic. If only
            ' one of the two rows exists, the other argument keeps the value the caller passed in.
            While myReader.Read

                Existe = True

                Select Case myReader("Mnemonico").ToString
                    Case "MSA1"
                        ' Valor is converted implicitly to Integer. A null value throws, and the
                        ' Catch turns that into a False result.
                        pintVlrMSA1 = myReader("Valor")
                    Case "SR01"
                        pintSR01 = myReader("Valor")
                End Select


            End While

            myReader.Close()

            ' The result is True only if at least one MSA1 or SR01 row was read. For example, rows
            ' MSA1=3 and SR01=1 give True, with the arguments set to 3 and 1.
            If Not Existe Then
                funbln_XM101GetStatusAlarm = False
            Else
                funbln_XM101GetStatusAlarm = True
            End If

            cnDB.Close()
            cmdDB.Dispose()

        Catch ex As Exception
            ' Any failure (missing file, missing table, bad value) returns False and leaves the
            ' arguments as they were at that point.
            funbln_XM101GetStatusAlarm = False
        Finally
            ' The Finally block closes the resources again, which also covers an exception thrown
            ' before the normal close.
            If myReader IsNot Nothing Then myReader.Close()
            If cnDB IsNot Nothing Then cnDB.Close()
            If cmdDB IsNot Nothing Then cmdDB.Dispose()
        End Try

    End Function

    Public Function funblnXM101_UpdateStatusALarm() As Boolean
        Dim pintVlrRE01 As Integer = 0
        Dim pintVlrSR01 As Integer = 0
        Dim pintSR01 As Integer = 0


        '_______________________________________________1
        'Verifica qual é o último status do relé (se está e SET ou RESET) e qual o valor do alarme (se está ativo ou não)
        '--------------------------------------------------------------------------------------------------------------------
        If funbln_XM101GetStatusAlarm(pintVlrRE01, pintSR01) Then

            ' The first argument receives the MSA1 alarm value. The LEDs change only when the read
            ' succeeded; on False the display is left as it was.
            Call XM101_AtualizaLeds(pintVlrRE01, pintSR01)
            Return True
        Else
            funblnXM101_UpdateStatusALarm = False
        End If



    End Function

    Private Sub XM101_AtualizaLeds(ByVal pintVlrMSA1 As Integer, ByVal pintSR01 As Integer)
        Dim lngID As Integer = 0
        Dim strArquivo As String = ""

        Dim bulbSetReset As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulbAlarme1 As GraphicsServer.GSNet.Widgets.Bulb
        Dim bulbAlarme2 As GraphicsServer.GSNet.Widgets.Bulb
        Dim widgetSetReset As GraphicsServer.GSNet.Widgets.StopLight
        Dim widgetAlarme1 As GraphicsServer.GSNet.Widgets.StopLight
        Dim widgetAlarme2 As GraphicsServer.GSNet.Widgets.StopLight

        Call Sub_GetIDandNomeEqui(lngID, strArquivo)

        'Entrada Digital 1 - Alarme - MSA1
        widgetAlarme1 = VbWidgetSAlarme1.Widget.DeviceList(0)
        bulbAlarme1 = widgetAlarme1.BulbList.GetBulb(0)

        'Entrada Digital 2 - Alarme - MSA1
        widgetAlarme2 = VbWidgetSAlarme2.Widget.DeviceList(0)
        bulbAlarme2 = widgetAlarme2.BulbList.GetBulb(0)

        'Entrada Digital 1 - Rele 1 - SR01
        widgetSetReset = VbWidgetSetReset.Widget.DeviceList(0)
        bulbSetReset = widgetSetReset.BulbList.GetBulb(0)

        ' Both alarms are switched off first, so any MSA1 value other than 1, 2 or 3 (for example
        ' 5 or -1) shows both as off.
        bulbAlarme1.IsActive = False

        bulbAlarme2.IsActive = False

        lblStatusAlarme1.Text = "Desativado"

        lblStatusAlarme2.Text = "Desativado"


        ' MSA1 works like a two-bit mask: 1 means alarm 1, 2 means alarm 2, and 3 means both.
        If pintVlrMSA1 = 0 Then
            'Desativa os dois alarmes
            bulbAlarme1.IsActive = False

            bulbAlarme2.IsActive = False

            lblStatusAlarme1.Text = "Desativado"

            lblStatusAlarme2.Text = "Desativado"

        ElseIf pintVlrMSA1 = 1 Then
            'Ativa o alarme 1
            bulbAlarme1.IsActive = True

            lblStatusAlarme1.Text = "Ativado"

        ElseIf pintVlrMSA1 = 2 Then
            'Ativa o alarme 2
            bulbAlarme2.IsActive = True

            lblStatusAlarme2.Text = "Ativado"

        ElseIf pintVlrMSA1 = 3 Then
            'Ativa os dois alarmes

            bulbAlarme1.IsActive = True
            bulbAlarme2.IsActive = True

            lblStatusAlarme1.Text = "Ativado"

            lblStatusAlarme2.Text = "Ativado"


        End If

        ' Only SR01 = 1 shows Set. Every other value, including 0 and 2, shows Reset.
        If pintSR01 = 1 Then
            'Set Reset  
            bulbSetReset.IsActive = True
            lblSetReset.Text = "Set"
        Else
            bulbSetReset.IsActive = False
            lblSetReset.Text = "Reset"

        End If

        Me.Refresh()


    End Sub

    Private Sub cmdSetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRele.Click

        Dim lngId As Long
        Dim intMemAddr As Integer
        Dim intReturn As Integer


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim lngTemp As Integer
            Dim strValor As String
            Dim pintVlrSR01 As Integer = 0

            ' The set button writes the value 2 to register R101.
            pintVlrSR01 = 2 'Set

            ' When the configuration form is open, its R101 value is updated first. A result of
            ' zero or less aborts before anything is queued.
            If MGE_CheckIsFormOpened("frmXM101_Config") Then
                'Atualiza a tabela de descritivo passando o valor calculado.
                intReturn = MDBFunInt_UpdateConfigXM101("R101", pintVlrSR01)

                If intReturn <= 0 Then
                    MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If


            lngTemp = 0
            strValor = ""

            ' This grows the shared queue by one slot at the end. UBound needs the array to be
            ' allocated already.
            lngId = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngId)

            intMemAddr = MDBFunInt_GetOffsetXM101("R101")

            ' An offset below zero is treated as a failed lookup for "R101".
            If intMemAddr > -1 Then

                ' The frame is laid out like a Modbus function 6 (write single register) request:
                ' device ID, 6, address high and low bytes, value high and low bytes. For example,
                ' ID 1, offset 300 and value 2 give the bytes 1, 6, 1, 44, 0, 2.
                gAsyncCmmdSend(lngId).Buffer = Chr(gbytID) & "" & Chr(6) & "" & Chr(intMemAddr \ 256) & "" & Chr(intMemAddr Mod 256) & "" & Chr(pintVlrSR01 \ 256) & "" & Chr(pintVlrSR01 Mod 256)
                gAsyncCmmdSend(lngId).TimeOut = 100 * 10
                ' This index marks the queued entry as a set/reset relay command.
                gAsyncCmmdSend(lngId).CommandIndex = gcstAsyncOLSendCmdSetResetXM101

            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)

            End If
        End If
    End Sub

    Private Sub cmdResetRele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRele.Click
        Dim lngId As Long
        Dim intMemAddr As Integer
        Dim intReturn As Integer


        If (gintOnLineStatus And gcstOnlineState) Then

            Dim lngTemp As Integer
            Dim strValor As String
            Dim pintVlrSR01 As Integer = 0

            ' Reset follows the same path as Set, but writes the value 1 to R101.
            pintVlrSR01 = 1 'ReSET

            If MGE_CheckIsFormOpened("frmXM101_Config") Then
                'Atualiza a tabela de descritivo passando o valor calculado.
                intReturn = MDBFunInt_UpdateConfigXM101("R101", pintVlrSR01)

                If intReturn <= 0 Then
                    MsgBox("Não foi possível processar o comando.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If


            lngTemp = 0
            strValor = ""

            lngId = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngId)

            intMemAddr = MDBFunInt_GetOffsetXM101("R101")

            If intMemAddr > -1 Then

                gAsyncCmmdSend(lngId).Buffer = Chr(gbytID) & "" & Chr(6) & "" & Chr(intMemAddr \ 256) & "" & Chr(intMemAddr Mod 256) & "" & Chr(pintVlrSR01 \ 256) & "" & Chr(pintVlrSR01 Mod 256)
                gAsyncCmmdSend(lngId).TimeOut = 100 * 10
                gAsyncCmmdSend(lngId).CommandIndex = gcstAsyncOLSendCmdSetResetXM101

            Else
                MsgBox("Erro ao processar o comando.", MsgBoxStyle.Critical)

            End If
        End If
    End Sub

    ''' <summary>
    ''' This button is disabled while status polling is on, so it can only close the form when the
    ''' update flag is clear.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
