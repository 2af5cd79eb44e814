Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form


    Private Sub cmbNovoBaudRateP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoBaudRateP1.SelectedIndexChanged

        Dim intTMP, intDParidade, intSelOpt As Integer

        ' Only equipment type 2 gets a recalculated delay on port 1. The port 2 handler has no
        ' such check.
        If (gtypCmdLook.intTipoEquipamento = 2) = False Then
            Exit Sub
        End If

        ' While this flag is set, selection changes leave the delay untouched.
        If fblnFlagDoNothing = True Then
            Exit Sub
        End If

        Dim lngRFirmVers As Integer = 0 'Numero da revisao do firmware
        Dim lngFirmVers As Integer = 0 'Versao do Firmware
        Dim lngFirmComp As Integer = 0 'Compatibilidade do firmware
        Dim fblnResult As Boolean

        Dim intSalt As Integer

        Try
            fblnResult = FunGetFirmwareVersion(lngRFirmVers, lngFirmVers, lngFirmComp)
#If DEBUG Then
            ' Debug builds always take the V1 formula, whatever firmware the device reports.
            lngFirmVers = 1
#End If
            ' CInt throws on empty or non-numeric text, which ends in the error message with the
            ' delay unchanged.
            intTMP = CInt(Me.txtAtualBaudRateP1.Text)
            intDParidade = CInt(Me.txtDR1Atual.Text)
            ' A lower index gives a longer delay. An index of -1 (no selection) matches no branch,
            ' so nothing changes.
            intSelOpt = Me.cmbNovoBaudRateP1.SelectedIndex
            intSalt = 0
            ' In V1 the delay is a fixed offset per speed plus the factor. For example, index 2
            ' with factor 4 gives 3 + 4 = 7.
            If lngFirmVers >= 1 Then
                intSalt = FunGetFatorDelayV1(intTMP, intDParidade)
                ' Setting Minimum before Value matters because NumericUpDown throws when Value is
                ' set outside Minimum..Maximum. Each minimum equals the delay for a factor of 0,
                ' so a negative factor, or a sum above Maximum, throws and lands in the Catch. By
                ' then the raised Minimum is already applied.
                If intSelOpt >= 3 Then
                    'Você está baixando a velocidade da serial!
                    'Comportamento aumentar em um a cada dois
                    Me.nUDDelayRespostaP1.Minimum = 2
                    Me.nUDDelayRespostaP1.Value = intSalt + 2
                ElseIf intSelOpt = 2 Then
                    'Você está baixando a velocidade da serial!
                    'Comportamento aumentar em um a cada dois
                    Me.nUDDelayRespostaP1.Minimum = 3
                    Me.nUDDelayRespostaP1.Value = intSalt + 3
                ElseIf intSelOpt = 1 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 4
                    Me.nUDDelayRespostaP1.Value = intSalt + 4
                ElseIf intSelOpt = 0 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 5
                    Me.nUDDelayRespostaP1.Value = intSalt + 5
                End If
            Else
                ' Without V1, the delay is three times (speed step + factor). For example, index 0
                ' with factor 2 gives (5 + 2) * 3 = 21.
                intSalt = FunGetFatorDelay(intTMP, intDParidade)
                If intSelOpt >= 3 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 3
                    Me.nUDDelayRespostaP1.Value = (1 + intSalt) * 3
                ElseIf intSelOpt = 2 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 6
                    Me.nUDDelayRespostaP1.Value = (2 + intSalt) * 3
                ElseIf intSelOpt = 1 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 9
                    Me.nUDDelayRespostaP1.Value = (3 + intSalt) * 3
                ElseIf intSelOpt = 0 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP1.Minimum = 15
                    Me.nUDDelayRespostaP1.Value = (5 + intSalt) * 3
                End If
            End If

        Catch ex As Exception
            ' Any failure, including an out-of-range delay, shows only this generic message.
            MsgBox("Error interno!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmbNovoBaudRateP2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoBaudRateP2.KeyPress
        ' Replacing the key with a null char discards typing, so only list items can be chosen.
        e.KeyChar = ControlChars.NullChar
    End Sub

    Private Sub cmbNovoBaudRateP2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoBaudRateP2.SelectedIndexChanged

        If fblnFlagDoNothing = True Then
            Exit Sub
        End If

        Dim lngRFirmVers As Integer = 0 'Numero da revisao do firmware
        Dim lngFirmVers As Integer = 0 'Versao do Firmware
        Dim lngFirmComp As Integer = 0 'Compatibilidade do firmware
        Dim fblnResult As Boolean

        Dim intTMP, intDParidade, intSelOpt As Integer
        Dim intSalt As Integer


        Try
            ' Here the texts are parsed before the firmware query, so bad text skips that query.
            intTMP = CInt(Me.txtAtualBaudRateP2.Text)
            intDParidade = CInt(Me.txtDR2Atual.Text)

            fblnResult = FunGetFirmwareVersion(lngRFirmVers, lngFirmVers, lngFirmComp)
#If DEBUG Then
            lngFirmVers = 1
#End If

            intSalt = 0
            intSelOpt = Me.cmbNovoBaudRateP2.SelectedIndex
            ' Same offsets and minimums as port 1, applied to the port 2 control.
            If lngFirmVers >= 1 Then
                intSalt = FunGetFatorDelayV1(intTMP, intDParidade)
                If intSelOpt >= 3 Then
                    'Você está baixando a velocidade da serial!
                    'Comportamento aumentar em um a cada dois
                    Me.nUDDelayRespostaP2.Minimum = 2
                    Me.nUDDelayRespostaP2.Value = intSalt + 2
                ElseIf intSelOpt = 2 Then
                    'Você está baixando a velocidade da serial!
                    'Comportamento aumentar em um a cada dois
                    Me.nUDDelayRespostaP2.Minimum = 3
                    Me.nUDDelayRespostaP2.Value = intSalt + 3
                ElseIf intSelOpt = 1 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 4
                    Me.nUDDelayRespostaP2.Value = intSalt + 4
                ElseIf intSelOpt = 0 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 5
                    Me.nUDDelayRespostaP2.Value = intSalt + 5
                End If
            Else
                ' Same multiply-by-three rule as port 1. For example, index 3 or higher with
                ' factor 0 gives exactly the minimum of 3.
                intSalt = FunGetFatorDelay(intTMP, intDParidade)
                If intSelOpt >= 3 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 3
                    Me.nUDDelayRespostaP2.Value = (1 + intSalt) * 3
                ElseIf intSelOpt = 2 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 6
                    Me.nUDDelayRespostaP2.Value = (2 + intSalt) * 3
                ElseIf intSelOpt = 1 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 9
                    Me.nUDDelayRespostaP2.Value = (3 + intSalt) * 3
                ElseIf intSelOpt = 0 Then
                    'Você está baixando a velocidade da serial!
                    Me.nUDDelayRespostaP2.Minimum = 15
                    Me.nUDDelayRespostaP2.Value = (5 + intSalt) * 3
                End If
            End If
        Catch ex As Exception
            MsgBox("Error interno!", MsgBoxStyle.Critical)
        End Try


    End Sub

    Private Sub cmbNovoParidadeP1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoParidadeP1.KeyPress
        e.KeyChar = ControlChars.NullChar
    End Sub

    Private Sub cmbNovoParidadeP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoParidadeP1.SelectedIndexChanged

    End Sub

    Private Sub cmbNovoParidadeP2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoParidadeP2.KeyPress
        e.KeyChar = ControlChars.NullChar
    End Sub

    Private Sub cmbNovoParidadeP2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoParidadeP2.SelectedIndexChanged

    End Sub

    Private Sub lblNovoP1BR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNovoP1BR.Click

    End Sub

    Private Sub nUDDelayRespostaP1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDelayRespostaP1.ValueChanged

    End Sub

End Class
