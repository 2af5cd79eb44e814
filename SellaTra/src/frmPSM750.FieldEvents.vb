Option Strict Off
Option Explicit On

Partial Public Class frmPSM750
    Inherits System.Windows.Forms.Form

    Private Sub txtAlarme2SP_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAlarme2SP.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Backspace (8) is always let through so the user can still erase.
        If KeyAscii <> 8 Then
            ' Only codes 48 to 57, the digits 0-9, pass. A minus sign or decimal point is
            ' rejected, so typed values are non-negative integers.
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                ' Replacing the character with Chr(0) makes the text box drop the keystroke.
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtAterarParaSPLocal_KeyUp(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtAterarParaSPLocal.KeyUp

    End Sub

    Private Sub txtAterarParaSPLocal_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAterarParaSPLocal.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtZero_do_AD_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtSpan_do_AD_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtZero_do_AD1_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_do_AD1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtSpan_do_AD1_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_do_AD1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtZero_pwm_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZero_pwm.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub


    Private Sub txtSpan_pwm_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan_pwm.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii <> 8 Then
            If Not (KeyAscii > 47 And KeyAscii < 58) Then
                eventArgs.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Queues the write that puts the unit in local setpoint mode. It is skipped when offline.
    ''' </summary>
    Private Sub optSPLocal_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles optSPLocal.Click
        Dim Índice As Long
        Dim StrAux As String
        Índice = 0
        StrAux = ""

        ' Only bit 0 of the online status is tested, and with Option Strict Off any nonzero result
        ' counts as True. When the bit is clear, the click queues nothing and the table is not
        ' updated.
        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ' UBound plus one appends a slot, and Preserve keeps the commands already queued.
            ' Several clicks made before the queue is sent therefore stack up in order.
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 006 de Escrita de um registrador
            ' Endereço: 0x0000 (Auto/Remoto: Ajuste de SP)
            ' Conteúdo: 0b0000000000000001 (coloca o instrumento em SP LOCAL)
            StrAux = Chr(gbytID) & Chr(&H6) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H1)
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            ' Command indexes 6, 40, 41, 42 and 43 tag each queued entry with its kind. Reuse an
            ' index only for the same kind of frame.
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendAlterarSpPSM750A
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()
            ' Manual setpoint entry and its send button are available only in local mode.
            txtAterarParaSPLocal.ReadOnly = False
            cmdAlterarSp.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Queues the write that puts the unit in remote setpoint mode. It is skipped when offline.
    ''' </summary>
    Private Sub optSPRemoto_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles optSPRemoto.Click
        Dim Índice As Long
        Dim StrAux As String
        Índice = 0
        StrAux = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 006 de Escrita de um registrador
            ' Endereço: 0x0000 (Auto/Remoto: Ajuste de SP)
            ' Conteúdo: 0b0000000000000000 (coloca o instrumento em SP REMOTO)
            StrAux = Chr(gbytID) & Chr(&H6) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendAlterarSpPSM750A
            ' Remote mode locks the local setpoint entry and its send button, and the local
            ' handler reopens both.
            txtAterarParaSPLocal.ReadOnly = True
            cmdAlterarSp.Enabled = False
            ' This keeps the other remote option on the form in step with the choice sent to the
            ' unit.
            optRemotoSP.Checked = True
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()

        End If
    End Sub


    Private Sub optInputPVFreq_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optInputPVFreq.CheckedChanged

        ' The Focused test keeps values loaded by code from marking the file as changed. Only a
        ' change made while this control has focus counts as an edit.
        If optInputPVFreq.Focused Then
            ' Nothing is marked unless a file is open or has been saved, so edits made before that
            ' are not flagged.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub


    Private Sub optInputPVAna_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optInputPVAna.CheckedChanged

        If optInputPVAna.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub frmPSM750_Activated(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Activated
    End Sub


    Private Sub optSPRemoto_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optSPRemoto.CheckedChanged

        If optSPRemoto.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    ''' <summary>
    ''' NumericUpDown raises ValueChanged for changes made by code as well as by the user, and there
    ''' is no Focused test here. Every change while online, including each arrow click, queues one
    ''' more zero write.
    ''' </summary>
    Private Sub nUDZerosAna_ValueChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles nUDZerosAna.ValueChanged
        Dim Índice As Long
        Dim StrAux As String
        Dim Offset As Integer

        Índice = 0
        StrAux = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 006 de Escrita de um registrador
            ' Endereço: lido da tabela PSM750A_Config (Zero_pwm)
            ' Conteúdo: valor de nUDZerosAna
            Offset = FunIntGetOffset("Zero_pwm")

            ' Zero from FunIntGetOffset means no row matched or Offset was null. A register at
            ' address 0 therefore cannot be reached through the table. On zero the handler warns
            ' and leaves without building a frame or updating the table.
            If Offset = 0 Then
                ReDim Preserve gAsyncCmmdSend(Índice - 1)
                MsgBox(GetStrings(348 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            ' The frame is the station ID, then function 6, then the register address high and low
            ' bytes, then the value high and low bytes. For example, offset 300 and value 1000
            ' give bytes 1, 44 and 3, 232. Both halves stay within 0-255 only while the offset and
            ' the value lie in 0-65535.
            StrAux = Chr(gbytID) & Chr(&H6) & Chr(Offset \ 256) & Chr(Offset Mod 256) & _
                Chr(CLng(nUDZerosAna.Value) \ 256) & Chr(CInt(nUDZerosAna.Value Mod 256))
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendCmdCalibrarZeroSAna

            ' Verifica se precisa ativar o timer para fazer a leitura
            If gblnReadPSM750 Then
                ' Desativa o tempo de verificação do status da comunicação
                tmrComm.Enabled = False
                ' Ativa o tmrOnLineComm
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the register address for a mnemonic in PSM750A_Config. Returns 0 when no row
    ''' matches or Offset is null, and callers treat 0 as missing. When several rows match, only the
    ''' first is used.
    ''' </summary>
    Private Function FunIntGetOffset(pstrMnemonico As String) As Integer

        Dim rst As DAO.Recordset
        Dim strSql As String
        Dim strChannel As String
        Dim intOffset As Integer

        strSql = ""
        intOffset = 0
        strChannel = ""

        ' Pesquisa o registro pelo mnemônico
        strSql = "SELECT * FROM PSM750A_Config WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "';"
        rst = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' On EOF the function is never assigned, so it returns its default of 0.
        If Not rst.EOF Then
            If Not IsDBNull(rst.Fields("Offset").Value) Then
                FunIntGetOffset = rst.Fields("Offset").Value
            Else
                FunIntGetOffset = 0
            End If
            rst.Close()
        Else
            ' Fecha o recordset
            rst.Close()
        End If

    End Function

    ''' <summary>
    ''' The same rule as the zero handler applies: every value change while online queues a span
    ''' write.
    ''' </summary>
    Private Sub nUDSpansAna_ValueChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles nUDSpansAna.ValueChanged
        Dim Índice As Long
        Dim StrAux As String
        Dim Offset As Integer

        Índice = 0
        StrAux = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 006 de Escrita de um registrador
            ' Endereço: lido da tabela PSM750A_Config (Span_pwm)
            ' Conteúdo: valor de nUDSpansAna
            Offset = FunIntGetOffset("Span_pwm")

            If Offset = 0 Then
                ReDim Preserve gAsyncCmmdSend(Índice - 1)
                MsgBox(GetStrings(348 + gintLanguage), vbExclamation)
                Exit Sub
            End If

            ' This uses the same six-byte layout as the zero write. Only the mnemonic and the
            ' command index differ, so keep the two handlers in step.
            StrAux = Chr(gbytID) & Chr(&H6) & Chr(Offset \ 256) & Chr(Offset Mod 256) & _
                Chr(CLng(nUDSpansAna.Value) \ 256) & Chr(CInt(nUDSpansAna.Value Mod 256))
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendCmdCalibrarSpanSAna

            ' Verifica se precisa ativar o timer para fazer a leitura
            If gblnReadPSM750 Then
                ' Desativa o tempo de verificação do status da comunicação
                tmrComm.Enabled = False
                ' Ativa o tmrOnLineComm
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()
        End If
    End Sub

    ''' <summary>
    ''' Queues a one-register read of the serial number. The table update follows the same pattern
    ''' as the writes.
    ''' </summary>
    Private Sub cmdLerSerial_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdLerSerial.Click
        Dim Índice As Long
        Dim StrAux As String

        Índice = 0
        StrAux = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 003 de Leitura de Registrador
            ' Endereço: 0x56CE (Serial)
            ' Quantidade: 1 registrador
            StrAux = Chr(gbytID) & Chr(&H3) & Chr(&H56) & Chr(&HCE) & Chr(&H0) & Chr(&H1)
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendCmdCalibrarLerSerial

            ' Verifica se precisa ativar o timer para fazer a leitura
            If gblnReadPSM750 Then
                ' Desativa o tempo de verificação do status da comunicação
                tmrComm.Enabled = False
                ' Ativa o tmrOnLineComm
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()
        End If
    End Sub

    ''' <summary>
    ''' Writes the serial number to the same register that the read button reads.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim Índice As Long
        Dim StrAux As String
        Índice = 0
        StrAux = ""

        If gintOnLineStatus And gcstOnlineState Then

            ' Verifica o índice disponível para o comando
            Índice = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(Índice)
            ' Prepara o comando 006 de Escrita de um registrador
            ' Endereço: 0x56CE (Serial)
            ' Conteúdo: Serial do equipamento
            StrAux = Chr(gbytID) & Chr(&H6) & Chr(&H56) & Chr(&HCE) & Chr(CLng(nUDSerial.Value) \ 256) & Chr(CInt(nUDSerial.Value Mod 256))
            gAsyncCmmdSend(Índice).Buffer = StrAux
            gAsyncCmmdSend(Índice).TimeOut = 1000
            gAsyncCmmdSend(Índice).CommandIndex = gcstAsyncOLSendCmdCalibrarEscreverSerial

            ' Verifica se precisa ativar o timer para fazer a leitura
            If gblnReadPSM750 Then
                ' Desativa o tempo de verificação do status da comunicação
                tmrComm.Enabled = False
                ' Ativa o tmrOnLineComm
                frmMain.tmrOnLineComm.Enabled = True
            End If
            ' Indica que precisa atualizar o banco de dados
            Call Sub_UpdTablePSM750A()
        End If
    End Sub

    Private Sub txtFrequenciaPV_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtFrequenciaPV.TextChanged

        If txtFrequenciaPV.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtRotMin_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtRotMin.TextChanged

        If txtRotMin.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtRotMax_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtRotMax.TextChanged

        If txtRotMax.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtZero_retrans_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtZero_retrans.TextChanged

        If txtZero_retrans.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtSpan_retrans_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtSpan_retrans.TextChanged

        If txtSpan_retrans.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtRotMinAtuadorFechaSP_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtRotMinAtuadorFechaSP.TextChanged

        If txtRotMinAtuadorFechaSP.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtRotMaxAtuadorAbertoSP_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtRotMaxAtuadorAbertoSP.TextChanged

        If txtRotMaxAtuadorAbertoSP.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtTempExcursaoValSP_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTempExcursaoValSP.TextChanged

        If txtTempExcursaoValSP.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtTempReleLig_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTempReleLig.TextChanged

        If txtTempReleLig.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtTempReleDeslig_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtTempReleDeslig.TextChanged

        If txtTempReleDeslig.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtZonaMorta_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtZonaMorta.TextChanged

        If txtZonaMorta.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtAlarme1SP_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtAlarme1SP.TextChanged

        If txtAlarme1SP.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtHistereseAlarme1_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtHistereseAlarme1.TextChanged

        If txtHistereseAlarme1.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub txtAlarme2SP_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtAlarme2SP.TextChanged

        If txtAlarme2SP.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optAlarme1_Off_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optAlarme1_Off.CheckedChanged

        If optAlarme1_Off.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optAlarme1_Low_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optAlarme1_Low.CheckedChanged

        If optAlarme1_Low.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optAlarme1_High_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optAlarme1_High.CheckedChanged

        If optAlarme1_High.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optAlarme2_Low_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optAlarme2_Low.CheckedChanged

        If optAlarme2_Low.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optAlarme2_High_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optAlarme2_High.CheckedChanged

        If optAlarme2_High.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub optSPLocal_CheckedChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles optSPLocal.CheckedChanged

        If optSPLocal.Focused Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                ' Indica que foi feita alguma modificação
                frmMain.Sub_IndicarMudanca(True)
                ' Indica que precisa atualizar o banco de dados
                Call Sub_UpdTablePSM750A()
            End If
        End If
    End Sub

    Private Sub infoButton_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles infoButton.Click
        ' The text requires the serial to be sent before calibration, and says AD values must not
        ' be registered when the serial is wrong.
        MessageBox.Show("Deve-se enviar o número serial do equipamento" & vbCrLf &
                "antes de prosseguir para a calibração!" & vbCrLf & vbCrLf &
                "O SellaTra registra os valores de AD de todos os equipamentos" & vbCrLf &
                "calibrados para podermos detectar problemas com mais facilidade" & vbCrLf &
                "e melhorar o nosso processo." & vbCrLf &
                "É muito importante que o número serial seja enviado corretamente" & vbCrLf &
                "para identificarmos os equipamentos irregulares." & vbCrLf & vbCrLf &
                "Atenção:" & vbCrLf & vbCrLf &
                "- Para equipamentos novos, envie o novo número serial" & vbCrLf &
                "  corretamente para desbloquear o menu de calibração." & vbCrLf & vbCrLf &
                "- Para equipamentos que já possuem um número serial válido" & vbCrLf &
                "  e serão calibrados novamente, mantenha o mesmo número serial" & vbCrLf &
                "  para desbloquear o menu de calibração." & vbCrLf & vbCrLf &
                "- NÃO REGISTRAR como correto quando houverem valores de AD" & vbCrLf &
                "  não aceitáveis." & vbCrLf & vbCrLf &
                "- NÃO REGISTRAR os valores de AD da calibração se o número serial" & vbCrLf &
                "  do equipamento estiver incorreto (pressione Cancelar ao final da" & vbCrLf &
                "  calibração e altere o número serial antes de salvar novamente).")
    End Sub

    Private Sub btnADLogger_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles btnADLogger.Click
        ' Opens the logger as a modal dialog, so this form waits until it closes.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Public so that other code can unlock calibration. It both shows and enables the group,
    ''' because a group that is only visible would stay unusable if it had been disabled.
    ''' </summary>
    Public Sub liberarCalibração()
        gbCalibracao.Visible = True
        gbCalibracao.Enabled = True
    End Sub

End Class
