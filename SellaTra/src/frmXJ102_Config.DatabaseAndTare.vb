Option Strict Off
Option Explicit On
Partial Public Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the NumericUpDown fields, which are Friend, this combo is Public, so code in other
    ''' assemblies can reach it. Changing it to Friend narrows that access.
    ''' </summary>
    Public WithEvents cmbAlarme14 As System.Windows.Forms.ComboBox
    Public WithEvents Panel14 As System.Windows.Forms.Panel
    Public WithEvents cmbAlarme15 As System.Windows.Forms.ComboBox
    Public WithEvents Panel15 As System.Windows.Forms.Panel
    Public WithEvents cmbAlarme16 As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents cmbResetPeso As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbTaraDestara As System.Windows.Forms.ComboBox
    Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSSR As System.Windows.Forms.ComboBox

    Private Sub frmXJ102_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intIndexDeviceNr As Integer = 0
        Dim strNomeEqui As String = ""

        ' The title is built from the equipment name, the same name that selects the _Config table.
        Sub_GetIDandNomeEqui(intIndexDeviceNr, strNomeEqui)
        Me.Text = strNomeEqui & " Configuração"
    End Sub

#Region "Configuração XJ102 (banco de dados)"

    ''' <summary>
    ''' Loads the controls from "&lt;name&gt;_Config" of Trab.mdb. As in the other Config forms, a
    ''' missing or out-of-range value leaves its control as it is and makes the result False; the
    ''' rest is still loaded. ENGDP comes first because the weights are rounded with it.
    ''' </summary>
    Public Function FunBlnUpdateControlsXJ102() As Boolean
        Dim blnOK As Boolean = True
        Dim sngValor As Single
        Dim i As Integer

        Try
            Dim dicConfig As Dictionary(Of String, Single) = FunDic_LerConfigXJ102()

            If FunBln_CarregaCombo(dicConfig, "ENGDP", cmbPontoDecimal, blnOK) Then fintPDecimal = cmbPontoDecimal.SelectedIndex
            If fintPDecimal < 0 Then fintPDecimal = 0

            FunBln_CarregaCombo(dicConfig, "RLASS", cmbReleAss, blnOK)
            FunBln_CarregaCombo(dicConfig, "SSR", cmbSSR, blnOK)
            Sub_CarregaUpDown(dicConfig, "PINST", nUDPesoInstavel, fintPDecimal, blnOK)
            Sub_CarregaUpDown(dicConfig, "FLTIN", nUDFiltroEntrada, 0, blnOK)

            ' UNTMP: 0 Celsius, 1 Fahrenheit, anything else Kelvin (saved back as 2).
            If dicConfig.TryGetValue("UNTMP", sngValor) Then
                optTempC.Checked = (sngValor = 0)
                optTempF.Checked = (sngValor = 1)
                optTempK.Checked = (sngValor <> 0 And sngValor <> 1)
            Else
                blnOK = False
            End If

            ' AMOST: 0 is 15 samples/s (16 bits), 1 is 3.75 samples/s (18 bits).
            If dicConfig.TryGetValue("AMOST", sngValor) Then
                opt18bits.Checked = (sngValor = 1)
                opt16bits.Checked = (sngValor <> 1)
            Else
                blnOK = False
            End If

            ' Alarm n uses TPALn (condition), HTALn, T1ALn, T2ALn, SPALn and PMALn (pre-mass).
            For i = 1 To 16
                FunBln_CarregaCombo(dicConfig, "TPAL" & i, fcmbCondAlarme(i), blnOK)
                Sub_CarregaUpDown(dicConfig, "HTAL" & i, fUpDowHisterese(i), fintPDecimal, blnOK)
                Sub_CarregaUpDown(dicConfig, "T1AL" & i, fUpDowTEspera1(i), 0, blnOK)
                Sub_CarregaUpDown(dicConfig, "T2AL" & i, fUpDowTEspera2(i), 0, blnOK)
                Sub_CarregaUpDown(dicConfig, "SPAL" & i, fUpDowSetPoint(i), fintPDecimal, blnOK)
                Sub_CarregaUpDown(dicConfig, "PMAL" & i, fUpDowPreMassa(i), fintPDecimal, blnOK)
            Next

            ' Retransmission type and limits (RTTYP1, RTMAX1, RTMIN1).
            SubUpdateCtrlRetrans()

        Catch ex As Exception
            blnOK = False
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Writes every control into "&lt;name&gt;_Config". A failed write does not stop the later ones,
    ''' so False can mean that only some entries were updated. Negative values are stored in 16-bit
    ''' two's complement (-10 as 65526), as the download expects.
    ''' </summary>
    Public Function FunBlnSalvarConfigDB_XJ102() As Boolean
        Dim blnOK As Boolean = True
        Dim i As Integer

        Try
            fintPDecimal = cmbPontoDecimal.SelectedIndex
            If fintPDecimal < 0 Then fintPDecimal = 0

            Sub_SalvaValor("ENGDP", fintPDecimal, blnOK)
            Sub_SalvaValor("RLASS", cmbReleAss.SelectedIndex, blnOK)
            Sub_SalvaValor("SSR", cmbSSR.SelectedIndex, blnOK)
            Sub_SalvaValor("PINST", Math.Round(nUDPesoInstavel.Value, fintPDecimal), blnOK)
            Sub_SalvaValor("FLTIN", nUDFiltroEntrada.Value, blnOK)
            Sub_SalvaValor("UNTMP", IIf(optTempC.Checked, 0, IIf(optTempF.Checked, 1, 2)), blnOK)
            Sub_SalvaValor("AMOST", IIf(opt18bits.Checked, 1, 0), blnOK)

            For i = 1 To 16
                Sub_SalvaValor("TPAL" & i, fcmbCondAlarme(i).SelectedIndex, blnOK)
                Sub_SalvaValor("HTAL" & i, Math.Round(fUpDowHisterese(i).Value, fintPDecimal), blnOK)
                Sub_SalvaValor("T1AL" & i, fUpDowTEspera1(i).Value, blnOK)
                Sub_SalvaValor("T2AL" & i, fUpDowTEspera2(i).Value, blnOK)
                Sub_SalvaValor("SPAL" & i, Math.Round(fUpDowSetPoint(i).Value, fintPDecimal), blnOK)
                Sub_SalvaValor("PMAL" & i, Math.Round(fUpDowPreMassa(i).Value, fintPDecimal), blnOK)
            Next

            If Not FunblnSaveDBCtrlRetrans(fintPDecimal) Then blnOK = False

        Catch ex As Exception
            blnOK = False
        End Try

        Return blnOK
    End Function

    ''' <summary>
    ''' Mnemonico -> Valor of every "&lt;name&gt;_Config" row that has a value.
    ''' </summary>
    Private Function FunDic_LerConfigXJ102() As Dictionary(Of String, Single)
        Dim dicConfig As New Dictionary(Of String, Single)(StringComparer.OrdinalIgnoreCase)
        Dim intIDEquip As Integer = 0
        Dim strNomeEqui As String = ""
        Dim rstConfig As DAO.Recordset

        Sub_GetIDandNomeEqui(intIDEquip, strNomeEqui)
        rstConfig = gdbTrab.OpenRecordset("SELECT Mnemonico, Valor FROM [" & Replace(strNomeEqui, "]", "") & "_Config] ;", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do While Not rstConfig.EOF
            If Not IsDBNull(rstConfig.Fields("Mnemonico").Value) And Not IsDBNull(rstConfig.Fields("Valor").Value) Then
                dicConfig(CStr(rstConfig.Fields("Mnemonico").Value)) = CSng(rstConfig.Fields("Valor").Value)
            End If
            rstConfig.MoveNext()
        Loop
        rstConfig.Close()

        Return dicConfig
    End Function

    ''' <summary>
    ''' Selects item Valor of pcmbCombo. False (and pblnOK False) when missing or not an item.
    ''' </summary>
    Private Function FunBln_CarregaCombo(ByVal pdicConfig As Dictionary(Of String, Single), ByVal pstrMnemonico As String, ByVal pcmbCombo As ComboBox, ByRef pblnOK As Boolean) As Boolean
        Dim sngValor As Single

        If pdicConfig.TryGetValue(pstrMnemonico, sngValor) AndAlso sngValor >= 0 AndAlso sngValor < pcmbCombo.Items.Count Then
            pcmbCombo.SelectedIndex = CInt(sngValor)
            Return True
        End If
        pblnOK = False
        Return False
    End Function

    ''' <summary>
    ''' Sets pnudValor from the stored word: above 32768 it is a negative number in two's
    ''' complement (65526 is -10), then rounded to pintDecimais places.
    ''' </summary>
    Private Sub Sub_CarregaUpDown(ByVal pdicConfig As Dictionary(Of String, Single), ByVal pstrMnemonico As String, ByVal pnudValor As NumericUpDown, ByVal pintDecimais As Integer, ByRef pblnOK As Boolean)
        Dim sngValor As Single
        Dim decValor As Decimal

        If Not pdicConfig.TryGetValue(pstrMnemonico, sngValor) Then
            pblnOK = False
            Exit Sub
        End If
        If sngValor > 32768 Then sngValor = -1 * (65536 - sngValor)
        decValor = Math.Round(CDec(sngValor), pintDecimais)
        If decValor >= pnudValor.Minimum And decValor <= pnudValor.Maximum Then
            pnudValor.Value = decValor
        Else
            pblnOK = False
        End If
    End Sub

    Private Sub Sub_SalvaValor(ByVal pstrMnemonico As String, ByVal psngValor As Single, ByRef pblnOK As Boolean)
        If psngValor < 0 Then psngValor = 65536 - (psngValor * -1)
        If MDBFunInt_UpdateConfigXJ102(pstrMnemonico, psngValor) <= 0 Then pblnOK = False
    End Sub

#End Region

#Region "Tara / Reset de peso e status"

    ''' <summary>
    ''' Lights the "balança tarada" lamp when the TARA register read by the cyclic poll holds 1
    ''' (Tara; 2 is Destara). Called by frmMain after each poll of an XJ102.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim intIDEquip As Integer = 0
        Dim strNomeEqui As String = ""
        Dim sngTara As Single
        Dim stpLampada As GraphicsServer.GSNet.Widgets.StopLight

        Try
            Sub_GetIDandNomeEqui(intIDEquip, strNomeEqui)
            sngTara = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & Replace(strNomeEqui, "]", "") & "_Modbus] WHERE Mnemonico = 'TARA' ;", "Mnemonico")
            If sngTara = -1 Then Return False

            stpLampada = VbStatusBalTarada.Widget.DeviceList.Item(0)
            stpLampada.BulbList.GetBulb(0).IsActive = (sngTara = 1)
            VbStatusBalTarada.Refresh()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queues a Modbus write single register (function 6) of the chosen action to the register of
    ''' pstrMnemonico, for frmMain.tmrOnLineComm_Tick to send. Only while online and with an action
    ''' chosen (item 0 is "Sem Ação").
    ''' </summary>
    Private Sub Sub_EnviaComandoXJ102(ByVal pstrMnemonico As String, ByVal pintValor As Integer, ByVal pintCommandIndex As Integer)
        Dim lngVetorSend As Long
        Dim intOffset As Integer

        If (gintOnLineStatus And gcstOnlineState) = 0 Or pintValor <= 0 Then Exit Sub

        intOffset = MDBFunInt_GetOffsetXJ102(pstrMnemonico)
        If intOffset < 0 Then
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        lngVetorSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngVetorSend)
        gAsyncCmmdSend(lngVetorSend).Buffer = Chr(gbytID) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & _
            Chr(pintValor \ 256) & Chr(pintValor Mod 256)
        gAsyncCmmdSend(lngVetorSend).TimeOut = 1000
        gAsyncCmmdSend(lngVetorSend).CommandIndex = pintCommandIndex
    End Sub

    Private Sub cmdEnviarTara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarTara.Click
        ' 1 Tara, 2 Destara.
        Sub_EnviaComandoXJ102("TARA", cmbTaraDestara.SelectedIndex, gcstAsyncOLSendCmdXJ102Tara)
    End Sub

    Private Sub cmdEnviarResetPeso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarResetPeso.Click
        ' 1 resets the maximum weight, 2 the minimum, 3 both.
        Sub_EnviaComandoXJ102("RSTPS", cmbResetPeso.SelectedIndex, gcstAsyncOLSendCmdXJ102ResetPeso)
    End Sub

#End Region

#Region "Eventos"

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click
        ' Closing always saves first, as in the other Config forms.
        Call FunBlnSalvarConfigDB_XJ102()
        Me.Close()
    End Sub

    Private Sub cmbReleAss_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReleAss.SelectedIndexChanged
        ' Only a change made by the user (combo focused) marks the file as changed.
        If cmbReleAss.Focused And (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then frmMain.Sub_IndicarMudanca(True)
    End Sub

    ''' <summary>
    ''' The limits can be edited only with reference item 1. A user change of range or reference
    ''' that differs from the stored RTTYP1 (range*2 + reference) marks the file as changed.
    ''' </summary>
    Private Sub cmbTRFaixaReferencia1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged, cmbTRReferencia1.SelectedIndexChanged
        Dim intIDEquip As Integer = 0
        Dim strNomeEqui As String = ""
        Dim sngRTTYP As Single

        If sender Is cmbTRFaixa1 Then cmbTRReferencia1.Enabled = True
        nUpDwnLHigh1.Enabled = (cmbTRReferencia1.SelectedIndex = 1)
        nUpDwnLLow1.Enabled = (cmbTRReferencia1.SelectedIndex = 1)

        If CType(sender, ComboBox).Focused Then
            Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEqui)
            sngRTTYP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'RTTYP1' ;", "Mnemonico")
            If sngRTTYP <> cmbTRFaixa1.SelectedIndex * 2 + cmbTRReferencia1.SelectedIndex Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    Private Sub nUpDwnLHigh1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh1.ValueChanged
        ' Values outside ±30000 are rejected with a message and reset to 0.
        If nUpDwnLHigh1.Value > 30000 Or nUpDwnLHigh1.Value < -30000 Then
            MsgBox(GetStrings(225 + gintLanguage), MsgBoxStyle.Information)
            nUpDwnLHigh1.Value = 0
        End If
    End Sub

    ' Handled with no action, as in the other Config forms.
    Private Sub frmXJ102_Config_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub panelConfigCanal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelConfigCanal.Paint
    End Sub

#End Region

End Class
