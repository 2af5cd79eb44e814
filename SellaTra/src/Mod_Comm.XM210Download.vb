' Sends a device's channel, alarm and identification settings from the working DAO database to the
' instrument as a series of register-write frames. Rows from the device's _Config and _Alarm
' tables are first copied into local per-channel arrays. The config table is then read a second
' time and every value is packed into two-byte fields, high part first. The _Modbus table gives
' the start register of each block. The frames go out in a fixed order, each inside a retry loop
' with CRC and reply-code checks. The shared gblnIsCommPolling flag, the progress form and the
' configuration menu are set on entry and restored on every exit.
Imports DAO

Partial Module Mod_Comm

    ''' <summary>
    ''' Returns True only when the send loop finishes. Every abort path shows a message, restores
    ''' the UI state and the polling flag, and returns False. The work runs on the UI thread, which
    ''' pumps messages with DoEvents during the first table read and between serial attempts.
    ''' </summary>
    Public Function MCM_FunBool_Download_XM210() As Boolean

        ' Counts the blocks handed to the send loop, once per block and not once per retry. It
        ' drives both the progress form and the status-bar bar, whose Maximum is set to the block
        ' count ID.
        Dim wait As Object = 0
        Dim i As Object = 0
        Dim blnRegData As Boolean = False
        Dim j As Short = 0
        ' z is the alarm number (1 or 2) and Sacanear is the channel index in the alarm-encoding
        ' loop. Together they index gytpPrmAlarme as (channel, alarm).
        Dim z, Sacanear As Short
        Dim dtStartCom As Date
        Dim dtStopCom As Date
        ' Bit masks built from the Alarme_1 and Alarme_2 columns, where channel n sets bit n-1.
        ' With channels 1 and 3 flagged, the mask is 1 Or 4 = 5. All four masks travel together in
        ' one block.
        Dim intAddressH101, intAddressH201, intAddressIH101, intAddressIH201 As Integer
        Dim intValue As Integer
        Dim intSubAddress As Short
        Dim intFuncCode As Integer
        ' Reply length passed to MCO_FunboolEnvRecDado. It is 8 for the register writes and is
        ' switched between 8 and 4 by blocks 16 and 17.
        Dim intQdadeByteSend As Integer
        Dim intSaveToSD As Integer
        ' Filled by FunGetFirmwareVersion. These three values decide whether burnout data is
        ' collected and sent, and which format block 16 uses for the name and date-time.
        Dim VersionFirmware, Release, Bugs As Integer
        ' Defaults for channels 1 to 4. A default is used when that channel's FreqMaxUnEng column
        ' is null.
        Dim intFreq1, intFreq2, intFreq3, intFreq4 As Integer
        Dim intIDEqui As Integer
        Dim NumCanaisAnalogico As Integer
        Dim X As Short
        Dim intSubEspera As Integer
        Dim ID As Integer
        ' Block number in the send loop. Each value from 1 upward picks one prebuilt payload in
        ' the Select Case.
        Dim ncanal As Short = 0
        Dim strBufferIn As String = ""
        Dim strBufferOut As String = ""
        Dim strComando As String = ""
        Dim vgrbufInDecAux As String = ""
        Dim strsDelimiters() As String

        Dim Rs, Rs1 As DAO.Recordset
        Dim strFileName, strFileNameOnly, strFilePath As String
        Dim strDevice As String
        Dim strTabelaConfig As String
        Dim strBF As String
        Dim strBF1 As String
        Dim strBurnOut As String
        Dim strPDecimal As String
        Dim strIndMin As String
        Dim strIndMax As String
        ' Two-byte encodings of the four alarm masks. They are joined in this order into the mask
        ' block strBF1.
        Dim strIH101, strIH201, strIL101, strIL201 As String
        Dim strFreq1UnEng, strFreq2UnEng, strFreqLSUnEng, strFreqHSUnEng As String
        Dim strFreqUnEng As String
        Dim strAlmH101, strC101, strT101, strS101 As String
        Dim strAlmH201, strC201, strT201, strS201 As String
        Dim strDateTimeDeviceName As String
        Dim strDateTimeDevice As String
        Dim strDevDateTime As String
        Dim strBufferDebug As String

        Dim gytpPrmAlarme(,) As Mod_General.gytpPrmAlarme
        Dim gtypPrmCanal() As Mod_General.gtypPrmCanal

        '====================================================
        '====================================================
        ReDim strsDelimiters(5)
        VersionFirmware = 0
        Release = 0
        Bugs = 0
        ' This first read happens before the error handler is armed, and its return value is
        ' ignored. Its three outputs still decide below whether a burnout value is collected. The
        ' function is called again just before sending.
        Call FunGetFirmwareVersion(VersionFirmware, Release, Bugs)

        ' From here on, any run-time error jumps to Err_Err. That includes a missing table, a null
        ' field used in arithmetic, or an index out of range. Err_Err resets the UI and the
        ' polling flag, and the function returns False.
        On Error GoTo Err_Err
        '===================================================================================
        '               Coloca flag de RX ON
        '===================================================================================
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C9 + gintLanguage), MsgBoxStyle.Information)
            Exit Function
        Else
            gblnIsCommPolling.IsCommPoll = True
        End If
        '=========================================================================================
        '               Ajusta ponteiros para pegar dados das estruturas de memória do canal
        '=========================================================================================
        Sacanear = 0
        z = 0
        dtStartCom = Now
        intIDEqui = 0
        strDevice = ""
        ' Supplies the equipment ID, which sets the analog channel count, and the device name. The
        ' name prefixes every table name: a name DEV gives DEV_Config, DEV_Alarm and DEV_Modbus.
        Call Sub_GetIDandNomeEqui(intIDEqui, strDevice)
        ' Both arrays are sized from gcstAsyncOLSendCalibDM310Zero, the same constant that later
        ' sets the number of blocks sent. The alarm array's second dimension runs 0 to 2, and the
        ' alarm loop uses only 1 and 2.
        ReDim gtypPrmCanal(gcstAsyncOLSendCalibDM310Zero - 1)
        ReDim gytpPrmAlarme(gcstAsyncOLSendCalibDM310Zero - 1, 2)
        ' First pass over the config table. Only PDecimal from this copy is read later, to scale
        ' alarm hysteresis and set points. The payloads for the other fields are rebuilt from a
        ' second read of the same table.
        Rs1 = gdbTrab.OpenRecordset(strDevice & "_Config", RecordsetTypeEnum.dbOpenDynaset)

        If Not Rs1.EOF Then
            Do Until Rs1.EOF
                ' Keeps the window responsive while rows are read. Because the polling flag is
                ' already set, a re-entry into this function during these events is refused at the
                ' top.
                Application.DoEvents()

                If Not IsDBNull(Rs1.Fields("TipoSensor").Value) Then
                    ' IndexCanal selects the array slot directly. A value outside the bounds
                    ' raises an error that goes to Err_Err. A duplicate IndexCanal overwrites the
                    ' earlier row's values, and a null field leaves the slot at its default.
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).TipoSensor = Rs1.Fields("TipoSensor").Value
                End If

                If Not IsDBNull(Rs1.Fields("Offset").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).Offset = Rs1.Fields("Offset").Value
                End If

                If Not IsDBNull(Rs1.Fields("PDecimal").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).PDecimal = Rs1.Fields("PDecimal").Value
                End If

                If Not IsDBNull(Rs1.Fields("Ind_Min").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).IndicMin = Rs1.Fields("Ind_Min").Value
                End If

                If Not IsDBNull(Rs1.Fields("Ind_Max").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).IndicMax = Rs1.Fields("Ind_Max").Value
                End If

                If Not IsDBNull(Rs1.Fields("Alarme_1").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).Alarme_1 = Rs1.Fields("Alarme_1").Value
                End If

                If Not IsDBNull(Rs1.Fields("Alarme_2").Value) Then
                    gtypPrmCanal(Rs1.Fields("IndexCanal").Value).Alarme_2 = Rs1.Fields("Alarme_2").Value
                End If

                Rs1.MoveNext()
            Loop
        End If
        Rs1.Close()

        '===================================================================================
        '               Parâmetros de configuração de ALARMES
        '===================================================================================
        Rs = gdbTrab.OpenRecordset(strDevice & "_Alarm", RecordsetTypeEnum.dbOpenDynaset)

        If Not Rs.EOF Then
            Do Until Rs.EOF

                If Not IsDBNull(Rs.Fields("Histerese").Value) Then
                    ' An Alarme value outside 0 to 2, or an IndexCanal past the bound, raises an
                    ' error here and ends in Err_Err.
                    gytpPrmAlarme(Rs.Fields("IndexCanal").Value, Rs.Fields("Alarme").Value).Histerese = Rs.Fields("Histerese").Value
                End If
                If Not IsDBNull(Rs.Fields("Cond_Alarme").Value) Then
                    gytpPrmAlarme(Rs.Fields("IndexCanal").Value, Rs.Fields("Alarme").Value).CondAlarme = Rs.Fields("Cond_Alarme").Value
                End If

                If Not IsDBNull(Rs.Fields("Espera").Value) Then
                    gytpPrmAlarme(Rs.Fields("IndexCanal").Value, Rs.Fields("Alarme").Value).Espera = Rs.Fields("Espera").Value
                End If

                If Not IsDBNull(Rs.Fields("SetPoint").Value) Then
                    gytpPrmAlarme(Rs.Fields("IndexCanal").Value, Rs.Fields("Alarme").Value).SetPoint = Rs.Fields("SetPoint").Value
                End If

                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        '=========================================================================================
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        frmMain.sbStatusBar_Panel3.Visible = True

        For Each Frm As Form In My.Application.OpenForms
            Select Case Frm.Name
                Case "frmXm210AlarmeConfig"
                Case Else
            End Select
        Next

        ' Maps the configured parity to the serial settings string: even, odd, or none for any
        ' other value. All three use 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        blnRegData = False
        vgrbufInDecAux = Nothing
        ' MCO_SubChecaPortaCom reports a problem by setting blnRegData and putting the message
        ' text in vgrbufInDecAux. On that path the download stops before any port is opened.
        Call MCO_SubChecaPortaCom(blnRegData, vgrbufInDecAux)
        If blnRegData Then
            MsgBox(vgrbufInDecAux, MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage))
            ' Every early exit repeats the same restore sequence: close the progress form, hide
            ' the bar, clear the polling flag, drop the wait cursor and reset the configuration
            ' menu. A new exit path must do all of these, or the next download is refused.
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            Application.UseWaitCursor = False
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Exit Function
        End If
        '=========================================================================================
        '               Define Porta de Com. e Estabelece Link
        '=========================================================================================
        If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
            ' Val reads the leading number of the port text, so "3" gives 3 and a text that starts
            ' with letters gives 0. A failure to open is reported back through
            ' gblnErrorPortNumber.
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, CShort(Val(gstrNumPortaCom)))

            If gblnErrorPortNumber Then
                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Exit Function
            End If
            '=========================================================================================
        ElseIf gbytTipoConexao = tipoCONEXAO_ETHERNET Then
            Call sub_ConnectEneth()
        End If
        '=========================================================================================
        Application.UseWaitCursor = True
        ' Every payload string starts empty, because the second pass only appends to them.
        ' intSubAddress and X start at 0, so an empty config table leads to zero-length
        ' per-channel blocks.
        strTabelaConfig = "" 'TipoSensor
        strBF = "" 'StartOffSet
        strBurnOut = ""
        strPDecimal = ""
        strIndMin = ""
        strIndMax = ""
        strIH101 = ""
        strIH201 = ""
        strIL101 = ""
        strIL201 = ""
        intSubAddress = 0
        X = 0
        intAddressH101 = 0
        intAddressH201 = 0
        intAddressIH101 = 0
        intAddressIH201 = 0
        strFreq1UnEng = ""
        strFreq2UnEng = ""
        strFreqLSUnEng = ""
        strFreqHSUnEng = ""
        ' These defaults are sent only for channels 1 to 4 whose FreqMaxUnEng column is null.
        intFreq1 = gcstTimeOutSocket
        intFreq2 = gcstTimeOutSocket
        intFreq3 = gcstTimeOutSocket
        intFreq4 = gcstTimeOutSocket
        intValue = 0
        NumCanaisAnalogico = 0

        ' The equipment ID sets how many channels the alarm loop encodes. IDs 2, 5 and 26 use 16,
        ' and IDs 1 and 6 use gcstAsyncOLSendSPLocal_PSM750. Any other ID leaves 0, so the eight
        ' alarm blocks carry no data bytes.
        Select Case intIDEqui
            Case 1, 6
                NumCanaisAnalogico = gcstAsyncOLSendSPLocal_PSM750

            Case 2, 26
                NumCanaisAnalogico = 16

            Case 5
                NumCanaisAnalogico = 16
        End Select

        ' Second pass over the config table, building the per-channel payloads. Rows are appended
        ' in the order the dynaset returns them, with no ORDER BY. Each value becomes two
        ' characters: value \ gcstOLXM101_Meter first, then value Mod gcstOLXM101_Meter.
        Rs1 = gdbTrab.OpenRecordset(strDevice & "_Config", RecordsetTypeEnum.dbOpenDynaset)
        If Not Rs1.EOF Then
            ' Each row adds exactly one two-byte entry to the sensor-type, offset, decimal and
            ' indication-limit strings. Their data length is therefore twice the row count X that
            ' later goes into their headers.
            Do Until Rs1.EOF

                '=========================================================================================
                '               TipoSensor
                '=========================================================================================

                strTabelaConfig = strTabelaConfig & Chr(Rs1.Fields("TipoSensor").Value \ gcstOLXM101_Meter) & Chr(Rs1.Fields("TipoSensor").Value Mod gcstOLXM101_Meter)

                '=========================================================================================
                '               OffSet
                '=========================================================================================
                If Rs1.Fields("Offset").Value < gcstOLMonitAllXM152 Then

                    ' Offsets below gcstOLMonitAllXM152 are scaled by the channel's decimal
                    ' places, so the instrument receives an integer. For example, an offset of 1.5
                    ' with PDecimal 3 becomes 1500. Assignment to the Integer intValue rounds any
                    ' remaining fraction.
                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = Rs1.Fields("Offset").Value * 1
                        Case 1
                            intValue = Rs1.Fields("Offset").Value * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            intValue = Rs1.Fields("Offset").Value * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            intValue = Rs1.Fields("Offset").Value * 1000
                    End Select

                    strBF = strBF & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)

                Else

                    'Sensor = -1* (65536-DataVal)
                    'DataVal{0...65535}= (256^2) - (-1*Sensor)

                    Dim dblRes As Decimal = 0

                    ' Values at or above the threshold are treated as 16-bit patterns of negative
                    ' numbers. For example, a stored 65531 with PDecimal 1 gives dblRes = -5, then
                    ' intValue = -50.
                    dblRes = (65536 - Rs1.Fields("Offset").Value) * -1

                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = dblRes * 1
                        Case 1
                            intValue = dblRes * 10
                        Case 2
                            intValue = dblRes * 100
                        Case 3
                            intValue = dblRes * 1000
                    End Select

                    ' Turns the scaled negative value back into its unsigned 16-bit form before
                    ' the byte split. Continuing the example, 65536 - 50 = 65486, the pattern the
                    ' instrument reads as -50.
                    intValue = 65536 - intValue * -1

                    strBF = strBF & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                End If


                '=========================================================================================
                '               PDecimal
                '=========================================================================================
                strPDecimal = strPDecimal & Chr(Rs1.Fields("PDecimal").Value \ gcstOLXM101_Meter) & Chr(Rs1.Fields("PDecimal").Value Mod gcstOLXM101_Meter)

                '=========================================================================================
                '               Ind_Min
                '=========================================================================================

                If Rs1.Fields("Ind_Min").Value < gcstOLMonitAllXM152 Then

                    ' The lower indication limit uses the same threshold, the same scaling by
                    ' PDecimal and the same negative-value rule as the offset.
                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = Rs1.Fields("Ind_Min").Value * 1
                        Case 1
                            intValue = Rs1.Fields("Ind_Min").Value * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            intValue = Rs1.Fields("Ind_Min").Value * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            intValue = Rs1.Fields("Ind_Min").Value * 1000
                    End Select

                    strIndMin = strIndMin & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)

                Else

                    'Sensor = -1* (65536-DataVal)
                    'DataVal{0...65535}= (256^2) - (-1*Sensor)

                    Dim dblRes As Decimal = 0
                    ' For example, a stored 65526 with PDecimal 2 gives -10, then -1000, then
                    ' 64536.
                    dblRes = (65536 - Rs1.Fields("Ind_Min").Value) * -1

                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = dblRes * 1
                        Case 1
                            intValue = dblRes * 10
                        Case 2
                            intValue = dblRes * 100
                        Case 3
                            intValue = dblRes * 1000
                    End Select

                    intValue = 65536 - intValue * -1

                    strIndMin = strIndMin & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                End If


                '=========================================================================================
                '               Ind_Max
                '=========================================================================================

                If Rs1.Fields("Ind_Max").Value < gcstOLMonitAllXM152 Then

                    ' The upper indication limit is encoded exactly like the lower one.
                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = Rs1.Fields("Ind_Max").Value * 1
                        Case 1
                            intValue = Rs1.Fields("Ind_Max").Value * gcstAsyncOLSendSPLocal_PSM750
                        Case 2
                            intValue = Rs1.Fields("Ind_Max").Value * gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13
                        Case 3
                            intValue = Rs1.Fields("Ind_Max").Value * 1000
                    End Select

                    strIndMax = strIndMax & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)

                Else

                    'Sensor = -1* (65536-DataVal)
                    'DataVal{0...65535}= (256^2) - (-1*Sensor)

                    Dim dblRes As Decimal = 0

                    dblRes = (65536 - Rs1.Fields("Ind_Max").Value) * -1

                    Select Case Rs1.Fields("PDecimal").Value
                        Case 0
                            intValue = dblRes * 1
                        Case 1
                            intValue = dblRes * 10
                        Case 2
                            intValue = dblRes * 100
                        Case 3
                            intValue = dblRes * 1000
                    End Select

                    intValue = 65536 - intValue * -1

                    strIndMax = strIndMax & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                End If

                '===================================================================================
                '               Parâmetros de Alarmes
                '===================================================================================

                If Rs1.Fields("Alarme_1").Value = 1 Then
                    ' Bit IndexCanal-1 is set in the first or second mask, depending on whether
                    ' Alarme_1 is 1 or 2. Any other value sets no bit. IndexCanal 1 sets bit 0 and
                    ' IndexCanal 16 sets bit 15.
                    intAddressH101 = intAddressH101 Or 2 ^ (Rs1.Fields("IndexCanal").Value - 1)
                ElseIf Rs1.Fields("Alarme_1").Value = 2 Then
                    intAddressH201 = intAddressH201 Or 2 ^ (Rs1.Fields("IndexCanal").Value - 1)
                End If

                ' Alarme_2 fills the other pair of masks by the same rule. A channel can therefore
                ' appear in one mask from each column.
                If Rs1.Fields("Alarme_2").Value = 1 Then
                    intAddressIH101 = intAddressIH101 Or 2 ^ (Rs1.Fields("IndexCanal").Value - 1)
                ElseIf Rs1.Fields("Alarme_2").Value = 2 Then
                    intAddressIH201 = intAddressIH201 Or 2 ^ (Rs1.Fields("IndexCanal").Value - 1)
                End If

                '===================================================================================
                '               FreqMaxUnEng -- Máxima Frequência da Escala de Engenharia
                '===================================================================================
                If Rs1.Fields("IndexCanal").Value >= 1 And Rs1.Fields("IndexCanal").Value <= 4 Then

                    ' Only channels 1 to 4 carry a maximum engineering frequency, each in its own
                    ' string. A null column appends the channel's default instead, so a row for
                    ' these channels adds two bytes either way.
                    If Not IsDBNull(Rs1.Fields("FreqMaxUnEng").Value) Then

                        Select Case Rs1.Fields("IndexCanal").Value
                            Case 1
                                intFreq1 = Rs1.Fields("FreqMaxUnEng").Value
                                strFreq1UnEng = strFreq1UnEng & Chr(intFreq1 \ gcstOLXM101_Meter) & Chr(intFreq1 Mod gcstOLXM101_Meter)

                            Case 2
                                intFreq2 = Rs1.Fields("FreqMaxUnEng").Value
                                strFreq2UnEng = strFreq2UnEng & Chr(intFreq2 \ gcstOLXM101_Meter) & Chr(intFreq2 Mod gcstOLXM101_Meter)

                            Case 3
                                intFreq3 = Rs1.Fields("FreqMaxUnEng").Value
                                strFreqLSUnEng = strFreqLSUnEng & Chr(intFreq3 \ gcstOLXM101_Meter) & Chr(intFreq3 Mod gcstOLXM101_Meter)

                            Case 4
                                intFreq4 = Rs1.Fields("FreqMaxUnEng").Value
                                strFreqHSUnEng = strFreqHSUnEng & Chr(intFreq4 \ gcstOLXM101_Meter) & Chr(intFreq4 Mod gcstOLXM101_Meter)
                        End Select


                    Else
                        Select Case Rs1.Fields("IndexCanal").Value
                            Case 1
                                strFreq1UnEng = strFreq1UnEng & Chr(intFreq1 \ gcstOLXM101_Meter) & Chr(intFreq1 Mod gcstOLXM101_Meter)

                            Case 2
                                strFreq2UnEng = strFreq2UnEng & Chr(intFreq2 \ gcstOLXM101_Meter) & Chr(intFreq2 Mod gcstOLXM101_Meter)

                            Case 3
                                strFreqLSUnEng = strFreqLSUnEng & Chr(intFreq3 \ gcstOLXM101_Meter) & Chr(intFreq3 Mod gcstOLXM101_Meter)

                            Case 4
                                strFreqHSUnEng = strFreqHSUnEng & Chr(intFreq4 \ gcstOLXM101_Meter) & Chr(intFreq4 Mod gcstOLXM101_Meter)

                        End Select

                    End If

                End If
                '===================================================================================


                '===================================================================================
                '               Configuração adicional do CANAL: BURNOUT
                If intIDEqui = 2 And (VersionFirmware > 2 Or (VersionFirmware = 2 And Release > 6) Or (VersionFirmware = 2 And Release = 6 And Bugs >= 3)) AndAlso Not IsDBNull(Rs1.Fields("BurnOut").Value) Then

                    '===================================================================================
                    '               BURNOUT
                    '===================================================================================
                    'Sensor = -1* (65536-DataVal)
                    'DataVal{0...65535}= (256^2) - (-1*Sensor)
                    If Rs1.Fields("BurnOut").Value < gcstOLMonitAllXM152 Then
                        'Valor na escala do instrumento.
                        intValue = Rs1.Fields("BurnOut").Value * gcstAsyncOLSendSPLocal_PSM750

                        ' A burnout value below the threshold is scaled by
                        ' gcstAsyncOLSendSPLocal_PSM750, whatever the channel's PDecimal.
                        ' strBurnOut is replaced rather than appended, so when several rows
                        ' qualify, the last one read is the one sent.
                        strBurnOut = Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                    Else

                        ' Negative burnout values use the same 16-bit rule with a fixed factor of
                        ' 10. For example, a stored 65534 gives -2, then -20, then 65516.
                        Dim dblRes As Decimal = 0
                        'Converte um valor negativo para negativo
                        dblRes = (65536 - Rs1.Fields("BurnOut").Value) * -1

                        'Valor na escala do instrumento.
                        intValue = dblRes * 10
                        intValue = 65536 - intValue * -1
                        strBurnOut = Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)

                    End If
                End If
                Rs1.MoveNext()
            Loop
            ' MoveLast ensures that RecordCount reflects every row of the dynaset. X becomes the
            ' register count in the header of each per-channel block and of the alarm blocks. With
            ' an empty table, X stays 0.
            Rs1.MoveLast()


            X = Rs1.RecordCount

        End If
        Rs1.Close()

        '===================================================================================
        '               Carrega Parâmetros de ALARME dos Canais
        '===================================================================================
        strIH101 = strIH101 & Chr(intAddressH101 \ gcstOLXM101_Meter) & Chr(intAddressH101 Mod gcstOLXM101_Meter)
        ' Each mask becomes a two-byte field in the same high-then-low form. The four fields are
        ' joined into the single mask block after the MA lookup.
        strIH201 = strIH201 & Chr(intAddressH201 \ gcstOLXM101_Meter) & Chr(intAddressH201 Mod gcstOLXM101_Meter)
        strIL101 = strIL101 & Chr(intAddressIH101 \ gcstOLXM101_Meter) & Chr(intAddressIH101 Mod gcstOLXM101_Meter)
        strIL201 = strIL201 & Chr(intAddressIH201 \ gcstOLXM101_Meter) & Chr(intAddressIH201 Mod gcstOLXM101_Meter)

        '=========================================================================================
        '               TipoSensor
        '=========================================================================================
        strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'TS01' ;"
        ' The header is prepended in reverse order: first the byte count, then the two-byte
        ' register count X, then the two-byte start register from the _Modbus Offset column. The
        ' result reads address, count, byte count, data. With 16 rows the count field is 16, the
        ' byte count 32, and 32 data bytes follow.
        Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
        ' Each lookup that follows sits inside the previous one's success branch. If any of these
        ' mnemonics is missing, control falls out of the nest to Err_Err, and the function returns
        ' False before any frame is sent.
        If Not Rs1.EOF Then
            intSubAddress = Rs1.Fields("Offset").Value
            Rs1.Close()

            strTabelaConfig = Chr(Len(strTabelaConfig)) & strTabelaConfig
            strTabelaConfig = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strTabelaConfig
            strTabelaConfig = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strTabelaConfig
            '=========================================================================================
            '               OffSet
            '=========================================================================================
            strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'OF01' ;"
            Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
            If Not Rs1.EOF Then
                intSubAddress = Rs1.Fields("Offset").Value
                Rs1.Close()

                strBF = Chr(Len(strBF)) & strBF
                ' This header uses the same layout and the same X as the sensor-type block, so
                ' every per-channel block announces the same register count.
                strBF = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strBF
                strBF = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strBF
                '=========================================================================================
                '               PDecimal
                '=========================================================================================
                strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'PD01' ;"
                Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                If Not Rs1.EOF Then
                    intSubAddress = Rs1.Fields("Offset").Value
                    Rs1.Close()

                    strPDecimal = Chr(Len(strPDecimal)) & strPDecimal
                    strPDecimal = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strPDecimal
                    strPDecimal = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strPDecimal
                    '=========================================================================================
                    '               Ind_Min
                    '=========================================================================================
                    strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'IL01' ;"
                    Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                    If Not Rs1.EOF Then
                        intSubAddress = Rs1.Fields("Offset").Value
                        Rs1.Close()

                        strIndMin = Chr(Len(strIndMin)) & strIndMin
                        strIndMin = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strIndMin
                        strIndMin = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strIndMin
                        '=========================================================================================
                        '               Ind_Max
                        '=========================================================================================
                        strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'IH01' ;"
                        Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                        If Not Rs1.EOF Then
                            intSubAddress = Rs1.Fields("Offset").Value
                            Rs1.Close()

                            strIndMax = Chr(Len(strIndMax)) & strIndMax
                            strIndMax = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strIndMax
                            strIndMax = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strIndMax
                            strBF1 = ""
                            intSubEspera = 0


                            '=========================================================================================
                            '               Constantes de engenharia da freq no offset de Alarme
                            '=========================================================================================
                            strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' ORDER BY Offset ASC  ;"
                            Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                            If Not Rs1.EOF Then
                                ' The MA rows are sorted by Offset, so the first row gives the
                                ' lowest register as the start address and the row count becomes
                                ' the register count. Unlike the lookups above, a missing row here
                                ' shows its own message and exits directly.
                                intSubAddress = Rs1.Fields("Offset").Value

                                Rs1.MoveLast()
                                intSubEspera = Rs1.RecordCount
                            Else
                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + gintLanguage), MsgBoxStyle.Critical)
                                Rs1.Close()
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                Exit Function
                            End If

                            Rs1.Close()

                            ' The four masks make eight data bytes. The header gives the lowest MA
                            ' register, the number of MA rows found and a byte count of 8.
                            strBF1 = strIH101 & strIH201 & strIL101 & strIL201

                            strBF1 = Chr(Len(strBF1)) & strBF1
                            strBF1 = Chr(intSubEspera \ gcstOLXM101_Meter) & Chr(intSubEspera Mod gcstOLXM101_Meter) & strBF1
                            strBF1 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strBF1

                            strFreqUnEng = ""
                            intSubEspera = 0
                            intSubAddress = 0
                            '=========================================================================================
                            '               Constantes de engenharia
                            '=========================================================================================
                            strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'FREQ1' OR Mnemonico = 'FREQ2' OR Mnemonico = 'FREQ3' OR Mnemonico = 'FREQ4' ORDER BY Offset ASC  ;"
                            Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                            If Not Rs1.EOF Then
                                ' The FREQ lookup works like the MA lookup. The lowest FREQ
                                ' register becomes the start address and the number of FREQ rows
                                ' becomes the register count.
                                intSubAddress = Rs1.Fields("Offset").Value

                                Rs1.MoveLast()
                                intSubEspera = Rs1.RecordCount
                            Else
                                MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 + gintLanguage), MsgBoxStyle.Critical)
                                Rs1.Close()
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                Application.UseWaitCursor = False
                                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                Exit Function
                            End If

                            Rs1.Close()

                            ' The frequencies are joined in channel order 1 to 4, whatever order
                            ' the rows arrived in. A channel with no config row contributes
                            ' nothing, so the byte count can be below 8.
                            strFreqUnEng = strFreq1UnEng & strFreq2UnEng & strFreqLSUnEng & strFreqHSUnEng

                            strFreqUnEng = Chr(Len(strFreqUnEng)) & strFreqUnEng
                            strFreqUnEng = Chr(intSubEspera \ gcstOLXM101_Meter) & Chr(intSubEspera Mod gcstOLXM101_Meter) & strFreqUnEng
                            strFreqUnEng = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strFreqUnEng

                            'BURNOUT
                            If intIDEqui = 2 And (VersionFirmware > 2 Or (VersionFirmware = 2 And Release > 6) Or (VersionFirmware = 2 And Release = 6 And Bugs >= 3)) Then

                                ' Built only for equipment 2 on firmware 2.6.3 or later, the same
                                ' test used when the value was collected: 2.6.3 and 3.0.0 pass,
                                ' 2.6.2 does not. The register count is fixed at one (characters 0
                                ' and 1). If no row qualified, the byte count is 0.
                                strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'BURNOUT' ;"
                                Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                If Not Rs1.EOF Then
                                    intSubAddress = Rs1.Fields("Offset").Value

                                    Rs1.Close()

                                    strBurnOut = Chr(Len(strBurnOut)) & strBurnOut
                                    strBurnOut = Chr(0) & Chr(1) & strBurnOut
                                    strBurnOut = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strBurnOut
                                Else
                                    ' A missing BURNOUT mnemonic aborts the whole download through
                                    ' Err_Err, after the earlier lookups have succeeded.
                                    GoTo Err_Err
                                End If
                            End If

                            strAlmH101 = ""
                            strC101 = ""
                            strT101 = ""
                            strS101 = ""
                            strAlmH201 = ""
                            strC201 = ""
                            strT201 = ""
                            strS201 = ""
                            ' VB treats a Nothing string as empty in & concatenation and in Len.
                            ' The loop below can therefore append directly, and an unused string
                            ' gives a byte count of 0.
                            strAlmH101 = Nothing
                            strC101 = Nothing
                            strT101 = Nothing
                            strS101 = Nothing
                            strAlmH201 = Nothing
                            strC201 = Nothing
                            strT201 = Nothing
                            strS201 = Nothing

                            '================================================
                            '                   Loop Alarmes
                            '================================================
                            z = 1

                            ' Two passes over the channels. z = 1 fills the first alarm's
                            ' hysteresis, condition, delay and set-point strings (the 101 set),
                            ' and z = 2 fills the second alarm's (the 201 set). Channels run by
                            ' number from 1, so these strings follow channel order, while the
                            ' config blocks follow row order.
                            Do

                                For Sacanear = 1 To NumCanaisAnalogico
                                    If z = 1 Then

                                        '===============================================
                                        '       Atualiza valores HISTERESE E SETPOINT
                                        '===============================================
                                        If gytpPrmAlarme(Sacanear, z).Histerese < 32768 Then
                                            ' Hysteresis uses the same scaling as the config
                                            ' values, with a literal threshold of 32768 and the
                                            ' channel's PDecimal from the first pass. For example,
                                            ' 2.5 with PDecimal 1 sends 25, and 65535 with
                                            ' PDecimal 2 gives -1, then -100, then 65436.
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 1
                                                Case 1
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 10
                                                Case 2
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 100
                                                Case 3
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 1000

                                                Case Else
                                            End Select
                                            strAlmH101 = strAlmH101 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        Else
                                            Dim dblRes As Decimal = 0
                                            dblRes = (65536 - gytpPrmAlarme(Sacanear, z).Histerese) * -1

                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = dblRes * 1
                                                Case 1
                                                    intValue = dblRes * 10
                                                Case 2
                                                    intValue = dblRes * 100
                                                Case 3
                                                    intValue = dblRes * 1000
                                                Case Else
                                            End Select
                                            intValue = 65536 - intValue * -1

                                            strAlmH101 = strAlmH101 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        End If
                                        '===============================================
                                        '       “Condição” (não inverte “Fora da Faixa”).
                                        '==============================================
                                        strC101 = strC101 & Chr(gytpPrmAlarme(Sacanear, z).CondAlarme \ gcstOLXM101_Meter) & Chr(gytpPrmAlarme(Sacanear, z).CondAlarme Mod gcstOLXM101_Meter)
                                        'Espera
                                        strT101 = strT101 & Chr(gytpPrmAlarme(Sacanear, z).Espera \ gcstOLXM101_Meter) & Chr(gytpPrmAlarme(Sacanear, z).Espera Mod gcstOLXM101_Meter)

                                        'Setpoint do alarme
                                        If gytpPrmAlarme(Sacanear, z).SetPoint < 32768 Then
                                            ' The condition and delay written just above go out as
                                            ' stored, without scaling. Only hysteresis and set
                                            ' point are multiplied by the decimal factor. For
                                            ' example, a set point of 40 with PDecimal 1 sends
                                            ' 400.
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 1
                                                Case 1
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 10
                                                Case 2
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 100
                                                Case 3
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 1000
                                                Case Else
                                            End Select

                                            strS101 = strS101 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        Else
                                            Dim dblRes As Decimal = 0
                                            dblRes = (65536 - gytpPrmAlarme(Sacanear, z).SetPoint) * -1
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = dblRes * 1
                                                Case 1
                                                    intValue = dblRes * 10
                                                Case 2
                                                    intValue = dblRes * 100
                                                Case 3
                                                    intValue = dblRes * 1000
                                                Case Else
                                            End Select
                                            intValue = 65536 - intValue * -1

                                            strS101 = strS101 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        End If

                                    Else
                                        '===============================================
                                        '       Atualiza valores HISTERESE E SETPOINT
                                        '===============================================

                                        If gytpPrmAlarme(Sacanear, z).Histerese < 32768 Then
                                            ' The second alarm's values use the same threshold,
                                            ' scaling and negative-value rule, and fill the 201
                                            ' strings.
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 1
                                                Case 1
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 10
                                                Case 2
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 100
                                                Case 3
                                                    intValue = gytpPrmAlarme(Sacanear, z).Histerese * 1000
                                                Case Else
                                            End Select
                                            strAlmH201 = strAlmH201 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        Else
                                            ' For example, a stored 65531 with PDecimal 0 gives
                                            ' -5, then -5, then 65531, so with no decimals the
                                            ' pattern passes through unchanged.
                                            Dim dblRes As Decimal = 0
                                            dblRes = (65536 - gytpPrmAlarme(Sacanear, z).Histerese) * -1
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = dblRes * 1
                                                Case 1
                                                    intValue = dblRes * 10
                                                Case 2
                                                    intValue = dblRes * 100
                                                Case 3
                                                    intValue = dblRes * 1000
                                                Case Else
                                            End Select
                                            intValue = 65536 - intValue * -1
                                            strAlmH201 = strAlmH201 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        End If

                                        '===============================================
                                        '        “Condição” (não inverte “Fora da Faixa”).
                                        '==============================================
                                        strC201 = strC201 & Chr(gytpPrmAlarme(Sacanear, z).CondAlarme \ gcstOLXM101_Meter) & Chr(gytpPrmAlarme(Sacanear, z).CondAlarme Mod gcstOLXM101_Meter)
                                        'Espera
                                        strT201 = strT201 & Chr(gytpPrmAlarme(Sacanear, z).Espera \ gcstOLXM101_Meter) & Chr(gytpPrmAlarme(Sacanear, z).Espera Mod gcstOLXM101_Meter)

                                        'SetPoint do Alarme
                                        If gytpPrmAlarme(Sacanear, z).SetPoint < 32768 Then
                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 1
                                                Case 1
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 10
                                                Case 2
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 100
                                                Case 3
                                                    intValue = gytpPrmAlarme(Sacanear, z).SetPoint * 1000
                                                Case Else
                                            End Select
                                            strS201 = strS201 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        Else
                                            Dim dblRes As Decimal = 0
                                            dblRes = (65536 - gytpPrmAlarme(Sacanear, z).SetPoint) * -1

                                            Select Case gtypPrmCanal(Sacanear).PDecimal
                                                Case 0
                                                    intValue = dblRes * 1
                                                Case 1
                                                    intValue = dblRes * 10
                                                Case 2
                                                    intValue = dblRes * 100
                                                Case 3
                                                    intValue = dblRes * 1000
                                                Case Else
                                            End Select
                                            intValue = 65536 - intValue * -1

                                            strS201 = strS201 & Chr(intValue \ gcstOLXM101_Meter) & Chr(intValue Mod gcstOLXM101_Meter)
                                        End If
                                        '===============================================
                                    End If
                                Next

                                ' z steps from 1 to 2, and the test after the increment ends the
                                ' loop once the second alarm is done.
                                z += 1
                            Loop Until z > 2

                            ' The eight alarm blocks get the same header layout as the config
                            ' blocks. Register count X comes from the config table, and the byte
                            ' count comes from each string's actual length.
                            strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'H101' ;"
                            Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                            If Not Rs1.EOF Then
                                intSubAddress = Rs1.Fields("Offset").Value

                                Rs1.Close()

                                strAlmH101 = Chr(Len(strAlmH101)) & strAlmH101
                                strAlmH101 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strAlmH101
                                strAlmH101 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strAlmH101

                                strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'H201' ;"
                                Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                If Not Rs1.EOF Then
                                    intSubAddress = Rs1.Fields("Offset").Value
                                    Rs1.Close()

                                    strAlmH201 = Chr(Len(strAlmH201)) & strAlmH201
                                    strAlmH201 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strAlmH201
                                    strAlmH201 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strAlmH201

                                    strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'C101' ;"
                                    Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                    If Not Rs1.EOF Then
                                        intSubAddress = Rs1.Fields("Offset").Value
                                        Rs1.Close()

                                        strC101 = Chr(Len(strC101)) & strC101
                                        strC101 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strC101
                                        strC101 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strC101

                                        strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'C201' ;"
                                        Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                        If Not Rs1.EOF Then
                                            intSubAddress = Rs1.Fields("Offset").Value
                                            Rs1.Close()

                                            strC201 = Chr(Len(strC201)) & strC201
                                            strC201 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strC201
                                            strC201 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strC201

                                            strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'T101' ;"
                                            Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                            If Not Rs1.EOF Then
                                                intSubAddress = Rs1.Fields("Offset").Value
                                                Rs1.Close()

                                                strT101 = Chr(Len(strT101)) & strT101
                                                strT101 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strT101
                                                strT101 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strT101

                                                strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'T201' ;"
                                                Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                                If Not Rs1.EOF Then
                                                    intSubAddress = Rs1.Fields("Offset").Value

                                                    Rs1.Close()

                                                    strT201 = Chr(Len(strT201)) & strT201
                                                    strT201 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strT201
                                                    strT201 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strT201

                                                    strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'S101' ;"
                                                    Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                                    If Not Rs1.EOF Then
                                                        intSubAddress = Rs1.Fields("Offset").Value

                                                        Rs1.Close()

                                                        strS101 = Chr(Len(strS101)) & strS101
                                                        strS101 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strS101
                                                        strS101 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strS101

                                                        strComando = "SELECT * FROM [" & strDevice & "_Modbus] WHERE Mnemonico = 'S201' ;"
                                                        Rs1 = gdbTrab.OpenRecordset(strComando, RecordsetTypeEnum.dbOpenDynaset)
                                                        If Not Rs1.EOF Then
                                                            intSubAddress = Rs1.Fields("Offset").Value

                                                            Rs1.Close()

                                                            strS201 = Chr(Len(strS201)) & strS201
                                                            strS201 = Chr(X \ gcstOLXM101_Meter) & Chr(X Mod gcstOLXM101_Meter) & strS201
                                                            strS201 = Chr(intSubAddress \ gcstOLXM101_Meter) & Chr(intSubAddress Mod gcstOLXM101_Meter) & strS201

                                                            '===============================================
                                                            '     Nome do Equipamento com Tamanho Variável ...
                                                            '===============================================
                                                            strDateTimeDeviceName = ""
                                                            strDateTimeDevice = ""
                                                            strDevDateTime = ""
                                                            ' Returns the device name and the date-time as two
                                                            ' strings. They are joined into the single payload
                                                            ' that block 16 sends.
                                                            Call Sub_GetConfigurationNameAndDataTime(strDateTimeDeviceName, strDateTimeDevice)

                                                            strDevDateTime = strDateTimeDeviceName & strDateTimeDevice

                                                            ' ID is both the number of blocks the send loop can
                                                            ' run and the progress Maximum.
                                                            ID = gcstAsyncOLSendCalibDM310Zero

                                                            ' 8 is the reply length for the register writes.
                                                            ' Block 16 may lower it to 4, and block 17 sets it
                                                            ' back.
                                                            intQdadeByteSend = 8
                                                            Call sub_SettingPartProg(1, ID)

                                                            frmMain.sbStatusBar_Panel3.Minimum = 0
                                                            frmMain.sbStatusBar_Panel3.Maximum = ID
                                                            intSaveToSD = 0
                                                            strFileName = ""
                                                            strFileName = gobjFileStatus.FilePath
                                                            strFilePath = ""
                                                            strFileNameOnly = ""
                                                            ' A VB string compares equal to Nothing when it is
                                                            ' empty, so an empty path also takes the untitled
                                                            ' branch and writes into gstrAppPath.
                                                            If strFileName <> Nothing Then
                                                                Dim SaveToPath() As String
                                                                Dim intNumFirmware As Integer
                                                                Dim strDevNumFirmware As String
                                                                ' The path is split on backslashes. Every part
                                                                ' except the last is rejoined with a trailing
                                                                ' backslash as the folder. For example,
                                                                ' D:\work\plant.cfg gives the folder D:\work\ and
                                                                ' the file part plant.cfg.
                                                                SaveToPath = strFileName.Split("\"c)
                                                                intNumFirmware = SaveToPath.GetUpperBound(0)
                                                                strDevNumFirmware = SaveToPath(intNumFirmware)

                                                                Dim k As Short = 0
                                                                For k = 0 To intNumFirmware - 1
                                                                    strFilePath = strFilePath & SaveToPath(k) & "\"
                                                                Next

                                                                Dim GetFileName() As String
                                                                ' Only the text before the first dot is kept, so
                                                                ' plant.v2.cfg gives plant and the debug file
                                                                ' becomes plant.dmc in the same folder.
                                                                GetFileName = strDevNumFirmware.Split("."c)
                                                                strDevNumFirmware = GetFileName(0)

                                                                strFileNameOnly = strDevNumFirmware

                                                            Else
                                                                strFileNameOnly = gcstDNUntitled
                                                                strFilePath = gstrAppPath
                                                            End If
                                                            If gblnGeraArqCaliDM Then
                                                                ' File number 1 stays open for the whole send loop.
                                                                ' It is closed on every exit and in Err_Err.
                                                                FileOpen(1, strFilePath & strFileNameOnly & ".dmc", OpenMode.Output)
                                                            End If

                                                            'VERSÃO DO FUTURO FIRMWARE
                                                            If FunGetFirmwareVersion(VersionFirmware, Release, Bugs) Then
                                                                ' Here a True result from FunGetFirmwareVersion
                                                                ' counts as failure and aborts through Err_Err
                                                                ' before any frame is sent. The call also refreshes
                                                                ' the version fields that blocks 16 and 17 test. The
                                                                ' burnout payload was built from the first read.
                                                                GoTo Err_Err
                                                            End If

                                                            ' Function code 16 is the Modbus
                                                            ' write-multiple-registers code. The prebuilt
                                                            ' payloads follow its layout: start register,
                                                            ' register count, byte count, then data.
                                                            intFuncCode = 16

                                                            ' Blocks go out strictly in case order, one frame at
                                                            ' a time. Each frame is the device address gbytID,
                                                            ' then the function code, then a payload built
                                                            ' above.
                                                            For ncanal = 1 To ID

                                                                '===============================================
                                                                '   Monta o buffer de envio de cada bloco
                                                                '===============================================
                                                                Select Case ncanal

                                                                    Case 1
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strTabelaConfig

                                                                    Case 2
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strBF

                                                                    Case 3
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strPDecimal

                                                                    Case 4
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strIndMin

                                                                    Case 5
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strIndMax

                                                                    Case 6
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strBF1

                                                                    Case 7
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strAlmH101

                                                                    Case 8
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strC101

                                                                    Case 9
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strT101

                                                                    Case 10
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strS101

                                                                    Case 11
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strAlmH201

                                                                    Case 12
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strC201

                                                                    Case 13
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strT201

                                                                    Case 14
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strS201

                                                                    Case 15
                                                                        strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strFreqUnEng

                                                                    Case 16
                                                                        If VersionFirmware > 3 Or (VersionFirmware = 2 And Release >= 4) Then
                                                                            intFuncCode = 16
                                                                            ' Block 16 uses this format for major versions above
                                                                            ' 3, or major 2 with release 4 or later. The start
                                                                            ' register is &HAA &HAA, and the register count is
                                                                            ' half the byte length. A 20-byte payload gives
                                                                            ' count bytes 0 and 10 and a byte count of 20.
                                                                            strBufferOut = Chr(gbytID) & Chr(intFuncCode) & Chr(&HAA) _
                                                                                    & Chr(&HAA) _
                                                                                    & Chr(Len(strDevDateTime) / 2 / 256) _
                                                                                    & Chr(Len(strDevDateTime) / 2 Mod 256) _
                                                                                    & Chr(Len(strDevDateTime)) _
                                                                                    & strDevDateTime

                                                                        Else
                                                                            ' The legacy format sends the name and date-time raw
                                                                            ' under a different function code. It expects a
                                                                            ' 4-byte reply. Block 17 sets intFuncCode and
                                                                            ' intQdadeByteSend back for the burnout write.
                                                                            intFuncCode = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5
                                                                            strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strDevDateTime
                                                                            intQdadeByteSend = 4
                                                                        End If

                                                                    ' For non-qualifying equipment, this case ends the
                                                                    ' block loop without building a new frame.
                                                                    Case 17
                                                                        ' For qualifying equipment, this case restores
                                                                        ' function code 16 and the 8-byte reply length after
                                                                        ' a legacy block 16. After the Exit For, control
                                                                        ' goes straight to the success path, so the download
                                                                        ' returns True once block 16 is accepted.
                                                                        If intIDEqui = 2 And (VersionFirmware > 2 Or (VersionFirmware = 2 And Release > 6) Or (VersionFirmware = 2 And Release = 6 And Bugs >= 3)) Then
                                                                            intFuncCode = 16
                                                                            intQdadeByteSend = 8
                                                                            strBufferOut = Chr(gbytID) & Chr(intFuncCode) & strBurnOut
                                                                        Else
                                                                            Exit For
                                                                        End If
                                                                    Case Else
                                                                End Select

                                                                ' When the debug file is enabled, each frame is
                                                                ' written as text before it is sent. After a
                                                                ' failure, the last line in the file is the block
                                                                ' that failed.
                                                                If gblnGeraArqCaliDM Then
                                                                    strBufferDebug = ConverteBinarioTexto(strBufferOut)
                                                                    PrintLine(1, strBufferDebug)
                                                                End If

                                                                Call sub_RxTxImg(False)

                                                                wait = wait + 1

                                                                Call sub_UpdatePrgBar(wait, False)

                                                                frmMain.sbStatusBar_Panel3.Value = wait

                                                                '===============================================

                                                                For j = 1 To gbytNumRetrans + 1
                                                                    ' Each block gets up to gbytNumRetrans + 1 attempts.
                                                                    ' A False return from MCO_FunboolEnvRecDado aborts
                                                                    ' at once, without retrying. Only a short or
                                                                    ' unrecognised reply leads to another attempt.
                                                                    If MCO_FunboolEnvRecDado(j, strBufferOut, strBufferIn, intQdadeByteSend, False, 500) = False Then
                                                                        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical, GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 + gintLanguage))
                                                                        If gblnGeraArqCaliDM Then FileClose(1)

                                                                        frmPrgBar.Close()
                                                                        frmMain.sbStatusBar_Panel3.Visible = False
                                                                        gblnIsCommPolling.IsCommPoll = False
                                                                        Application.UseWaitCursor = False
                                                                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                        Exit Function
                                                                    End If

                                                                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then 'Se tipo de conexao diferente de Ethernet
                                                                        Application.DoEvents()
                                                                    End If

                                                                    ' MCO_Sub_GeraCRC_TCP_Com is applied to the reply
                                                                    ' before the length test and the CRC comparison.
                                                                    Call MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                                                                    ' A reply of two characters or fewer skips every
                                                                    ' check and counts as a failed attempt. The j test
                                                                    ' below then either retries or aborts.
                                                                    If Len(strBufferIn) > 2 Then

                                                                        ' A CRC mismatch aborts the whole download on the
                                                                        ' first occurrence rather than retrying. Both
                                                                        ' buffers are logged for inspection.
                                                                        If MCO_funbool_ComparaCRC(strBufferIn) = False Then
                                                                            MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C3 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                            If gblnGeraArqCaliDM Then FileClose(1)
                                                                            frmPrgBar.Close()
                                                                            frmMain.sbStatusBar_Panel3.Visible = False
                                                                            gblnIsCommPolling.IsCommPoll = False
                                                                            Application.UseWaitCursor = False
                                                                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                                                                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                                                                            Exit Function
                                                                        Else
                                                                            ' For register writes, a second byte equal to
                                                                            ' gcstAsyncOLSendCalibX210CorrPT100_800_C9 is an
                                                                            ' error reply, and its third byte is shown as the
                                                                            ' code. An echoed 16 accepts the block. Any other
                                                                            ' second byte falls through to the retry check.
                                                                            If intFuncCode = 16 Then
                                                                                If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C9 Then 'Mensagem de Erro
                                                                                    If gblnGeraArqCaliDM Then FileClose(1)
                                                                                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                                    frmPrgBar.Close()
                                                                                    frmMain.sbStatusBar_Panel3.Visible = False
                                                                                    gblnIsCommPolling.IsCommPoll = False
                                                                                    Application.UseWaitCursor = False
                                                                                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                                                                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                                                                                    Exit Function
                                                                                ElseIf Asc(Mid(strBufferIn, 2, 1)) = 16 Then
                                                                                    Exit For
                                                                                End If
                                                                            Else
                                                                                ' The legacy frame is rejected when the second byte
                                                                                ' is 193, with the third byte shown as the code. It
                                                                                ' is accepted when the reply echoes the legacy
                                                                                ' function code.
                                                                                If Asc(Mid(strBufferIn, 2, 1)) = 193 Then
                                                                                    If gblnGeraArqCaliDM Then FileClose(1)
                                                                                    MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical, CStr(64))
                                                                                    frmPrgBar.Close()
                                                                                    frmMain.sbStatusBar_Panel3.Visible = False
                                                                                    gblnIsCommPolling.IsCommPoll = False
                                                                                    Application.UseWaitCursor = False
                                                                                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                                                                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                                                                                    Exit Function
                                                                                ElseIf Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5 Then
                                                                                    ' After an accepted legacy frame, this waits
                                                                                    ' for just over a second on Timer before the next
                                                                                    ' block. The UI thread is blocked for that time.
                                                                                    Dim StartTimer As Single
                                                                                    StartTimer = Microsoft.VisualBasic.DateAndTime.Timer
                                                                                    ' Timer counts seconds since midnight. Adding 86400
                                                                                    ' and taking Mod 86400 keeps the elapsed time
                                                                                    ' correct across midnight: starting at 86399.5 and
                                                                                    ' reading 0.7 gives 1.2, which ends the wait.
                                                                                    Do
                                                                                        System.Threading.Thread.Sleep(10)
                                                                                    Loop Until (Microsoft.VisualBasic.DateAndTime.Timer - StartTimer + 86400) Mod 86400 > 1
                                                                                    Exit For
                                                                                End If
                                                                            End If

                                                                        End If

                                                                    End If

                                                                    ' Reached only when this attempt was not accepted.
                                                                    ' With gbytNumRetrans = 2, the third unaccepted
                                                                    ' reply ends the download and logs the last frame
                                                                    ' and reply.
                                                                    If j > gbytNumRetrans Then
                                                                        If gblnGeraArqCaliDM Then FileClose(1)
                                                                        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibDM310ZeroPT100_C2 + gintLanguage), MsgBoxStyle.Critical)
                                                                        frmPrgBar.Close()
                                                                        frmMain.sbStatusBar_Panel3.Visible = False
                                                                        gblnIsCommPolling.IsCommPoll = False
                                                                        Application.UseWaitCursor = False
                                                                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                                                                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                                                                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                                                        Exit Function
                                                                    End If

                                                                Next
                                                            Next

                                                            ' Reached after the last case or after the Exit For
                                                            ' in block 17. The state is reset as on the failure
                                                            ' paths, the status label shows Offline, and only
                                                            ' this path returns True.
                                                            dtStopCom = Now

                                                            frmMain.stBarLblOnOff.Text = "Offline"

                                                            gblnIsCommPolling.IsCommPoll = False
                                                            frmPrgBar.Close()
                                                            frmMain.sbStatusBar_Panel3.Visible = False
                                                            Application.UseWaitCursor = False
                                                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)


                                                            If gblnGeraArqCaliDM Then
                                                                FileClose(1)
                                                            End If

                                                            Return True

                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

' Reached by a run-time error, by a missing mnemonic falling out of the nested lookups, by a
' missing BURNOUT row, or by the second firmware read returning True. The shared state is
' restored, both buffers are logged (they may still be empty), and the Boolean result keeps its
' default, False.
Err_Err:

        MsgBox(GetStrings(gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Information)

        frmMain.stBarLblOnOff.Text = "Offline"

        gblnIsCommPolling.IsCommPoll = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        Application.UseWaitCursor = False

        If gblnGeraArqCaliDM Then
            FileClose(1)
        End If

        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))

    End Function

End Module
