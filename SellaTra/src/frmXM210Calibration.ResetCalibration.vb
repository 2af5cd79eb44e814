' Lets the operator wipe the calibration values shown on this form, and builds one calibration
' command for the device. The reset handler asks for confirmation first. Only on Yes does it empty
' each calibration text box and restore its background colour, and it changes nothing but the
' form's controls. The command routine refuses to run while communication polling is active. When
' the online flag bit is set, it appends one framed command, with a timeout and a command index,
' to the shared gAsyncCmmdSend array. Two TextChanged handlers are attached to boxes that the
' reset clears, so clearing those boxes raises them.
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when cmdResetCalib is clicked. After the confirmation it works through plain
    ''' assignments grouped by block. It first clears the texts of the single-channel fields and
    ''' then sets their colours. It then handles the channel groups C1 to C16, setting text and
    ''' colour together for each box. A box added to the form stays untouched by the reset until
    ''' lines for it are added here.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim intResposta As DialogResult = Nothing

        ' The call blocks until the user answers, so no field changes before then. With YesNo
        ' buttons the result is either Yes or No. The prompt asks, in Portuguese, whether the
        ' calibration should really be reset.
        intResposta = MessageBox.Show("Deseja realmente resetar a calibração?", "SellaTra", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only an explicit Yes clears the form; every other result goes to the Else branch.
        If intResposta = System.Windows.Forms.DialogResult.Yes Then

            'ENTRADAS ANALOGICAS
            Me.txtZero44mV.Text = Nothing
            Me.txtZero88mV.Text = Nothing
            Me.txtZero5V.Text = Nothing
            Me.txtZero10V.Text = Nothing
            Me.txtSpan44mV.Text = Nothing
            Me.txtSpanAD44mV.Text = Nothing
            Me.txtSpan88mV.Text = Nothing
            Me.txtSpanAD88mV.Text = Nothing

            'SAIDAS ANALÓGICAS
            Me.txtZeroSaidaAna.Text = Nothing
            Me.txtZeroSaidaAnaAD.Text = Nothing
            Me.txtSpanSAnaTensao.Text = Nothing
            Me.txtSpanSAnaTensaoAD.Text = Nothing
            Me.txtSpanSAnaCorrente.Text = Nothing
            Me.txtSpanSAnaCorrenteAD.Text = Nothing

            'ONE PAC SERIES
            Me.txtSpanCorrente_20mA.Text = Nothing
            Me.txtSpanCorrenteAD_20mA.Text = Nothing

            ' Clears the 5 V and 10 V span pairs and the reference AD field. As in the rest of the
            ' method, only the displayed text is emptied.
            Me.txtSpan5V.Text = Nothing
            Me.txtSpanAD5V.Text = Nothing
            Me.txtSpan10V.Text = Nothing
            Me.txtSpanAD10V.Text = Nothing

            Me.txtTensaoRefAD.Text = Nothing

            ' Sixteen current-span channels, each with a value box and an AD box that share the
            ' channel suffix C1 to C16.
            Me.txtSpanCorrente_20mA_C1.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C1.Text = String.Empty
            Me.txtSpanCorrente_20mA_C2.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C2.Text = String.Empty
            Me.txtSpanCorrente_20mA_C3.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C3.Text = String.Empty
            Me.txtSpanCorrente_20mA_C4.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C4.Text = String.Empty
            Me.txtSpanCorrente_20mA_C5.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C5.Text = String.Empty
            Me.txtSpanCorrente_20mA_C6.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C6.Text = String.Empty
            Me.txtSpanCorrente_20mA_C7.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C7.Text = String.Empty
            Me.txtSpanCorrente_20mA_C8.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C8.Text = String.Empty
            Me.txtSpanCorrente_20mA_C9.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C9.Text = String.Empty
            Me.txtSpanCorrente_20mA_C10.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C10.Text = String.Empty
            Me.txtSpanCorrente_20mA_C11.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C11.Text = String.Empty
            Me.txtSpanCorrente_20mA_C12.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C12.Text = String.Empty
            Me.txtSpanCorrente_20mA_C13.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C13.Text = String.Empty
            Me.txtSpanCorrente_20mA_C14.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C14.Text = String.Empty
            Me.txtSpanCorrente_20mA_C15.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C15.Text = String.Empty
            Me.txtSpanCorrente_20mA_C16.Text = String.Empty
            Me.txtSpanCorrenteAD_20mA_C16.Text = String.Empty

            'PT-100
            Me.txtCorrPT100_800_C1.Text = String.Empty


            ' Clears the 620 mV and the 75 mV line span pairs, each next to its C1 zero AD field.
            Me.txtSpanPT100_620mV.Text = String.Empty
            Me.txtSpanPT100_AD620mV.Text = String.Empty
            Me.txtZeroPT100AD_C1_Linha.Text = String.Empty

            Me.txtSpanPT100_75mV_Linha.Text = String.Empty
            Me.txtSpanPT100_AD75mV_Linha.Text = String.Empty
            Me.txtZeroPT100AD_C1.Text = String.Empty


            'TEMPERATURA AMBIENTE
            Me.txtPT100_1Temp_In.Text = String.Empty
            Me.txtPT100_1Temp_Out.Text = String.Empty


            'ENTRADAS ANALÓGICAS
            Me.txtZero44mV.BackColor = SystemColors.Control
            Me.txtZero88mV.BackColor = SystemColors.Control
            Me.txtZero5V.BackColor = SystemColors.Control
            Me.txtZero10V.BackColor = SystemColors.Control
            Me.txtSpan44mV.BackColor = SystemColors.Control
            Me.txtSpanAD44mV.BackColor = SystemColors.Control
            Me.txtSpan88mV.BackColor = SystemColors.Control
            Me.txtSpanAD88mV.BackColor = SystemColors.Control

            'SAIDAS ANALÓGICAS
            Me.txtZeroSaidaAna.BackColor = SystemColors.Window
            Me.txtZeroSaidaAnaAD.BackColor = SystemColors.Control
            Me.txtSpanSAnaTensao.BackColor = SystemColors.Control
            Me.txtSpanSAnaTensaoAD.BackColor = SystemColors.Control
            Me.txtSpanSAnaCorrente.BackColor = SystemColors.Control
            Me.txtSpanSAnaCorrenteAD.BackColor = SystemColors.Control

            ' This single 20 mA span pair gets its colour under the analog output heading,
            ' although its text was cleared under the ONE PAC heading above. The heading comments
            ' have no effect on behaviour.
            Me.txtSpanCorrente_20mA.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA.BackColor = SystemColors.Control

            'ONE PAC SERIES
            Me.txtSpan5V.BackColor = SystemColors.Control
            Me.txtSpanAD5V.BackColor = SystemColors.Control
            Me.txtSpan10V.BackColor = SystemColors.Control
            Me.txtSpanAD10V.BackColor = SystemColors.Control

            ' txtTensaoRefAD is the second box that goes back to the Window colour.
            Me.txtTensaoRefAD.BackColor = SystemColors.Window

            ' Restores the colours of the current-span pairs one channel at a time, in the same C1
            ' to C16 order used for their texts.
            Me.txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C2.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C2.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C3.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C3.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C4.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C4.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C5.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C5.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C6.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C6.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C7.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C7.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C8.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C8.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C9.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C9.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C10.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C10.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C11.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C11.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C12.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C12.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C13.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C13.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C14.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C14.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C15.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C15.BackColor = SystemColors.Control

            Me.txtSpanCorrente_20mA_C16.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C16.BackColor = SystemColors.Control

            ' Restores the colours of the PT-100 fields whose texts the first block cleared, in
            ' the same order as that block.
            Me.txtCorrPT100_800_C1.BackColor = SystemColors.Control

            Me.txtSpanPT100_620mV.BackColor = SystemColors.Control
            Me.txtSpanPT100_AD620mV.BackColor = SystemColors.Control

            Me.txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            Me.txtSpanPT100_75mV_Linha.BackColor = SystemColors.Control
            Me.txtSpanPT100_AD75mV_Linha.BackColor = SystemColors.Control

            Me.txtZeroPT100AD_C1.BackColor = SystemColors.Control

            'TEMPERATURA AMBIENTE
            Me.txtPT100_1Temp_In.BackColor = SystemColors.Window
            Me.txtPT100_1Temp_Out.BackColor = SystemColors.Control


            '-------------------------------------- ONE PAC SERIES -------------------
            txtSpanCorrente_20mA_C1.Text = ""
            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C2.Text = ""
            txtSpanCorrente_20mA_C2.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C3.Text = ""
            txtSpanCorrente_20mA_C3.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C4.Text = ""
            txtSpanCorrente_20mA_C4.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C5.Text = ""
            txtSpanCorrente_20mA_C5.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C6.Text = ""
            txtSpanCorrente_20mA_C6.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C7.Text = ""
            txtSpanCorrente_20mA_C7.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C8.Text = ""
            txtSpanCorrente_20mA_C8.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C9.Text = ""
            txtSpanCorrente_20mA_C9.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C10.Text = ""
            txtSpanCorrente_20mA_C10.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C11.Text = ""
            txtSpanCorrente_20mA_C11.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C12.Text = ""
            txtSpanCorrente_20mA_C12.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C13.Text = ""
            txtSpanCorrente_20mA_C13.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C14.Text = ""
            txtSpanCorrente_20mA_C14.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C15.Text = ""
            txtSpanCorrente_20mA_C15.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C16.Text = ""
            txtSpanCorrente_20mA_C16.BackColor = SystemColors.Control

            'ONE PAC SERIES - Canais de Entrada Analógica de Corrente
            txtSpanCorrenteAD_20mA_C1.Text = ""
            txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C2.Text = ""
            txtSpanCorrenteAD_20mA_C2.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C3.Text = ""
            txtSpanCorrenteAD_20mA_C3.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C4.Text = ""
            txtSpanCorrenteAD_20mA_C4.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C5.Text = ""
            txtSpanCorrenteAD_20mA_C5.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C6.Text = ""
            txtSpanCorrenteAD_20mA_C6.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C7.Text = ""
            txtSpanCorrenteAD_20mA_C7.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C8.Text = ""
            txtSpanCorrenteAD_20mA_C8.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C9.Text = ""
            txtSpanCorrenteAD_20mA_C9.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C10.Text = ""
            txtSpanCorrenteAD_20mA_C10.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C11.Text = ""
            txtSpanCorrenteAD_20mA_C11.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C12.Text = ""
            txtSpanCorrenteAD_20mA_C12.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C13.Text = ""
            txtSpanCorrenteAD_20mA_C13.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C14.Text = ""
            txtSpanCorrenteAD_20mA_C14.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C15.Text = ""
            txtSpanCorrenteAD_20mA_C15.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C16.Text = ""
            txtSpanCorrenteAD_20mA_C16.BackColor = SystemColors.Control

            'ONE PAC SERIES - Canais de Saída Analógica de Corrente
            txtZeroCorrente_20mA_C1.Text = ""
            txtZeroCorrente_20mA_C1.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C2.Text = ""
            txtZeroCorrente_20mA_C2.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C3.Text = ""
            txtZeroCorrente_20mA_C3.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C4.Text = ""
            txtZeroCorrente_20mA_C4.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C5.Text = ""
            txtZeroCorrente_20mA_C5.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C6.Text = ""
            txtZeroCorrente_20mA_C6.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C7.Text = ""
            txtZeroCorrente_20mA_C7.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C8.Text = ""
            txtZeroCorrente_20mA_C8.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C9.Text = ""
            txtZeroCorrente_20mA_C9.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C10.Text = ""
            txtZeroCorrente_20mA_C10.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C11.Text = ""
            txtZeroCorrente_20mA_C11.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C12.Text = ""
            txtZeroCorrente_20mA_C12.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C13.Text = ""
            txtZeroCorrente_20mA_C13.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C14.Text = ""
            txtZeroCorrente_20mA_C14.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C15.Text = ""
            txtZeroCorrente_20mA_C15.BackColor = SystemColors.Control
            txtZeroCorrente_20mA_C16.Text = ""
            txtZeroCorrente_20mA_C16.BackColor = SystemColors.Control

            'ONE PAC SERIES - Canais de Saída Analógica de Corrente
            txtZeroCorrenteAD_20mA_C1.Text = ""
            txtZeroCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C2.Text = ""
            txtZeroCorrenteAD_20mA_C2.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C3.Text = ""
            txtZeroCorrenteAD_20mA_C3.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C4.Text = ""
            txtZeroCorrenteAD_20mA_C4.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C5.Text = ""
            txtZeroCorrenteAD_20mA_C5.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C6.Text = ""
            txtZeroCorrenteAD_20mA_C6.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C7.Text = ""
            txtZeroCorrenteAD_20mA_C7.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C8.Text = ""
            txtZeroCorrenteAD_20mA_C8.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C9.Text = ""
            txtZeroCorrenteAD_20mA_C9.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C10.Text = ""
            txtZeroCorrenteAD_20mA_C10.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C11.Text = ""
            txtZeroCorrenteAD_20mA_C11.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C12.Text = ""
            txtZeroCorrenteAD_20mA_C12.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C13.Text = ""
            txtZeroCorrenteAD_20mA_C13.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C14.Text = ""
            txtZeroCorrenteAD_20mA_C14.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C15.Text = ""
            txtZeroCorrenteAD_20mA_C15.BackColor = SystemColors.Control
            txtZeroCorrenteAD_20mA_C16.Text = ""
            txtZeroCorrenteAD_20mA_C16.BackColor = SystemColors.Control

            'ONE PAC SERIES - Calibração PT-100
            txtZeroPT100AD_C1.Text = ""
            txtZeroPT100AD_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C2.Text = ""
            txtZeroPT100AD_C2.BackColor = SystemColors.Control
            txtZeroPT100AD_C3.Text = ""
            txtZeroPT100AD_C3.BackColor = SystemColors.Control
            txtZeroPT100AD_C4.Text = ""
            txtZeroPT100AD_C4.BackColor = SystemColors.Control
            txtZeroPT100AD_C5.Text = ""
            txtZeroPT100AD_C5.BackColor = SystemColors.Control
            txtZeroPT100AD_C6.Text = ""
            txtZeroPT100AD_C6.BackColor = SystemColors.Control
            txtZeroPT100AD_C7.Text = ""
            txtZeroPT100AD_C7.BackColor = SystemColors.Control
            txtZeroPT100AD_C8.Text = ""
            txtZeroPT100AD_C8.BackColor = SystemColors.Control
            txtZeroPT100AD_C9.Text = ""
            txtZeroPT100AD_C9.BackColor = SystemColors.Control
            txtZeroPT100AD_C10.Text = ""
            txtZeroPT100AD_C10.BackColor = SystemColors.Control
            txtZeroPT100AD_C11.Text = ""
            txtZeroPT100AD_C11.BackColor = SystemColors.Control
            txtZeroPT100AD_C12.Text = ""
            txtZeroPT100AD_C12.BackColor = SystemColors.Control
            txtZeroPT100AD_C13.Text = ""
            txtZeroPT100AD_C13.BackColor = SystemColors.Control
            txtZeroPT100AD_C14.Text = ""
            txtZeroPT100AD_C14.BackColor = SystemColors.Control
            txtZeroPT100AD_C15.Text = ""
            txtZeroPT100AD_C15.BackColor = SystemColors.Control
            txtZeroPT100AD_C16.Text = ""
            txtZeroPT100AD_C16.BackColor = SystemColors.Control

            'ONE PAC SERIES - Calibração PT-100 (Linha)
            txtZeroPT100AD_C1_Linha.Text = ""
            txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C2_Linha.Text = ""
            txtZeroPT100AD_C2_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C3_Linha.Text = ""
            txtZeroPT100AD_C3_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C4_Linha.Text = ""
            txtZeroPT100AD_C4_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C5_Linha.Text = ""
            txtZeroPT100AD_C5_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C6_Linha.Text = ""
            txtZeroPT100AD_C6_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C7_Linha.Text = ""
            txtZeroPT100AD_C7_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C8_Linha.Text = ""
            txtZeroPT100AD_C8_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C9_Linha.Text = ""
            txtZeroPT100AD_C9_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C10_Linha.Text = ""
            txtZeroPT100AD_C10_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C11_Linha.Text = ""
            txtZeroPT100AD_C11_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C12_Linha.Text = ""
            txtZeroPT100AD_C12_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C13_Linha.Text = ""
            txtZeroPT100AD_C13_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C14_Linha.Text = ""
            txtZeroPT100AD_C14_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C15_Linha.Text = ""
            txtZeroPT100AD_C15_Linha.BackColor = SystemColors.Control
            txtZeroPT100AD_C16_Linha.Text = ""
            txtZeroPT100AD_C16_Linha.BackColor = SystemColors.Control

            ' The PT-100 correction boxes for all sixteen channels. Clearing C6, C7 and C10 raises
            ' txtCorrPT100mA_TextChanged for each of them that held text.
            txtCorrPT100_800_C1.Text = ""
            txtCorrPT100_800_C1.BackColor = SystemColors.Control
            txtCorrPT100_800_C2.Text = ""
            txtCorrPT100_800_C2.BackColor = SystemColors.Control
            txtCorrPT100_800_C3.Text = ""
            txtCorrPT100_800_C3.BackColor = SystemColors.Control
            txtCorrPT100_800_C4.Text = ""
            txtCorrPT100_800_C4.BackColor = SystemColors.Control
            txtCorrPT100_800_C5.Text = ""
            txtCorrPT100_800_C5.BackColor = SystemColors.Control
            txtCorrPT100_800_C6.Text = ""
            txtCorrPT100_800_C6.BackColor = SystemColors.Control
            txtCorrPT100_800_C7.Text = ""
            txtCorrPT100_800_C7.BackColor = SystemColors.Control
            txtCorrPT100_800_C8.Text = ""
            txtCorrPT100_800_C8.BackColor = SystemColors.Control
            txtCorrPT100_800_C9.Text = ""
            txtCorrPT100_800_C9.BackColor = SystemColors.Control
            txtCorrPT100_800_C10.Text = ""
            txtCorrPT100_800_C10.BackColor = SystemColors.Control
            txtCorrPT100_800_C11.Text = ""
            txtCorrPT100_800_C11.BackColor = SystemColors.Control
            txtCorrPT100_800_C12.Text = ""
            txtCorrPT100_800_C12.BackColor = SystemColors.Control
            txtCorrPT100_800_C13.Text = ""
            txtCorrPT100_800_C13.BackColor = SystemColors.Control
            txtCorrPT100_800_C14.Text = ""
            txtCorrPT100_800_C14.BackColor = SystemColors.Control
            txtCorrPT100_800_C15.Text = ""
            txtCorrPT100_800_C15.BackColor = SystemColors.Control
            txtCorrPT100_800_C16.Text = ""
            txtCorrPT100_800_C16.BackColor = SystemColors.Control

        Else
            ' A No answer leaves the handler without touching any field, so the form keeps the
            ' values it showed.
            If intResposta = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler is shared by the TextChanged events of three correction boxes, C6, C7 and C10,
    ''' and sender tells which box changed. The reset above raises it for each of those boxes that
    ''' held text.
    ''' </summary>
    Private Sub txtCorrPT100mA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCorrPT100_800_C6.TextChanged, txtCorrPT100_800_C7.TextChanged, txtCorrPT100_800_C10.TextChanged

    End Sub

    ''' <summary>
    ''' Attached to the TextChanged event of txtZeroSaidaAna. It therefore also runs when the reset
    ''' empties that box while the box holds text.
    ''' </summary>
    Private Sub txtZeroSaidaAna_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZeroSaidaAna.TextChanged

    End Sub

    ''' <summary>
    ''' Does not send anything itself. It queues one command by appending an entry to the shared
    ''' gAsyncCmmdSend array, and the entry's CommandIndex identifies the command. Nothing is queued
    ''' while polling is active or when the online bit is clear.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Holds the slot number of the new entry in gAsyncCmmdSend.
        Dim intIndex As Long
        Dim CmmdSend As String = ""

        ' While communication polling runs, the routine shows a localized notice and returns
        ' before it touches the array.
        If gblnIsCommPolling.IsCommPoll Then
            ' The message text is looked up by adding the current language number to the base
            ' index 133, so each language's string sits at its own offset from that base.
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)

            Exit Sub
        End If

        ' And is a bitwise test here. The branch runs only when gintOnLineStatus shares at least
        ' one set bit with gcstOnlineState, which gives a nonzero result. When offline, nothing is
        ' queued and no message is shown.
        If gintOnLineStatus And gcstOnlineState Then

            Dim Value As Single = 0
            Dim Buffer As String = ""

            ' UBound gives the last index in use, so the new entry goes one past it. With entries
            ' at 0 to 2, UBound is 2 and the new entry gets index 3.
            intIndex = UBound(gAsyncCmmdSend) + 1
            ' ReDim Preserve grows the array by one slot and keeps the existing entries. Without
            ' Preserve, the commands queued earlier would be wiped.
            ReDim Preserve gAsyncCmmdSend(intIndex)

            ' Two zero characters that end the frame.
            Buffer = Chr(0) & Chr(0)
            ' The frame holds, in order: the gbytID character, '@', the value of
            ' gintSenhaCalibDM310 as high byte then low byte, &H12, 2, and the two characters of
            ' Buffer, eight characters in all. The split uses integer division and Mod: for a
            ' value of 1000, 1000 \ 256 = 3 and 1000 Mod 256 = 232.
            CmmdSend = Chr(gbytID) & "@" & _
                        Chr(gintSenhaCalibDM310 \ 256) & _
                        Chr(gintSenhaCalibDM310 Mod 256) & Chr(&H12) & Chr(2) & Buffer

            ' The Buffer field of the new entry holds the whole frame as one string.
            gAsyncCmmdSend(intIndex).Buffer = CmmdSend
            ' Each entry carries its own TimeOut, and this command uses 1000.
            gAsyncCmmdSend(intIndex).TimeOut = 1000
            ' This constant tags the entry so that this command can be told apart from the other
            ' entries in the array.
            gAsyncCmmdSend(intIndex).CommandIndex = gcstAsyncOLSendDM310CorrPT100mAC3

        End If

    End Sub

End Class
