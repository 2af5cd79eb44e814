' Sets up the calibration window and exchanges single calibration commands with the connected
' instrument. Sub_InicializaForm arranges the tab pages, the 16 per-channel current group boxes
' and the 16 PT100 grid rows, then adapts option boxes and captions to the equipment ID and
' firmware version. Sub_AtualizaLinguafrmGeneralCalibration fills captions from the shared string
' table offset by gintLanguage. The two FunBln_ functions each send one prepared frame, check the
' reply's CRC and status byte, and decode characters 6 to 9 of the reply either as one scaled
' Single or as two 16-bit integers. Both show frmPrgBar and the main status-bar progress during
' the exchange, close them and clear the wait cursor on every exit, and return True only after a
' decoded reply.
Partial Public Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-applies every language-dependent caption; each GetStrings index is a base text number
    ''' plus gintLanguage, so changing gintLanguage before calling this switches the whole dialog at
    ''' once. Captions such as "Span", "Zero" and "PT100" are literals and do not follow the
    ''' language.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmGeneralCalibration()

        cmdSalvar.Text = GetStrings(36 + gintLanguage)
        cmdResetCalib.Text = GetStrings(235 + gintLanguage)
        cmdOk.Text = GetStrings(3 + gintLanguage)

        gbCalibracao.Text = GetStrings(236 + gintLanguage)

        tabGeral.Text = GetStrings(237 + gintLanguage)
        tabCorrente.Text = GetStrings(238 + gintLanguage)

        tabPT100_1.Text = "PT100"

        tabArquivo.Text = GetStrings(239 + gintLanguage)

        gbEscala.Text = GetStrings(240 + gintLanguage)
        gbSaidaAnalogica.Text = GetStrings(241 + gintLanguage)
        gbTRefAD.Text = GetStrings(242 + gintLanguage)
        gbTemp.Text = GetStrings(243 + gintLanguage)

        ' The current, 5 V and 10 V boxes combine the translated scale word with a literal suffix
        ' that stays the same in every language.
        gbEscalaCorrente20mV.Text = GetStrings(244 + gintLanguage) & " Corrente 20mA"

        gbEscala5V.Text = GetStrings(244 + gintLanguage) & " 5V"
        gbEscala10V.Text = GetStrings(244 + gintLanguage) & " 10 V"

        ' The 16 per-channel boxes join the scale word and the translated current word, so channel
        ' 3 reads scale word, space, current word, then " 20mA - C3".
        gbEscalaCorrente20mV_C1.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C1"
        gbEscalaCorrente20mV_C2.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C2"
        gbEscalaCorrente20mV_C3.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C3"
        gbEscalaCorrente20mV_C4.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C4"
        gbEscalaCorrente20mV_C5.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C5"
        gbEscalaCorrente20mV_C6.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C6"
        gbEscalaCorrente20mV_C7.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C7"
        gbEscalaCorrente20mV_C8.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C8"
        gbEscalaCorrente20mV_C9.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C9"
        gbEscalaCorrente20mV_C10.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C10"
        gbEscalaCorrente20mV_C11.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C11"
        gbEscalaCorrente20mV_C12.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C12"
        gbEscalaCorrente20mV_C13.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C13"
        gbEscalaCorrente20mV_C14.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C14"
        gbEscalaCorrente20mV_C15.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C15"
        gbEscalaCorrente20mV_C16.Text = GetStrings(244 + gintLanguage) & " " & GetStrings(238 + gintLanguage) & " 20mA - C16"

        cmdSpanCorrente_20mA_C1.Text = "Span"
        cmdSpanCorrente_20mA_C2.Text = "Span"
        cmdSpanCorrente_20mA_C3.Text = "Span"
        cmdSpanCorrente_20mA_C4.Text = "Span"
        cmdSpanCorrente_20mA_C5.Text = "Span"
        cmdSpanCorrente_20mA_C6.Text = "Span"
        cmdSpanCorrente_20mA_C7.Text = "Span"
        cmdSpanCorrente_20mA_C8.Text = "Span"
        cmdSpanCorrente_20mA_C9.Text = "Span"
        cmdSpanCorrente_20mA_C10.Text = "Span"
        cmdSpanCorrente_20mA_C11.Text = "Span"
        cmdSpanCorrente_20mA_C12.Text = "Span"
        cmdSpanCorrente_20mA_C13.Text = "Span"
        cmdSpanCorrente_20mA_C14.Text = "Span"
        cmdSpanCorrente_20mA_C15.Text = "Span"
        cmdSpanCorrente_20mA_C16.Text = "Span"

        ' The PT100 zero box reuses the translated scale word, while its zero and span buttons
        ' keep fixed captions.
        gbZeroPT100_C1.Text = GetStrings(244 + gintLanguage) & " PT-100"
        cmdZeroPT100_C1.Text = "Zero"
        cmdSpanPT100_1_Linha.Text = "Span"

        cmdCorrentePT100_C1.Text = GetStrings(78 + gintLanguage)

        gbArquivo.Text = GetStrings(245 + gintLanguage)
        cmdAbrir.Text = GetStrings(34 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)

        lblTam.Text = GetStrings(246 + gintLanguage) & " (Bytes)"
        lblArquivoCriado.Text = GetStrings(247 + gintLanguage)
        lblArquivoMod.Text = GetStrings(248 + gintLanguage)
        lblArquiAcess.Text = GetStrings(249 + gintLanguage)

        ' The equipment ID picks the model name appended to the title; IDs other than 1, 2, 5, 6
        ' and 26 match no Case and leave the current title unchanged.
        Dim fintIDEqui As Integer = 0
        Dim fstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(fintIDEqui, fstrNomeEqui)

        Select Case fintIDEqui

            Case 1
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V1"

            Case 2
                Me.Text = GetStrings(236 + gintLanguage) & " XM210/V1"

            Case 5
                Me.Text = GetStrings(236 + gintLanguage) & " DM310-16/V2"

            Case 6
                Me.Text = GetStrings(236 + gintLanguage) & " DM310/V2"

            Case 26
                Me.Text = GetStrings(236 + gintLanguage) & " XM210ETH/V1"

        End Select

    End Sub

    ''' <summary>
    ''' Builds the tab layout and channel widgets; the equipment ID is read first because the
    ''' analog-output, reference and temperature boxes depend on it further down.
    ''' </summary>
    Private Sub Sub_InicializaForm()

        Dim fbytIDEquipamento As Integer = 0
        Dim fstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(fbytIDEquipamento, fstrNomeEqui)

        Dim i As Short
        Dim fshtTabCount As Short

        Dim fboolTemp As Boolean
        Dim fbytTemp As Integer
        Dim fintTemp1 As Integer
        Dim fintTemp2 As Integer

        fshtTabCount = tabCalibracao.TabPages.Count
        i = 0

        ' Removing and then re-adding the four pages places them after any other pages of
        ' tabCalibracao, in the order general, current, PT100, file.
        tabCalibracao.TabPages.Remove(tabGeral)
        tabCalibracao.TabPages.Remove(tabCorrente)
        tabCalibracao.TabPages.Remove(tabPT100_1)
        tabCalibracao.TabPages.Remove(tabArquivo)

        ' Both arrays get indices 0 to 15, one slot per channel; only the current array is filled
        ' here.
        ReDim fArraygbBoxPT100(15)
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

        ' These boxes end up visible: this loop hides all 16 and the loop after the page rebuild
        ' shows them again.
        For i = 0 To fArraygbBoxCorrente.Length - 1

            fArraygbBoxCorrente(i).Visible = False

        Next

        ' The generic XM210 title is set for every equipment ID;
        ' Sub_AtualizaLinguafrmGeneralCalibration replaces it with a model-specific title for the
        ' five known IDs.
        Me.Text = GetStrings(236 + gintLanguage) & " XM210"

        tabCalibracao.TabPages.Add(tabGeral)
        tabCalibracao.TabPages.Add(tabCorrente)
        tabCalibracao.TabPages.Add(tabPT100_1)
        tabCalibracao.TabPages.Add(tabArquivo)

        ' The 44 mV and 88 mV boxes and labels are recaptioned as 35 mV and 75 mV while their
        ' control names keep the old values.
        gbEscala44mV.Text = "Escala 35mV"
        gbEscala88mV.Text = "Escala 75mV"
        gbEscalaCorrente20mV.Visible = False
        gbTemp.Visible = True

        For i = 0 To fArraygbBoxCorrente.Length - 1

            fArraygbBoxCorrente(i).Visible = True

        Next

        ' Adds one grid row per current box, labelled "Canal 1" to "Canal 16" with an empty value
        ' cell; each call appends 16 more rows, so a second call would list every channel twice.
        For i = 1 To fArraygbBoxCorrente.Length
            Dim strDgNovaLinha_PT() As String = New String() {("Canal " & i), ""}
            dgPT100_Canais.Rows.Add(strDgNovaLinha_PT)
        Next

        lbl88_75mV.Text = "75mV"
        lbl44_35mV.Text = "35mV"

        ' This branch overrides the earlier gbTemp.Visible = True: for IDs 2 and 26 the three
        ' option boxes are hidden, for any other ID they are shown.
        If fbytIDEquipamento = 2 Or fbytIDEquipamento = 26 Then ' SE É XM210, OCULTA AS OPÇÕES
            gbSaidaAnalogica.Visible = False
            gbTRefAD.Visible = False
            gbTemp.Visible = False
        Else
            gbSaidaAnalogica.Visible = True
            gbTRefAD.Visible = True
            gbTemp.Visible = True
        End If

        ' With sorting disabled the rows stay in the channel order in which they were added.
        For Each fobjColumn As System.Windows.Forms.DataGridViewColumn In dgPT100_Canais.Columns
            fobjColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The three values start at 0, so if the firmware query leaves them unchanged the 35 mV
        ' caption is chosen.
        fbytTemp = 0
        fintTemp1 = 0
        fintTemp2 = 0
        fboolTemp = FunGetFirmwareVersion(fbytTemp, fintTemp1, fintTemp2)

        ' Both parts must pass: version values 1 and 2 give the 150 mV caption, while 2 and 0 give
        ' 35 mV because the second value is below 2.
        If fbytTemp >= 1 And fintTemp1 >= 2 Then
            gbSpanPT100Linha.Text = "Escala PT-100 150 mV - Linha"
        Else
            gbSpanPT100Linha.Text = "Escala PT-100 35 mV - Linha"
        End If

        ' Only the inner PT100 tab control loses its current page; the outer tabPT100_1 page
        ' stays.
        tabPT100.TabPages.Remove(tabCorrentePT100)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Save and reset start disabled on load, and the window is forced to 891 by 646 pixels
    ''' whatever size the designer set.
    ''' </summary>
    Private Sub frmGeneralCalibration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        Me.Size = New Size(891, 646)

    End Sub

    ''' <summary>
    ''' Sends the ready-made frame pstrBuffer once and, on a valid reply, returns True with
    ''' psngValue decoded from reply characters 6 to 9 and multiplied by 1000. The result stays
    ''' False on send failure, CRC mismatch, a reply of two characters or less, a status byte of
    ''' &amp;HC0 or any runtime error, and psngValue is written only on the success path.
    ''' </summary>
    Public Function FunBln_DM310_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim i As Integer
        Dim fstrTemp As String

        Dim fbytEnviado As Boolean = False

        Dim I_Times As Short
        Dim jj As Integer = Nothing
        Dim Kk As Integer = Nothing
        Dim ll As Integer = Nothing
        Dim fstrData As String = Nothing
        Dim fstrDataDecom As String = Nothing

        Dim fArrayByte(3) As Byte
        Dim fTmp1 As Integer
        Dim fTmpLong As Long

        Dim fstrBuffer As String = ""
        Dim fstrBuffer1 As String = ""
        Dim fstrBufferOut As String = ""
        Dim fstrBufferIn As String = ""

        Dim fboolCRC As Boolean

        ' False is the default result, and every early Exit Function below relies on it.
        FunBln_DM310_CalibrarFloat = False

        System.Windows.Forms.Application.UseWaitCursor = True

        ' The handler is armed after the wait cursor is set, so the Err block can reset the cursor
        ' and close the progress form for any failure below.
        On Error GoTo Err

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)

        ' The status-bar progress runs from 0 to 1 and is set to its full value before sending,
        ' because there is a single exchange.
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        fTmpLong = 0

        Call sub_RxTxImg(False)
        fTmpLong = fTmpLong + 1

        Call sub_UpdatePrgBar(fTmpLong, False)
        frmMain.sbStatusBar_Panel3.Value = fTmpLong

        I_Times = 0
        Kk = 0

        I_Times = 9

        fstrBufferIn = ""

        ' The loop body runs exactly once with i = 1; Exit For is the only way past the failure
        ' check at its end, so reaching that check means no usable reply.
        For i = 1 To 1

            If MCO_FunboolEnvRecDado(i, pstrBuffer, fstrBufferIn, I_Times, False, pintTimeOut) = False Then

                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function

            Else

                ' The message pump runs only for connection types below tipoCONEXAO_ETHERNET,
                ' letting the form repaint between receive and decoding.
                If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                ' MCO_Sub_GeraCRC_TCP_Com is applied to the received buffer before the length and
                ' CRC checks, so MCO_funbool_ComparaCRC sees the buffer as that routine leaves it.
                Call MCO_Sub_GeraCRC_TCP_Com(fstrBufferIn)

                If Len(fstrBufferIn) > 2 Then

                    If MCO_funbool_ComparaCRC(fstrBufferIn) = True Then

                        ' Mid is 1-based, so this tests the second character; &HC0 ends the call
                        ' with False and no message, while any other value means the reply carries
                        ' data.
                        If Asc(Mid(fstrBufferIn, 2, 1)) <> &HC0 Then

                            ' Characters 6 to 9 are copied in reply order, and
                            ' FunBln_Convert_4BytesToFloat turns the four bytes into the Single.
                            fArrayByte(0) = Asc(Mid(fstrBufferIn, 6, 1))
                            fArrayByte(1) = Asc(Mid(fstrBufferIn, 7, 1))
                            fArrayByte(2) = Asc(Mid(fstrBufferIn, 8, 1))
                            fArrayByte(3) = Asc(Mid(fstrBufferIn, 9, 1))

                            fboolCRC = FunBln_Convert_4BytesToFloat(fArrayByte, psngValue)

                            ' Scaled by 1000 before returning, so a decoded 0.0125 comes back as
                            ' 12.5.
                            psngValue = psngValue * 1000

                            Exit For

                        ElseIf Asc(Mid(fstrBufferIn, 2, 1)) = &HC0 Then

                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function

                        End If

                    Else

                        ' A CRC mismatch shows text 106 to the user, then cleans up and returns
                        ' False.
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function

                    End If

                End If

            End If

            ' Always true inside the loop, so any pass that did not leave through Exit For,
            ' including a reply of two characters or less, shows text 99 and returns False.
            If (i > 0) Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function

            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DM310_CalibrarFloat = True

        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function

' A runtime error after On Error lands here and returns the default False without a message.
Err:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function

    End Function

    ''' <summary>
    ''' Runs the same exchange as FunBln_DM310_CalibrarFloat, but reads the four data characters as
    ''' two big-endian 16-bit values into pintBufferIn and pintBufferInAD, and after success also
    ''' hands data to the AD logger when strADLogDBPath is set. Both outputs keep the caller's
    ''' values on every failure path, and there is no DoEvents between receive and decoding.
    ''' </summary>
    Public Function FunBln_DM310_XM210_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim i As Integer
        Dim fstrTemp As String

        Dim fbytEnviado As Boolean = False

        Dim jj As Integer = Nothing
        Dim Kk As Integer = Nothing
        Dim ll As Integer = Nothing
        Dim fstrData As String = Nothing
        Dim fstrDataDecom As String = Nothing

        Dim fTmp1 As Short
        Dim fTmpLong As Long

        Dim fstrBuffer As String = ""
        Dim fstrBuffer1 As String = ""
        Dim fstrBufferOut As String = ""
        Dim fstrBufferIn As String = ""

        FunBln_DM310_XM210_Calibrar = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo Err

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        fTmpLong = 0

        Call sub_RxTxImg(False)
        fTmpLong = fTmpLong + 1

        Call sub_UpdatePrgBar(fTmpLong, False)
        frmMain.sbStatusBar_Panel3.Value = fTmpLong

        fTmp1 = 0
        Kk = 0

        ' Same fixed value as I_Times in the float variant, passed with i, the frame, the reply
        ' buffer and the timeout.
        fTmp1 = 9

        fstrBufferIn = ""

        For i = 1 To 1

            If MCO_FunboolEnvRecDado(i, pstrBuffer, fstrBufferIn, fTmp1, False, pintTimeOut) = False Then

                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function

            Else

                Call MCO_Sub_GeraCRC_TCP_Com(fstrBufferIn)

                If Len(fstrBufferIn) > 2 Then

                    If MCO_funbool_ComparaCRC(fstrBufferIn) = True Then

                        If Asc(Mid(fstrBufferIn, 2, 1)) <> &HC0 Then

                            ' High byte first: characters 6 and 7 holding &H01 and &H2C give 1 *
                            ' 256 + 44 = 300; characters 8 and 9 form the AD value the same way.
                            pintBufferIn = Asc(Mid$(fstrBufferIn, 6, 1)) * 256 + Asc(Mid$(fstrBufferIn, 7, 1))
                            pintBufferInAD = Asc(Mid$(fstrBufferIn, 8, 1)) * 256 + Asc(Mid$(fstrBufferIn, 9, 1))

                            Exit For

                        ElseIf Asc(Mid(fstrBufferIn, 2, 1)) = &HC0 Then

                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Exit Function

                        End If

                    Else

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Exit Function

                    End If

                End If

            End If

            ' Reached only when the pass did not leave through Exit For, for example on a reply of
            ' two characters or less, so it shows text 99 and returns False.
            If (i > 0) Then

                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)

                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False

                Exit Function
            End If

        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBln_DM310_XM210_Calibrar = True
        System.Windows.Forms.Application.UseWaitCursor = False

        ' The logger handoff runs only after a successful exchange and only when strADLogDBPath is
        ' non-empty. If passDataADLogger raises an error, control jumps to Err, which leaves the
        ' already-set True result.
        If strADLogDBPath <> "" Then Call passDataADLogger()

        Exit Function

' Errors during the exchange land here; cleanup matches the other exits and the result stays False
' unless it was already set to True.
Err:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False

        Exit Function

    End Function

End Class
