' Gathers the A/D calibration readings typed into this form and passes them, with the device
' serial, the operator's verdict, a colour status and firmware and application version strings, to
' frmADLogger. passDataADLogger first reads the firmware version and the device type code, and
' goes on only for firmware 2.9 or newer. Types 5 and 6 each have their own branch, differing in
' how many current channels they read and which logging method they call. Each branch checks that
' its fields are filled, asks the operator to confirm, derives the status from the field colours,
' converts the text to integers and makes one logging call.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only as far as its guards allow: an older firmware, a type code other than 5 or 6, any
    ''' empty required field or a Cancel answer each ends the routine without a logging call.
    ''' </summary>
    Private Sub passDataADLogger()

        ' Filled by FunGetFirmwareVersion with the major, minor and third parts of the firmware
        ' version; inB and inB1 also drive the version gate below.
        Dim inB, inB1, inB2 As Integer
        Dim FirmVer, strData As String

        ' Device type code; starting it at 0 means that if the lookup leaves it unchanged, neither
        ' branch is taken.
        Dim TipoEqui As Integer
        Dim Equipamento As String
        ' 1 when the operator answers Yes and 0 for No; it is passed as the second argument of the
        ' logging call.
        Dim StartStop As Integer
        Dim SV_A00 As Integer
        Dim SV_A01 As Integer
        Dim SV_A02 As Integer
        Dim SV_A46 As Integer
        Dim SV_A47 As Integer
        Dim SV_B92 As Integer
        Dim SV_C75 As Integer
        Dim SV_C76 As Integer
        Dim SV_C42 As Integer
        Dim svT62 As Integer
        Dim SV_C77 As Integer
        ' Holds "VERDE" or "VERMELHO", computed from the field colours independently of the
        ' operator's answer.
        Dim Temp As String

        Dim SV_C45 As Integer
        Dim SV_C51 As Integer
        Dim SV_C57 As Integer
        Dim SV_C03 As Integer
        Dim SV_C09 As Integer
        Dim SV_C15 As Integer
        Dim SV_C21 As Integer
        Dim SV_C27 As Integer
        Dim SV_C33 As Integer
        Dim SV_C39 As Integer
        Dim SV_C46 As Integer
        Dim SV_C52 As Integer
        Dim SV_C58 As Integer
        Dim SV_C04 As Integer
        Dim SV_C10 As Integer
        Dim SV_C16 As Integer
        Dim SV_C22 As Integer
        Dim SV_C28 As Integer
        Dim SV_C34 As Integer
        Dim SV_C40 As Integer


        ' Used only by the type 6 branch, where it carries the Cu10 zero reading; SV_C02 is used
        ' only by the type 5 branch.
        Dim SV_V37 As Integer
        Dim SV_C02 As Integer

        ' Four-part application version sent with each record, built just before the logging call.
        Dim StrVersionSap As String
        ' A False result builds the dotted version from the three parts, e.g. 2, 9 and 3 give
        ' "2.9.3"; a True result leaves FirmVer empty.
        If Not FunGetFirmwareVersion(inB, inB1, inB2) Then
            FirmVer = inB & "." & inB1 & "." & inB2
        Else
            FirmVer = ""
        End If

        ' Both values are reset before the lookup so that the call starts from known values.
        TipoEqui = 0
        Equipamento = ""
        Call Sub_GetIDandNomeEqui(TipoEqui, Equipamento)

        ' Accepts firmware 2.9 and newer: 2.9.x and 3.0.x pass, while 2.8.x fails because its
        ' major is 2 and its minor is below 9.
        If (inB > 2 Or (inB = 2 And inB1 >= 9)) Then

            ' Type 5 reads sixteen 20 mA current channels, C1 to C16, and logs through
            ' DM310_16V2ADLog.
            If (TipoEqui = 5) Then

                ' Every reading, including the PT100 temperature text, must be non-empty before
                ' the operator is asked anything. A non-empty field can still hold non-numeric
                ' text, which the CInt conversions below reject by raising an exception that
                ' leaves the routine before the logging call.
                If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And _
                   txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And _
                   txtZero20mA.Text <> "" And txtSpanSAnaCorrenteAD.Text <> "" And txtZero176mV.Text <> "" And _
                   txtSpanAD176mV.Text <> "" And txtPT100_1Temp_Out.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C3.Text <> "" And txtSpanCorrenteAD_20mA_C4.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C7.Text <> "" And txtSpanCorrenteAD_20mA_C8.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C11.Text <> "" And txtSpanCorrenteAD_20mA_C12.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C13.Text <> "" And txtSpanCorrenteAD_20mA_C14.Text <> "" And _
                   txtSpanCorrenteAD_20mA_C15.Text <> "" And txtSpanCorrenteAD_20mA_C16.Text <> "" And _
                   txtZeroPT100AD_1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" And _
                   txtZeroCu10AD.Text <> "" And txtSpanCu10AD.Text <> "" Then

                    Dim dialog As DialogResult
                    ' The three buttons map to a successful calibration, a faulty device, or not
                    ' recording yet; only Cancel stops here.
                    dialog = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If dialog = DialogResult.Yes Then StartStop = 1
                    If dialog = DialogResult.No Then StartStop = 0
                    If dialog = DialogResult.Cancel Then Exit Sub


                    ' The status is "VERDE" only when every checked field still has the DefColorOK
                    ' background. A single field with any other colour makes it "VERMELHO", even
                    ' when the operator answered Yes.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                    txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                    txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                    txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And txtZeroPT100AD_1.BackColor = DefColorOK And _
                    txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK And txtSpanCu10AD.BackColor = DefColorOK Then
                        Temp = "VERDE"
                    Else
                        Temp = "VERMELHO"
                    End If


                    ' CInt rounds fractional text to the nearest even integer, so "12.5" becomes
                    ' 12 and "13.5" becomes 14. The variable names do not follow the field order,
                    ' so each field is tied to its slot in the call only by the variable it is
                    ' stored in.
                    SV_C45 = CInt(txtZero10V.Text)
                    SV_C03 = CInt(txtZero5V.Text)
                    SV_C09 = CInt(txtZero88mV.Text)
                    SV_C15 = CInt(txtZero44mV.Text)
                    SV_C21 = CInt(txtSpanAD44mV.Text)
                    SV_C27 = CInt(txtSpanAD88mV.Text)
                    SV_C33 = CInt(txtSpanAD10V.Text)
                    SV_C39 = CInt(txtSpanAD5V.Text)

                    SV_C22 = CInt(txtZero20mA.Text)
                    SV_C28 = CInt(txtZero176mV.Text)
                    SV_C34 = CInt(txtSpanAD176mV.Text)
                    SV_C40 = CInt(txtSpanSAnaCorrenteAD.Text)
                    ' The PT100 temperature is kept as text and passed unconverted.
                    strData = txtPT100_1Temp_Out.Text

                    ' The sixteen current-channel spans are stored in variables whose names are
                    ' unrelated to the channel numbers. Channel C10 goes to svT62 and C12 to
                    ' SV_C46, for example.
                    SV_A00 = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                    SV_A01 = CInt(txtSpanCorrenteAD_20mA_C2.Text)
                    SV_A02 = CInt(txtSpanCorrenteAD_20mA_C3.Text)
                    SV_A46 = CInt(txtSpanCorrenteAD_20mA_C4.Text)
                    SV_A47 = CInt(txtSpanCorrenteAD_20mA_C5.Text)
                    SV_B92 = CInt(txtSpanCorrenteAD_20mA_C6.Text)
                    SV_C75 = CInt(txtSpanCorrenteAD_20mA_C7.Text)
                    SV_C76 = CInt(txtSpanCorrenteAD_20mA_C8.Text)
                    SV_C42 = CInt(txtSpanCorrenteAD_20mA_C9.Text)
                    svT62 = CInt(txtSpanCorrenteAD_20mA_C10.Text)
                    SV_C77 = CInt(txtSpanCorrenteAD_20mA_C11.Text)
                    SV_C46 = CInt(txtSpanCorrenteAD_20mA_C12.Text)
                    SV_C51 = CInt(txtSpanCorrenteAD_20mA_C13.Text)
                    SV_C57 = CInt(txtSpanCorrenteAD_20mA_C14.Text)
                    SV_C52 = CInt(txtSpanCorrenteAD_20mA_C15.Text)
                    SV_C58 = CInt(txtSpanCorrenteAD_20mA_C16.Text)

                    ' In this branch the Cu10 zero reading goes to SV_C16 and the Cu10 span to
                    ' SV_C02; the type 6 branch uses a different mapping.
                    SV_C04 = CInt(txtZeroPT100AD_1.Text)
                    SV_C10 = CInt(txtSpanPT100_AD620mV.Text)
                    SV_C16 = CInt(txtZeroCu10AD.Text)
                    SV_C02 = CInt(txtSpanCu10AD.Text)

                    StrVersionSap = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

                    ' The arguments are positional, so their order must match the parameter order
                    ' of DM310_16V2ADLog exactly. The serial comes from the numeric up-down, whose
                    ' Decimal value CInt rounds to an integer.
                    frmADLogger.DM310_16V2ADLog(CInt(nUDSerial.Value), StartStop, Temp, SV_C45, SV_C03, SV_C09, SV_C15, SV_C21, SV_C27, SV_C33, SV_C39, SV_C22, SV_C28, SV_C34, SV_C40, _
                                                strData, SV_A00, SV_A01, SV_A02, SV_A46, SV_A47, SV_B92, SV_C75, SV_C76, SV_C42, svT62, SV_C77, SV_C46, _
                                                SV_C51, SV_C57, SV_C52, SV_C58, SV_C04, SV_C10, SV_C16, SV_C02, FirmVer, StrVersionSap)
                End If
            ElseIf (TipoEqui = 6) Then

                ' Type 6 has ten current channels, so this check stops at C10. It otherwise covers
                ' the same voltage, current, PT100 and Cu10 fields as type 5.
                If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero88mV.Text <> "" And txtZero44mV.Text <> "" And _
                txtSpanAD44mV.Text <> "" And txtSpanAD88mV.Text <> "" And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And _
                txtZero20mA.Text <> "" And txtSpanSAnaCorrenteAD.Text <> "" And txtZero176mV.Text <> "" And _
                txtSpanAD176mV.Text <> "" And txtPT100_1Temp_Out.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And txtSpanCorrenteAD_20mA_C2.Text <> "" And _
                txtSpanCorrenteAD_20mA_C3.Text <> "" And txtSpanCorrenteAD_20mA_C4.Text <> "" And _
                txtSpanCorrenteAD_20mA_C5.Text <> "" And txtSpanCorrenteAD_20mA_C6.Text <> "" And _
                txtSpanCorrenteAD_20mA_C7.Text <> "" And txtSpanCorrenteAD_20mA_C8.Text <> "" And _
                txtSpanCorrenteAD_20mA_C9.Text <> "" And txtSpanCorrenteAD_20mA_C10.Text <> "" And _
                txtZeroPT100AD_1.Text <> "" And txtSpanPT100_AD620mV.Text <> "" And _
                txtZeroCu10AD.Text <> "" And txtSpanCu10AD.Text <> "" Then


                    ' Same confirmation as the type 5 branch: Yes gives 1, No gives 0 and Cancel
                    ' returns without logging.
                    Dim dialog As DialogResult
                    dialog = MessageBox.Show("A calibração foi concluída com sucesso?" + vbCrLf + vbCrLf + "Sim, os valores de AD estão corretos e o equipamento foi calibrado." + vbCrLf + "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." + vbCrLf + "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," + vbCrLf + "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    If dialog = DialogResult.Yes Then StartStop = 1
                    If dialog = DialogResult.No Then StartStop = 0
                    If dialog = DialogResult.Cancel Then Exit Sub

                    ' The colour check covers the same fields as the emptiness check above, so
                    ' channels C11 to C16 do not affect the status for this type.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                    txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                    txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                    txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And _
                    txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtZeroPT100AD_1.BackColor = DefColorOK And _
                    txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK And txtSpanCu10AD.BackColor = DefColorOK Then
                        Temp = "VERDE"
                    Else
                        Temp = "VERMELHO"
                    End If

                    ' Voltage and current zero and span readings use the same variables as in type
                    ' 5, so the first part of the argument list lines up with the other logging
                    ' method.
                    SV_C45 = CInt(txtZero10V.Text)
                    SV_C03 = CInt(txtZero5V.Text)
                    SV_C09 = CInt(txtZero88mV.Text)
                    SV_C15 = CInt(txtZero44mV.Text)
                    SV_C21 = CInt(txtSpanAD44mV.Text)
                    SV_C27 = CInt(txtSpanAD88mV.Text)
                    SV_C33 = CInt(txtSpanAD10V.Text)
                    SV_C39 = CInt(txtSpanAD5V.Text)

                    SV_C22 = CInt(txtZero20mA.Text)
                    SV_C28 = CInt(txtZero176mV.Text)
                    SV_C34 = CInt(txtSpanAD176mV.Text)
                    SV_C40 = CInt(txtSpanSAnaCorrenteAD.Text)
                    strData = txtPT100_1Temp_Out.Text

                    ' Only channels C1 to C10 are read here, into the same variables the type 5
                    ' branch uses for those channels.
                    SV_A00 = CInt(txtSpanCorrenteAD_20mA_C1.Text)
                    SV_A01 = CInt(txtSpanCorrenteAD_20mA_C2.Text)
                    SV_A02 = CInt(txtSpanCorrenteAD_20mA_C3.Text)
                    SV_A46 = CInt(txtSpanCorrenteAD_20mA_C4.Text)
                    SV_A47 = CInt(txtSpanCorrenteAD_20mA_C5.Text)
                    SV_B92 = CInt(txtSpanCorrenteAD_20mA_C6.Text)
                    SV_C75 = CInt(txtSpanCorrenteAD_20mA_C7.Text)
                    SV_C76 = CInt(txtSpanCorrenteAD_20mA_C8.Text)
                    SV_C42 = CInt(txtSpanCorrenteAD_20mA_C9.Text)
                    svT62 = CInt(txtSpanCorrenteAD_20mA_C10.Text)

                    SV_C04 = CInt(txtZeroPT100AD_1.Text)
                    SV_C10 = CInt(txtSpanPT100_AD620mV.Text)
                    ' Unlike type 5, the Cu10 zero goes to SV_V37 and the span to SV_C16, which
                    ' fills the slots DM310_10V2ADLog expects after SV_C10.
                    SV_V37 = CInt(txtZeroCu10AD.Text)
                    SV_C16 = CInt(txtSpanCu10AD.Text)

                    ' Rebuilt here because each branch builds its own call; the value is the same
                    ' as in the type 5 branch.
                    StrVersionSap = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

                    ' The argument order differs from the 16-channel call after svT62: the PT100
                    ' and Cu10 values follow directly, with no C11 to C16 channels between.
                    frmADLogger.DM310_10V2ADLog(CInt(nUDSerial.Value), StartStop, Temp, SV_C45, SV_C03, SV_C09, SV_C15, SV_C21, SV_C27, SV_C33, SV_C39, SV_C22, SV_C28, SV_C34, SV_C40, _
                                                strData, SV_A00, SV_A01, SV_A02, SV_A46, SV_A47, SV_B92, SV_C75, SV_C76, SV_C42, svT62, SV_C04, SV_C10, SV_V37, SV_C16, FirmVer, StrVersionSap)
                End If

            End If
        End If

    End Sub
End Class
