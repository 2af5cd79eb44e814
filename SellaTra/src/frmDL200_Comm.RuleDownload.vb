' Configures the DL200 link and moves data-logging rules to it. Applying settings writes the IP
' and mask to the database and reads them back into gstrENIP, the address rule transfers use. The
' download and upload buttons do nothing while gblnBaixarArquivoDL200 is set. When the online bit
' of gintOnLineStatus is set, they only append a command to the gAsyncCmmdSend queue; otherwise
' they run the transfer at once. FunBlnDwlConfigRegras reads the checked rules among slots 1 to 4
' from the equipment's _Config table and formats each as a fixed-width text command. It sends each
' one with retries until the device echoes it back, then sets the online flags, empties the queue
' and calls frmMain.Sub_GoOnline.
#Region "   Imports   "
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.Convert
Imports System.Threading
Imports AxMSWinsockLib
Imports DAO
#End Region

Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    '********************************************************************************************************
    '   SUBROTINAS PARA CONFIGURAÇÃO DE PARÂMETROS PARA O MODO REDE, ETHERNET,SERIAL,USB E WIFI
    '********************************************************************************************************
#Region "   Variáveis   "

#End Region


    Public Function IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean
        'pintMac = 0 = Função de rede
        'pintMac = 1 = Função de Gateway
        On Error GoTo Fim_ValidIP
        Dim strIP() As String
        Dim blnResultado As Boolean
        Dim i As Integer
        Dim intIndex As Integer

        blnResultado = False
        'Quebrando o IP String
        strIP = Split(strIPAddress, ".")
        'Se valor da string quebrada
        If IsArray(strIP) Then
            'Se for a máscara de rede
            If pintMac = 0 Then
                'Configurando uma mácara de rede inteira como ZERO
                If strIP(UBound(strIP)) = 0 Then
                    Exit Function
                End If
            End If
            'Se quebrou em 4 partes deu certo, Checando formato n.n.n.n

            For intIndex = LBound(strIP) To UBound(strIP)
                've se tem apenas numeros n.n
                i = i + 1
                'Convertendo para byte
                strIP(intIndex) = CByte(strIP(intIndex))
            Next intIndex
            'O número de vezes que percorrei a string tem que ser igual a 4
            blnResultado = (i = 4)
            'Retornando incrição
            Return blnResultado
        End If
        Exit Function
' Reached on any conversion error; the result is never set, so the caller gets False.
Fim_ValidIP:
    End Function

    ''' <summary>
    ''' Saves the typed IP and mask, then reads them back from the database, so the label and
    ''' gstrENIP show what was stored rather than the raw text boxes.
    ''' </summary>
    Private Sub cmdComSettApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdComSettApply.Click

        '*********************************************
        'salvar IP, mascara na base de dados
        '*********************************************
        Sub_SaveIPtoDB(txtIPAddress.Text, txtMask.Text)

        '*********************************************
        'Ler IP, mascara na base de dados para uso no TCP_IP
        '*********************************************

        Dim strIP As String = ""
        Dim strMask As String = ""

        Sub_GeIPfromDB(strIP, strMask)

        '*********************************************
        '   Salva a nova variável do IP sem necessidade de rebotar o software
        '*********************************************
        gstrENIP = strIP
        ' gstrENIP is the address the rule transfer sends to, so later transfers use this value.
        txtIPAtual.Text = strIP

    End Sub


    '********************************************************************************************************
    '   SUBROTINA  Download das Regras
    '********************************************************************************************************
    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownload.Click

        Dim intAddArr As Long

        ' While gblnBaixarArquivoDL200 is set, no rule transfer is started or queued.
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        '       MODO ON-LINE    MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE
        '       MODO ON-LINE    MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE
        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then

            ' In online mode the transfer is not run here. One entry is appended to
            ' gAsyncCmmdSend, grown by ReDim Preserve to UBound + 1 (for example from 0..2 to
            ' 0..3). It holds Buffer 1, TimeOut 1000 and the download-rules command index, for the
            ' queue's consumer to carry out. The wait cursor is left on.
            Application.UseWaitCursor = True

            'CHAMA DE VOLTA O ONLINE DEPOIS DE FEITAS AS CONFIGURAÇÕES
            intAddArr = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAddArr)
            gAsyncCmmdSend(intAddArr).Buffer = 1
            gAsyncCmmdSend(intAddArr).TimeOut = 1000
            gAsyncCmmdSend(intAddArr).CommandIndex = gcstAsyncOLSendCmdDwlRegras
            Exit Sub

        Else

            ' Offline, the download runs synchronously on the UI thread, and the wait cursor is
            ' cleared when it returns.
            Application.UseWaitCursor = True

            Dim blnRet As Boolean
            '*********************************************
            '  Transfere Regras
            '*********************************************

            blnRet = FunBlnDwlConfigRegras
            Application.UseWaitCursor = False
            Exit Sub

        End If


    End Sub

    '********************************************************************************************************
    '   SUBROTINA  Download das Regras
    '********************************************************************************************************
    Public Function FunBlnDwlConfigRegras() As Boolean

        Dim shtStatus As Short
        Dim blnRetorno As Boolean = False
        Dim dataInicial, dataFinal, horaInicial, horaFinal As Date

        Sub_CleanPicDwl()

        '*******************************************
        ' Validar os dados do frame:frmDL200_Config
        '*******************************************
        Dim res As Boolean = Fun_ValidarTodosDados()
        'Se checando um dos campos errados...
        If res = False Then
            ' A failed validation ends the function before the download button is disabled or any
            ' rule is read.
            MsgBox("Wrong data! It is not possible to continue.", MsgBoxStyle.Critical)
            Application.UseWaitCursor = False
            Exit Function
        End If

        Dim lngIDCanal As Integer
        Dim iReg, i, lngIDIni, lngIDFin As Integer
        Dim intFuncao, intFormatacao, intFifo, intIntervalo, intMath, intMedia As Integer
        Dim strData As String

        '*******************************************************
        'VERIFICA SE EXISTE NOME DE ARQUIVO CHEGADOS
        'Se checando um dos campos errados...
        blnRetorno = FunBlnCheckRepNomeArquivo()
        ' True means two rules share a file name, so the transfer stops before anything is sent.
        If blnRetorno Then

            MsgBox("Existem nomes de arquivos repetidos. Este download não pode continuar. Por favor escolha outro nome para as regras repetidas!", MsgBoxStyle.Critical)
            Application.UseWaitCursor = False
            Exit Function

        End If

        '*******************************************************
        'SALVAR FORMULÁRIO DO CANAL ATUAL:gSCanal
        '*******************************************************
        cmdDownload.Enabled = False
        ' If the config form is open, its current channel is saved to the database first, so the
        ' rows read below include its on-screen values. If that save fails, the download is
        ' aborted and the button re-enabled.
        If MGE_CheckIsFormOpened("frmDL200_Config") Then
            Dim canal As Integer = frmDL200_Config.fintCanal
            res = frmDL200_Config.FunBlnSalvarBDDadosCanal(canal)

            If Not res Then
                MsgBox("Não foi possível salvar os dados da Regra: " & canal & ". Download abortado!", MsgBoxStyle.Critical)
                cmdDownload.Enabled = True
                Application.UseWaitCursor = False
                Exit Function
            End If
            cmdDownload.Enabled = True
        End If

        Dim idequip As Integer
        Dim strnomeequip As String
        idequip = 0
        strnomeequip = ""
        ' Fills idequip and strnomeequip by reference; strnomeequip becomes the table-name prefix
        ' queried for each rule.
        Sub_GetIDandNomeEqui(idequip, strnomeequip)

        lngIDCanal = 0
        intFuncao = 0
        intFormatacao = 0
        intFifo = 0
        lngIDIni = 0
        lngIDFin = 0
        intIntervalo = 0
        intMath = 0
        intMedia = 0
        Dim strnomearquivo As String = ""
        Dim strIDCanal As String = ""
        Dim strEndInicial As String = ""
        Dim strEndInfinal As String = ""
        Dim strintervalo As String = ""
        Dim strtraduzirdataHoraFinal As String = ""
        Dim strtraduzirdataMinutoFinal As String = ""
        Dim strtraduzirdataAnoFinal As String = ""
        Dim strtraduzirdataMesFinal As String = ""
        Dim strtraduzirdataDiaFinal As String = ""
        ' k32 counts loop passes, ticked or not, so with Maximum 4 the bar reaches 4 after the
        ' last slot.
        Dim k32 As Long

        k32 = 0
        i = 1

        'Progress Bar
        progBar.Maximum = 4
        For iReg = 1 To 4
            progBar.Visible = True
            k32 = k32 + 1
            progBar.Value = k32



            ' The checkbox array is zero-based while rule numbers run from 1 to 4.
            If fchkRegrasDwl(iReg - 1).Checked = True Then
                Dim lngMonth, lngDay, lngHour, lngMinute As Integer
                Dim lngYear As Long
                Dim strYear, strMonth, strDay, strHour, strMinute, strBuffer As String

                Dim sqlBanco1 As String

                Dim rdcBanco1 As DAO.Recordset

                Dim sParseString() As String

                '*********************************************
                '   Acessar a tabela de regras:deviceDL200ID_Config
                '*********************************************
                lngIDCanal = 0
                ' Every field is reset per rule, so a null column sends zero or a default date
                ' instead of the previous rule's value.
                lngIDIni = 0
                intFuncao = 0
                intFormatacao = 0
                intFifo = 0
                lngIDFin = 0
                intIntervalo = 0
                intMath = 0
                intMedia = 0
                dataInicial = Nothing
                horaInicial = Nothing
                dataFinal = Nothing
                horaFinal = Nothing
                strnomearquivo = ""
                ' Queries the table named equipment name plus _Config. For example, equipment DL1
                ' and rule 2 give SELECT * FROM DL1_Config WHERE Regra = 2 ;.
                sqlBanco1 = "SELECT * FROM " & strnomeequip & "_Config" & " WHERE Regra = " & iReg & " ;"

                ' The recordset is opened on gdbTrab and closed right after the fields are copied.
                rdcBanco1 = gdbTrab.OpenRecordset(sqlBanco1, RecordsetTypeEnum.dbOpenDynaset)

                ' Only the first matching row is read. With no row, every value keeps the zeros
                ' and defaults set above, and the command is still built and sent.
                If Not rdcBanco1.EOF() Then

                    ' Each column is copied only when it is not null; numeric columns go through
                    ' CInt.
                    If rdcBanco1.Fields("ID").Value IsNot DBNull.Value Then
                        lngIDCanal = CInt(rdcBanco1.Fields("ID").Value)
                    End If

                    If rdcBanco1.Fields("EndInicial").Value IsNot DBNull.Value Then
                        lngIDIni = CInt(rdcBanco1.Fields("EndInicial").Value)
                    End If

                    If rdcBanco1.Fields("Funcao").Value IsNot DBNull.Value Then
                        intFuncao = CInt(rdcBanco1.Fields("Funcao").Value)
                    End If

                    If rdcBanco1.Fields("Formatacao").Value IsNot DBNull.Value Then
                        intFormatacao = CInt(rdcBanco1.Fields("Formatacao").Value)
                    End If

                    If rdcBanco1.Fields("Fifo").Value IsNot DBNull.Value Then
                        intFifo = CInt(rdcBanco1.Fields("Fifo").Value)
                    End If

                    If rdcBanco1.Fields("EndFinal").Value IsNot DBNull.Value Then
                        lngIDFin = CInt(rdcBanco1.Fields("EndFinal").Value)
                    End If

                    If rdcBanco1.Fields("Intervalo").Value IsNot DBNull.Value Then
                        intIntervalo = CInt(rdcBanco1.Fields("Intervalo").Value)
                    End If

                    If rdcBanco1.Fields("Math").Value IsNot DBNull.Value Then
                        intMath = CInt(rdcBanco1.Fields("Math").Value)
                    End If

                    If rdcBanco1.Fields("Media").Value IsNot DBNull.Value Then
                        intMedia = CInt(rdcBanco1.Fields("Media").Value)
                    End If

                    If rdcBanco1.Fields("Data_Inicial").Value IsNot DBNull.Value Then
                        dataInicial = rdcBanco1.Fields("Data_Inicial").Value
                    End If

                    If rdcBanco1.Fields("Hora_Inicial").Value IsNot DBNull.Value Then
                        horaInicial = rdcBanco1.Fields("Hora_Inicial").Value
                    End If

                    If rdcBanco1.Fields("Data_Final").Value IsNot DBNull.Value Then
                        dataFinal = rdcBanco1.Fields("Data_Final").Value
                    End If

                    If rdcBanco1.Fields("Hora_Final").Value IsNot DBNull.Value Then
                        horaFinal = rdcBanco1.Fields("Hora_Final").Value
                    End If

                    If rdcBanco1.Fields("NomeArquivo").Value IsNot DBNull.Value Then
                        strnomearquivo = rdcBanco1.Fields("NomeArquivo").Value
                    End If
                End If

                rdcBanco1.Close()

                ' Each padding loop runs from 1 to the width minus the current length, so zeros
                ' are added only to shorter numbers. For example 7 becomes 007 and 45 becomes 045,
                ' while 1234 stays 1234 because the loop range is empty. Start address, end
                ' address, interval and ID are all padded to three digits.
                strEndInicial = lngIDIni.ToString
                For i = 1 To 3 - lngIDIni.ToString.Length
                    strEndInicial = "0" & strEndInicial
                Next

                strEndInfinal = lngIDFin.ToString
                For i = 1 To 3 - lngIDFin.ToString.Length
                    strEndInfinal = "0" & strEndInfinal
                Next

                strintervalo = intIntervalo.ToString
                For i = 1 To 3 - intIntervalo.ToString.Length
                    strintervalo = "0" & strintervalo
                Next

                strIDCanal = lngIDCanal.ToString
                For i = 1 To 3 - lngIDCanal.ToString.Length
                    strIDCanal = "0" & strIDCanal
                Next
                ' Day, month and year come from Data_Inicial, while hour and minute come from
                ' Hora_Inicial.
                lngMonth = Month(dataInicial)
                lngDay = dataInicial.Day
                lngHour = Hour(horaInicial)
                lngMinute = Minute(horaInicial)
                lngYear = Year(dataInicial)
                ' Years below 100 are read as 20xx, so 24 becomes 2024. A null date keeps Date's
                ' default year 1, which this turns into 2001.
                If lngYear < 100 Then
                    lngYear = 2000 + lngYear
                End If
                ' Hour, minute, day and month are padded to two digits and the year to four; for
                ' example 9:05 on 3 July gives 09 05 03 07.
                strHour = lngHour.ToString
                For i = 1 To 2 - lngHour.ToString.Length
                    strHour = "0" & strHour
                Next

                strMinute = lngMinute.ToString
                For i = 1 To 2 - lngMinute.ToString.Length
                    strMinute = "0" & strMinute
                Next

                strDay = lngDay.ToString
                For i = 1 To 2 - lngDay.ToString.Length
                    strDay = "0" & strDay
                Next

                strMonth = lngMonth.ToString
                For i = 1 To 2 - lngMonth.ToString.Length
                    strMonth = "0" & strMonth
                Next

                strYear = lngYear.ToString
                For i = 1 To 4 - lngYear.ToString.Length
                    strYear = "0" & strYear
                Next


                ' The end date and time are split and padded the same way, and in the command they
                ' come before the start fields.
                lngMonth = Month(dataFinal)
                lngDay = dataFinal.Day
                lngHour = Hour(horaFinal)
                lngMinute = Minute(horaFinal)
                lngYear = Year(dataFinal)
                If lngYear < 100 Then
                    lngYear = 2000 + lngYear
                End If
                strtraduzirdataHoraFinal = lngHour.ToString
                For i = 1 To 2 - lngHour.ToString.Length
                    strtraduzirdataHoraFinal = "0" & strtraduzirdataHoraFinal
                Next

                strtraduzirdataMinutoFinal = lngMinute.ToString
                For i = 1 To 2 - lngMinute.ToString.Length
                    strtraduzirdataMinutoFinal = "0" & strtraduzirdataMinutoFinal
                Next

                strtraduzirdataDiaFinal = lngDay.ToString
                For i = 1 To 2 - lngDay.ToString.Length
                    strtraduzirdataDiaFinal = "0" & strtraduzirdataDiaFinal
                Next

                strtraduzirdataMesFinal = lngMonth.ToString
                For i = 1 To 2 - lngMonth.ToString.Length
                    strtraduzirdataMesFinal = "0" & strtraduzirdataMesFinal
                Next

                strtraduzirdataAnoFinal = lngYear.ToString
                For i = 1 To 4 - lngYear.ToString.Length
                    strtraduzirdataAnoFinal = "0" & strtraduzirdataAnoFinal
                Next

                ' Media goes out as two digits, so 5 becomes 05.
                strData = intMedia.ToString
                For i = 1 To 2 - intMedia.ToString.Length
                    strData = "0" & strData
                Next

                ' Only the part before the first underscore is sent, so TEMP_A goes out as TEMP.
                If strnomearquivo.Contains("_") Then
                    sParseString = strnomearquivo.Split("_")
                    strnomearquivo = sParseString(0)
                End If

                strBuffer = ""
                ' The command is rule number, ID, start and end address, interval, end hour,
                ' minute, day, month and year, then function, format, FIFO and math (unpadded).
                ' After those come start hour, minute, day, month and year, media and file name,
                ' all separated by single spaces. For example, rule 2 with ID 5, addresses 1 to 16
                ' and interval 60 begins DL200 CONF2 005 001 016 060.
                strBuffer = "DL200 CONF" & iReg & " " & strIDCanal & " " & strEndInicial & " " & strEndInfinal & " " & strintervalo & " " & strtraduzirdataHoraFinal & " " & strtraduzirdataMinutoFinal & " " & strtraduzirdataDiaFinal & " " & strtraduzirdataMesFinal & " " & strtraduzirdataAnoFinal & " " & intFuncao.ToString & " " & intFormatacao.ToString & " " & intFifo.ToString & " " & intMath.ToString & " " & strHour & " " & strMinute & " " & strDay & " " & strMonth & " " & strYear & " " & strData & " " & strnomearquivo

                Dim IPAddress1 As String
                Dim M1 As String
                IPAddress1 = ""
                M1 = ""
                ' The IP is reread from the database and the port set to 6342 before every rule,
                ' so each send targets the stored address whatever gstrENIP held before.
                Call Sub_GeIPfromDB(IPAddress1, M1)
                gstrENIP = IPAddress1
                gintENPort = 6342
                'General
                shtStatus = 0
                shtStatus = 100

                lblMsgDwlRegras.Visible = True
                lblMsgDwlRegras.Text = "Transferindo regra " & iReg
                Dim strbufin As String
                strbufin = 0
                ' Attempts run from 1 to gbytNumRetrans + 1, and the attempt number is passed to
                ' the send routine as a byte.
                For i = 1 To gbytNumRetrans + 1
                    ' The reply is cleared before each attempt, so a reply from an earlier try
                    ' cannot be taken as a match.
                    strbufin = Nothing
                    Call sub_RxTxImg(False)

                    ' A False return ends the whole download, not just this rule. The UI is reset
                    ' and the function exits before the final step that sets the online flags and
                    ' calls Sub_GoOnline.
                    If Not MCO_FunboolEnvRecDado(CByte(i), strBuffer, strbufin, shtStatus, False, 100) Then
                        MsgBox("Erro transferido regras. Download abortado!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        lblMsgDwlRegras.Text = ""
                        lblMsgDwlRegras.Visible = False
                        progBar.Visible = False
                        cmdDownload.Enabled = True
                        Exit Function

                    End If

                    ' A rule counts as confirmed when the reply equals the sent command exactly;
                    ' the rule is then marked done and retrying stops.
                    If strBuffer = strbufin Then
                        Call Sub_ControlPicDwlRegras(iReg, True)
                        Exit For

                    ElseIf strbufin = "Change File Name." Then
                        ' This reply only shows a message and does not leave the loop, so the same
                        ' command is sent again until the attempts run out.
                        MsgBox("O parâmetro Encriptar associado a esta regra foi alterado. Para que o download da regra seja concluído é necessário alterar o nome do arquivo ou modificar o parâmetro Encriptar." & iReg & vbLf & vbCr & "Transferência não concluída!", MsgBoxStyle.Critical)

                    End If

                    ' True only on the last attempt without a match. Both buffers are logged
                    ' through DebugBin and the rule is marked failed, then the outer loop moves on
                    ' to the next rule.
                    If i > gbytNumRetrans Then
                        MsgBox("Não foi possível concluir o envio da regra: " & iReg & vbLf & vbCr & "Transferência não concluída!", MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Call Mod_SubRegistraLogError("BufferOut: " & Mod_Comm.DebugBin(strBuffer))
                        Call Mod_SubRegistraLogError("BufferIn: " & Mod_Comm.DebugBin(strbufin))
                        Call Sub_ControlPicDwlRegras(iReg, False)

                    End If
                Next

            End If
        Next iReg

        ' Reached after all four slots, whether each ticked rule was confirmed or failed on
        ' retries.
        lblMsgDwlRegras.Text = "Último download de regras: " & Now
        'Progress Bar
        progBar.Visible = False
        cmdDownload.Enabled = True

        ' Sets the online and alarm-update bits, shrinks gAsyncCmmdSend to a single slot (dropping
        ' any queued commands) and calls Sub_GoOnline, which returns the program to online mode
        ' after the transfer.
        gintOnLineStatus = gintOnLineStatus Or gcstOnlineState
        gintOnLineStatus = gintOnLineStatus Or gcstOLUpdateStatusAlarm

        frmMain.sbarLbl_Rx.Visible = True
        frmMain.sbarLbl_Tx.Visible = True
        ReDim gAsyncCmmdSend(0)
        Call frmMain.Sub_GoOnline()

        Application.UseWaitCursor = False

    End Function

    Private Sub SckUDP_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles SckUDP.ConnectEvent


    End Sub

    Private Sub SckUDP_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)


    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------
    'UPLOAD REGRAS
    '------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub cmdUploadRegras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUploadRegras.Click

        ' Same guard as the download button; nothing is queued or run while the flag is set.
        If gblnBaixarArquivoDL200 Then
            MsgBox("SellaTra processando download de arquivo. Esta função não poderá ser atendida neste momento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim intAddArr As Long
        intAddArr = 0

        '       MODO ON-LINE    MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE
        '       MODO ON-LINE    MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE   MODO ON-LINE
        If ((gintOnLineStatus And gcstOnlineState) <> 0) Then

            ' Online, the upload is queued with the upload-rules command index, in the same shape
            ' as the download entry. Offline, FunBlnUplConfigRegras runs at once and the wait
            ' cursor is cleared afterwards.
            Application.UseWaitCursor = True

            'CHAMA DE VOLTA O ONLINE DEPOIS DE FEITAS AS CONFIGURAÇÕES
            intAddArr = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAddArr)
            gAsyncCmmdSend(intAddArr).Buffer = 1
            gAsyncCmmdSend(intAddArr).TimeOut = 1000
            gAsyncCmmdSend(intAddArr).CommandIndex = gcstAsyncOLSendCmdUplRegras


        Else

            Application.UseWaitCursor = True

            '---------------------------------------
            'Upload de regras
            '---------------------------------------
            Dim blnRet As Boolean
            blnRet = FunBlnUplConfigRegras
            Application.UseWaitCursor = False
        End If


    End Sub


End Class
