' Sets up the calibration form for the connected device model, and runs single request/reply
' calibration exchanges with it. InicializaTipoDM reads the equipment ID and firmware version and
' adjusts the form to match: which tab pages appear, which channel group boxes are visible, which
' millivolt scale captions are shown and how many channel rows each grid gets. The two Calibrar
' functions each send one command buffer through MCO_FunboolEnvRecDado and check the reply. They
' then decode its payload into ByRef outputs, showing frmPrgBar and status bar panel 3 while they
' wait. Both share the same cleanup rule: every exit path closes frmPrgBar, hides the panel and
' clears the wait cursor.
Option Explicit On

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region "declarações"

#End Region
#Region "Inicializações Iniciais"
    ''' <summary>
    ''' Builds the model-specific layout. Call it once per form setup, because the grid row loops
    ''' append rows again on each call until a grid holds 16 rows.
    ''' </summary>
    Private Sub InicializaTipoDM()
        Dim lintLoop As Int16
        Dim lintIDEqui As Integer
        Dim lintResp As Int16
        Dim lstrNomeEqui As String

        ' The Load handler sets 822x600, so the size that stays depends on whether this runs
        ' before or after Load.
        Me.Size = New Size(802, 600)

        ' Removing all six optional tabs first means each Select case shows only the tabs it adds
        ' back, in the order of its Add calls.
        tabCalibracao.TabPages.Remove(tabGeral)
        tabCalibracao.TabPages.Remove(tabPT100)
        tabCalibracao.TabPages.Remove(tabChangeDM310)
        tabCalibracao.TabPages.Remove(tabCorrente)
        tabCalibracao.TabPages.Remove(tabPT100_1)
        tabCalibracao.TabPages.Remove(tabRTD)
        Dim lintFirmMajor As Integer = 0
        Dim lintFirmMinor As Integer = 0
        Dim lintFirmRevision As Integer = 0

        lintIDEqui = 0
        lstrNomeEqui = ""

        ' lintIDEqui selects the case below; an ID matching no case (including 0 if the call
        ' leaves it unchanged) leaves all six tabs removed and the title untouched.
        Call Sub_GetIDandNomeEqui(lintIDEqui, lstrNomeEqui)

        lintResp = CType(tabCalibracao.TabPages.Count, Int16)
        lintLoop = 0
        ' ReDim (15) gives indices 0 to 15, so element i holds the group box for channel i+1.
        ReDim fArraygbBoxPT100(15)

        fArraygbBoxPT100(0) = gbCorrPT100mAC1
        fArraygbBoxPT100(1) = gbCorrPT100mAC2
        fArraygbBoxPT100(2) = gbCorrPT100mAC3
        fArraygbBoxPT100(3) = gbCorrPT100mAC4
        fArraygbBoxPT100(4) = gbCorrPT100mAC5
        fArraygbBoxPT100(5) = gbCorrPT100mAC6
        fArraygbBoxPT100(6) = gbCorrPT100mAC7
        fArraygbBoxPT100(7) = gbCorrPT100mAC8
        fArraygbBoxPT100(8) = gbCorrPT100mAC9
        fArraygbBoxPT100(9) = gbCorrPT100mAC10
        fArraygbBoxPT100(10) = gbCorrPT100mAC11
        fArraygbBoxPT100(11) = gbCorrPT100mAC12
        fArraygbBoxPT100(12) = gbCorrPT100mAC13
        fArraygbBoxPT100(13) = gbCorrPT100mAC14
        fArraygbBoxPT100(14) = gbCorrPT100mAC15
        fArraygbBoxPT100(15) = gbCorrPT100mAC16

        ' Hiding all 16 first lets each device case reveal just the channels its model has.
        For lintLoop = 0 To fArraygbBoxPT100.Length - 1
            fArraygbBoxPT100(lintLoop).Visible = False
        Next

        ReDim fArraygbBoxCorrente(15)
        fArraygbBoxCorrente(0) = gbEscalaCorrente20mV_C1
        fArraygbBoxCorrente(1) = gbEscalaCorrente20mV_C2
        fArraygbBoxCorrente(2) = gbEscalaCorrente20mV_C3
        fArraygbBoxCorrente(3) = gbEscalaCorrente20mV_C4
        fArraygbBoxCorrente(4) = gbEscalaCorrente20mV_C5
        fArraygbBoxCorrente(5) = gbEscalaCorrente20mV_C6
        fArraygbBoxCorrente(6) = gbEscalaCorrente20mV_C7
        fArraygbBoxCorrente(7) = gbEscalaCorrente20mV_C8
        fArraygbBoxCorrente(8) = gbEscalaCorrente20mV_C9
        fArraygbBoxCorrente(9) = gbEscalaCorrente20mV_C10
        fArraygbBoxCorrente(10) = gbEscalaCorrente20mV_C11
        fArraygbBoxCorrente(11) = gbEscalaCorrente20mV_C12
        fArraygbBoxCorrente(12) = gbEscalaCorrente20mV_C13
        fArraygbBoxCorrente(13) = gbEscalaCorrente20mV_C14
        fArraygbBoxCorrente(14) = gbEscalaCorrente20mV_C15
        fArraygbBoxCorrente(15) = gbEscalaCorrente20mV_C16


        For lintLoop = 0 To fArraygbBoxCorrente.Length - 1
            fArraygbBoxCorrente(lintLoop).Visible = False
        Next

        ' The firmware version is read before the Select because the cases branch on release
        ' thresholds of 2.6 and 2.9.
        Call MDC_SubGetFirmwareMajorMinorRevision(lintFirmMajor, lintFirmMinor, lintFirmRevision)

        Select Case lintIDEqui
            Case 1 '* DM310 Versao 1 
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V1"
                tabCalibracao.TabPages.Remove(tabGeral)
                tabCalibracao.TabPages.Add(tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabPT100)
                tabCalibracao.TabPages.Add(tabPT100)
                tabPT100.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabChangeDM310)
                tabCalibracao.TabPages.Add(tabChangeDM310)
                tabChangeDM310.UseWaitCursor = False

                gbEscala44mV.Text = "Escala 44mV"
                gbEscala88mV.Text = "Escala 88mV"
                gbEscala176mv.Text = "Escala 176mV"

                ' The DM310/V1 layout shows the 20 mV current scale group instead of the
                ' temperature group, and uses 44/88/176 mV captions.
                gbEscalaCorrente20mV.Visible = True
                gbTemp.Visible = False


                ' Only channels 1 to 10 (indices 0 to 9) are shown for this model.
                For lintLoop = 0 To 9
                    fArraygbBoxPT100(lintLoop).Visible = True
                Next
                For lintLoop = 0 To 9
                    fArraygbBoxCorrente(lintLoop).Visible = True
                Next

                ' Adds "Canal 1" to "Canal 10" with an empty value column; the count test stops
                ' additions once the grid already holds 16 rows.
                For lintLoop = 1 To 10
                    Dim larrTabTemp(1) As String
                    larrTabTemp(0) = "Canal " & CStr(lintLoop)
                    larrTabTemp(1) = ""
                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(larrTabTemp)
                    End If
                Next


                ' Release test: for example, 2.9 and 3.0 pass and 2.8 fails, adding the RTD tab
                ' after the others with ten Cu10 rows.
                If lintFirmMajor > 2 Or (lintFirmMajor = 2 And lintFirmMinor >= 9) Then 'Release 09
                    '* RTD 
                    tabCalibracao.TabPages.Remove(tabRTD)
                    tabCalibracao.TabPages.Add(tabRTD)
                    tabRTD.UseWaitCursor = False

                    For lintLoop = 1 To 10
                        Dim larrTabTemp2(1) As String
                        larrTabTemp2(0) = "Canal " & CStr(lintLoop)
                        larrTabTemp2(1) = ""
                        If dgCu10_Canais.Rows.Count <> 16 Then
                            dgCu10_Canais.Rows.Add(larrTabTemp2)
                        End If
                    Next
                End If
                lbl176_150mV.Text = "176mV"
                lbl88_75mV.Text = "88mV"
                lbl44_35mV.Text = "44mV"
            Case 2, 5 '* DM310-16
                ' IDs 2 and 5 share the 16-channel layout with 35/75/150 mV scale captions and the
                ' separate current and PT100_1 tabs.
                Me.Text = GetStrings(236 + gintLanguage) & " DM310-16/V2"
                tabCalibracao.TabPages.Remove(tabGeral)
                tabCalibracao.TabPages.Add(tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabCorrente)
                tabCalibracao.TabPages.Add(tabCorrente)
                tabCorrente.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabPT100_1)
                tabCalibracao.TabPages.Add(tabPT100_1)
                tabPT100_1.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabChangeDM310)
                tabCalibracao.TabPages.Add(tabChangeDM310)
                tabChangeDM310.UseWaitCursor = False

                gbEscala44mV.Text = "Escala 35mV"
                gbEscala88mV.Text = "Escala 75mV"
                gbEscala176mv.Text = "Escala 150mV"

                gbEscalaCorrente20mV.Visible = False
                gbTemp.Visible = True

                ' All 16 channel boxes become visible.
                For lintLoop = 0 To fArraygbBoxPT100.Length - 1
                    fArraygbBoxPT100(lintLoop).Visible = True
                Next
                For lintLoop = 0 To fArraygbBoxCorrente.Length - 1
                    fArraygbBoxCorrente(lintLoop).Visible = True
                Next

                ' Runs 1 to fArraygbBoxCorrente.Length, which is 16, so an empty grid ends with
                ' "Canal 1" to "Canal 16".
                For lintLoop = 1 To fArraygbBoxCorrente.Length
                    Dim larrTabTemp(1) As String
                    larrTabTemp(0) = "Canal " & CStr(lintLoop)
                    larrTabTemp(1) = ""
                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(larrTabTemp)
                    End If
                Next

                lbl176_150mV.Text = "150mV"
                lbl88_75mV.Text = "75mV"
                lbl44_35mV.Text = "35mV"

                ' ID 2 hides the analog output, AD reference and temperature groups. ID 5 takes
                ' the Else branch and shows them, so gbTemp's final state depends on the ID.
                If lintIDEqui = 2 Or lintIDEqui = 26 Then
                    gbSaidaAnalogica.Visible = False
                    gbTRefAD.Visible = False
                    gbTemp.Visible = False
                Else
                    gbSaidaAnalogica.Visible = True
                    gbTRefAD.Visible = True
                    gbTemp.Visible = True
                End If

                ' From firmware 2.6 on (for example 2.6 or 3.1, but not 2.5), the separate PT100
                ' current and span groups are hidden and calibration buttons read "Cal".
                If lintFirmMajor > 2 Or (lintFirmMajor = 2 And lintFirmMinor >= 6) Then 'Release 06
                    gbCurrPT100.Visible = False
                    gbSpanPT100Linha.Visible = False
                    lblPT100_700.Visible = False
                    gbTrocaDM310.Enabled = True
                    cmdZeroPT100_1.Text = "Cal"
                    gbZeroPT100.Text = "PT100 para 0 ºC"
                    cmdSpanPT100_620mV.Text = "Cal"
                    gbEscalaPT620mV.Text = "PT100 para 700° C"

                    '* RTD 
                    If lintIDEqui <> 2 And (lintFirmMajor > 2 Or (lintFirmMajor = 2 And lintFirmMinor >= 9)) Then 'Release 09
                        ' Reached only for ID 5 with firmware 2.9 or later; ID 2 never gets the
                        ' RTD tab.
                        tabCalibracao.TabPages.Remove(tabRTD)
                        tabCalibracao.TabPages.Add(tabRTD)
                        tabRTD.UseWaitCursor = False

                        ' Same 16-row fill as the PT100 grid, capped by the 16-row test.
                        For lintLoop = 1 To fArraygbBoxCorrente.Length
                            Dim larrTabTemp2(1) As String
                            larrTabTemp2(0) = "Canal " & CStr(lintLoop)
                            larrTabTemp2(1) = ""

                            If dgCu10_Canais.Rows.Count <> 16 Then
                                dgCu10_Canais.Rows.Add(larrTabTemp2)
                            End If
                        Next
                    End If
                Else '* release < 06
                    ' Before release 2.6 the old zero/span PT100 captions and groups come back,
                    ' and the DM310 change group is disabled.
                    gbCurrPT100.Visible = True
                    gbSpanPT100Linha.Visible = True
                    lblPT100_700.Visible = True
                    ' The page was already added above, so it stays in the tab collection while
                    ' Hide is called on it.
                    tabChangeDM310.Hide()
                    cmdZeroPT100_1.Text = "Zero"
                    gbZeroPT100.Text = "Escala PT-100"
                    cmdSpanPT100_620mV.Text = "Span"
                    gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    gbTrocaDM310.Enabled = False
                End If
                ' Marks the 16-channel option for both IDs 2 and 5.
                optDM310_16.Checked = True
            Case 6 '* DM310 Versao 2 
                ' DM310/V2 uses the 35/75/150 mV captions and current tabs of the 16-channel
                ' model, but only channels 1 to 10.
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V2"
                tabCalibracao.TabPages.Remove(tabGeral)
                tabCalibracao.TabPages.Add(tabGeral)
                tabGeral.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabCorrente)
                tabCalibracao.TabPages.Add(tabCorrente)
                tabCorrente.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabPT100_1)
                tabCalibracao.TabPages.Add(tabPT100_1)
                tabPT100_1.UseWaitCursor = False
                tabCalibracao.TabPages.Remove(tabChangeDM310)
                tabCalibracao.TabPages.Add(tabChangeDM310)
                tabChangeDM310.UseWaitCursor = False

                gbEscala44mV.Text = "Escala 35mV"
                gbEscala88mV.Text = "Escala 75mV"
                gbEscala176mv.Text = "Escala 150mV"

                gbEscalaCorrente20mV.Visible = False
                gbTemp.Visible = True

                For lintLoop = 0 To 9
                    fArraygbBoxPT100(lintLoop).Visible = True
                Next
                For lintLoop = 0 To 9
                    fArraygbBoxCorrente(lintLoop).Visible = True
                Next

                For lintLoop = 1 To 10
                    Dim larrTabTemp(1) As String
                    larrTabTemp(0) = "Canal " & CStr(lintLoop)
                    larrTabTemp(1) = ""
                    If dgPT100_Canais.Rows.Count <> 16 Then
                        dgPT100_Canais.Rows.Add(larrTabTemp)
                    End If
                Next

                lbl176_150mV.Text = "150mV"
                lbl88_75mV.Text = "75mV"
                lbl44_35mV.Text = "35mV"
                ' Same firmware split as IDs 2 and 5 but with no ID test, and this branch leaves
                ' cmdSpanPT100_620mV's text as it was.
                If lintFirmMajor > 2 Or (lintFirmMajor = 2 And lintFirmMinor >= 6) Then 'Release 06
                    gbCurrPT100.Visible = False
                    gbSpanPT100Linha.Visible = False
                    lblPT100_700.Visible = False
                    gbTrocaDM310.Enabled = True
                    cmdZeroPT100_1.Text = "Cal"
                    gbZeroPT100.Text = "PT100 para 0 ºC"
                    gbEscalaPT620mV.Text = "PT100 para 700° C"

                    '* RTD 
                    If (lintFirmMajor > 2 Or (lintFirmMajor = 2 And lintFirmMinor >= 9)) Then 'Release 09
                        ' From firmware 2.9 the RTD tab is added with ten Cu10 rows.
                        tabCalibracao.TabPages.Remove(tabRTD)
                        tabCalibracao.TabPages.Add(tabRTD)
                        tabRTD.UseWaitCursor = False

                        For lintLoop = 1 To 10
                            Dim larrTabTemp2(1) As String
                            larrTabTemp2(0) = "Canal " & CStr(lintLoop)
                            larrTabTemp2(1) = ""
                            If dgCu10_Canais.Rows.Count <> 16 Then
                                dgCu10_Canais.Rows.Add(larrTabTemp2)
                            End If
                        Next
                    End If
                Else '* release < 06
                    gbCurrPT100.Visible = True
                    gbSpanPT100Linha.Visible = True
                    lblPT100_700.Visible = True
                    tabChangeDM310.Hide()
                    cmdZeroPT100_1.Text = "Zero"
                    gbZeroPT100.Text = "Escala PT-100"
                    gbEscalaPT620mV.Text = "Corrente PT-100 para 700 graus"
                    gbTrocaDM310.Enabled = False
                End If
                ' Marks the 10-channel option; ID 1 sets neither option.
                optDM310_10.Checked = True
        End Select


        ' Making the PT100 columns not sortable keeps rows in channel order, so a header click
        ' cannot reorder them.
        For Each Var As DataGridViewColumn In dgPT100_Canais.Columns
            Var.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub
#End Region
#Region "Subs e Funções"

    ''' <summary>
    ''' Shows the equipment type string held in gtypCmdLook, and starts with save and reset
    ''' disabled.
    ''' </summary>
    Private Sub frmGeneralCalibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtDM310_Atual.Text = gtypCmdLook.strTipoEquipamento

        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(822, 600)

    End Sub
    ''' <summary>
    ''' Sends pstrBuffer once and, on a valid reply, returns True with psngValue set to the reply's
    ''' float times 1000. Any failure returns False and leaves psngValue as the caller passed it.
    ''' </summary>
    Public Function FunBln_DM310_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim larrTamanho(3) As Byte
        Dim lintBufferIn As Short
        Dim lintLoop As Integer
        Dim llngError As Boolean = False

        lintLoop = 0
        ReDim larrTamanho(3)
        Dim lintTamRecData As Short
        Dim lTimeOut As Long
        Dim lstrBufferIN As String = ""
        Dim lstrRecDado As String = ""
        Dim lstrBufferOut As String = ""
        Dim lbytBufferOUT() As Byte = Nothing
        FunBln_DM310_CalibrarFloat = False
        Application.UseWaitCursor = True
        ' Any runtime error, including one from a reply too short to index, jumps to the label
        ' that closes the progress UI with the result still False.
        On Error GoTo LbErro_FunBln_DM310_CalibrarFloat

        ' Progress UI is opened here and must be closed on every exit path below.
        frmPrgBar.Show()
        Call sub_EnableImg(True)


        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)

        ' The panel range is 0 to 1 and its value is set to 1 before the exchange, so the bar
        ' reads full while waiting.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lTimeOut = 0
        Call sub_RxTxImg(False)
        lTimeOut += 1
        Call sub_UpdatePrgBar(CType(lTimeOut, Integer), False)
        frmMain.sbStatusBar_Panel3.Value = CType(lTimeOut, Integer)

        lintTamRecData = 0

        lintTamRecData = 0
        lintBufferIn = 0

        ' Nine reply characters are requested, matching the highest position read below.
        lintTamRecData = 9
        lstrRecDado = ""

        ' The loop runs exactly once, with lintLoop = 1, which is also passed to
        ' MCO_FunboolEnvRecDado as a Byte.
        For lintLoop = 0 + 1 To 1
            ' A failed send or receive returns False without a message box.
            If MCO_FunboolEnvRecDado(CType(lintLoop, Byte), pstrBuffer, lstrRecDado, lintTamRecData, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            ElseIf gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If
            ' The reply is passed through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC
            ' checks it.
            Call MCO_Sub_GeraCRC_TCP_Com(lstrRecDado)
            ' A reply of two characters or fewer skips decoding and falls through to the timeout
            ' message.
            If Len(lstrRecDado) > 2 Then
                If MCO_funbool_ComparaCRC(lstrRecDado) = True Then
                    ' Code 192 in the second character marks a sub-function error, which returns
                    ' False with no message.
                    If Asc(Mid$(lstrRecDado, 2, 1)) <> 192 Then
                        ' Characters 6 to 9 become the four bytes passed to
                        ' FunBln_Convert_4BytesToFloat. A reply shorter than 9 characters makes
                        ' Asc fail, which leads to the error label.
                        larrTamanho(0) = CByte(Asc(Mid$(lstrRecDado, 6, 1)))
                        larrTamanho(1) = CByte(Asc(Mid$(lstrRecDado, 7, 1)))
                        larrTamanho(2) = CByte(Asc(Mid$(lstrRecDado, 8, 1)))
                        larrTamanho(3) = CByte(Asc(Mid$(lstrRecDado, 9, 1)))
                        Call FunBln_Convert_4BytesToFloat(larrTamanho, psngValue)
                        ' For example, a decoded 0.044 becomes 44, the value in millivolts.
                        psngValue = psngValue * 1000 'converter para mv.
                        ' Leaving the loop here skips the timeout branch, so this is the only path
                        ' to the True result.
                        Exit For
                    ElseIf Asc(Mid$(lstrRecDado, 2, 1)) = 192 Then
                        '* Erro Sub-funcao
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' A reply that fails the comparison shows message 106 and returns False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' lintLoop is always 1 here, so this runs whenever the loop body did not exit, which
            ' means a reply of two characters or fewer.
            If lintLoop > 0 Then 'Sem resposta TimeOut
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        ' Success path: closes the progress UI, then sets the result True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DM310_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function
' Cleanup only; the result stays False because it is assigned True only on the success path.
LbErro_FunBln_DM310_CalibrarFloat:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False


    End Function
    ''' <summary>
    ''' Same single exchange as FunBln_DM310_CalibrarFloat, but decodes two unsigned 16-bit values
    ''' instead of a float: pintBufferIn and pintBufferInAD. It then hands off to the AD logger if a
    ''' logger database path is set.
    ''' </summary>
    Public Function FunBln_DM310_XM210_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim lintBufferIn, lintBufferInAD As Short
        Dim lintLoop As Integer
        Dim llngError As Boolean = False

        lintLoop = 0

        Dim lintTamRecData As Short
        Dim lTimeOut As Long
        Dim lstrBufferIN As String = ""
        Dim lstrRecDado As String = ""
        Dim lstrBufferOut As String = ""
        Dim lbytBufferOUT() As Byte = Nothing
        FunBln_DM310_XM210_Calibrar = False
        Application.UseWaitCursor = True
        On Error GoTo LbErro_FunBln_DM310_XM210_Calibrar

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        lTimeOut = 0
        Call sub_RxTxImg(False)
        lTimeOut += 1
        Call sub_UpdatePrgBar(CType(lTimeOut, Integer), False)
        frmMain.sbStatusBar_Panel3.Value = CType(lTimeOut, Integer)

        lintTamRecData = 0
        lintBufferIn = 0
        lintBufferInAD = 0

        lintTamRecData = 9
        lstrRecDado = ""

        ' One pass; the failure, 192, comparison and short-reply paths behave as in
        ' FunBln_DM310_CalibrarFloat.
        For lintLoop = 0 + 1 To 1
            If MCO_FunboolEnvRecDado(CType(lintLoop, Byte), pstrBuffer, lstrRecDado, lintTamRecData, False, pintTimeOut) = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            ElseIf gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                Application.DoEvents()
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(lstrRecDado)
            If Len(lstrRecDado) > 2 Then
                If MCO_funbool_ComparaCRC(lstrRecDado) = True Then
                    If Asc(Mid$(lstrRecDado, 2, 1)) <> 192 Then
                        ' High byte first: characters 6 and 7 coded 1 and 44 give 1*256+44 = 300.
                        ' Each value ranges from 0 to 65535.
                        pintBufferIn = (Asc(Mid$(lstrRecDado, 6, 1)) * 256) + Asc(Mid$(lstrRecDado, 7, 1))
                        pintBufferInAD = (Asc(Mid$(lstrRecDado, 8, 1)) * 256) + Asc(Mid$(lstrRecDado, 9, 1))
                        Exit For
                    ElseIf Asc(Mid$(lstrRecDado, 2, 1)) = 192 Then
                        '* Erro Sub-funcao
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If lintLoop > 0 Then 'Sem resposta TimeOut
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DM310_XM210_Calibrar = True
        Application.UseWaitCursor = False

        ' The logger is called only after the UI is closed and the result is already True. An
        ' error reaching here from passDataADLogger goes to the handler, which leaves that True in
        ' place.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If

        Exit Function
' Cleanup matches the float version; the result is True only if the error came after the success
' assignment.
LbErro_FunBln_DM310_XM210_Calibrar:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
#End Region
End Class
