' Bridges the local Jet databases and a KM710 device reached through the Mod_Comm routines. The
' status and display helpers read values already stored under mnemonics in the KM710_Modbus table
' of Trab.mdb. They turn those values into LED states or display text and push them into whichever
' KM710 forms are open. The download routine walks the rows of the equipment's _Config table
' flagged Escrita = -1, encodes each value into a Modbus write-single-register frame and sends it
' with retries, then sends the configuration name. The remaining helpers look up a register
' offset, overwrite a stored value and append a history row, all against Trab.mdb under
' gstrAppPathDB, reached both through OLE DB connections and the DAO database gdbTrab.
Imports System.Data.OleDb
Imports DAO
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_General


Module Mod_KM710


    ''' <summary>
    ''' Reads four status values (SED, SRA, STA, REL) from KM710_Modbus and hands them to the open
    ''' KM710 forms. It returns True on success. When any lookup returns the -1 error marker, an
    ''' exception is thrown, caught, shown in a message box and turned into False, and no form is
    ''' updated.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim LineQuery As String
        Dim intInd As Integer
        Dim intRA As Integer
        Dim intTA As Integer
        Dim intRE As Integer
        Dim aValue As Integer
        LineQuery = String.Empty
        intInd = 0
        intRA = 0
        intTA = 0
        intRE = 0
        aValue = 0
        Dim MnimicRead As String = String.Empty
        funblnUpdateStatusALarm = True
        Try
            ' The loop is pipelined: each pass first stores the value read by the previous pass,
            ' then queries the next mnemonic. Pass 0 only queries SED. Pass 1 stores it in intInd
            ' and queries SRA, pass 2 stores intRA and queries STA, and pass 3 stores intTA and
            ' queries REL. Pass 4 stores intRE and leaves before a fifth query, so reordering the
            ' cases changes which value lands in which variable.
            For i As Integer = 0 To 4
                Select Case i
                    Case 0
                        MnimicRead = "SED"

                    Case 1
                        If aValue <> -1 Then
                            intInd = aValue
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        MnimicRead = "SRA"

                    Case 2

                        If aValue <> -1 Then
                            intRA = aValue
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        MnimicRead = "STA"

                    Case 3

                        If aValue <> -1 Then
                            intTA = aValue
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                        MnimicRead = "REL"

                    Case 4

                        If aValue <> -1 Then
                            intRE = aValue
                            Exit For
                        Else
                            Throw New Exception("Ocorreu um erro ao tentar atualizar os Status!")
                        End If
                End Select
                LineQuery = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = '" & MnimicRead & "' ;"
                ' The Single returned by the lookup is narrowed into the Integer aValue, so a
                ' fractional stored value is rounded; -1 stays -1 and is tested on the next pass.
                aValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", LineQuery, "Mnemonico")

            Next
            'inter ; Auto/Manual; Alarmes; rele

            If MGE_CheckIsFormOpened("frmKM710_MonitoraStatus") Then
                ' Checking that the form is open first means the default form instance is not
                ' created just to show LEDs.
                frmKM710_MonitoraStatus.AtualizaLeds(intInd, intRA, intTA, intRE)
            End If

            If MGE_CheckIsFormOpened("frmKM710_Config") Then
                ' The display index comes from a fresh INDEX lookup rather than from the loop
                ' above. The LED call receives intInd, intRE and intTA in that order, and intRA is
                ' not passed to this form.
                frmKM710_Config.Sub_AtualizaDisplay(MKM_FunIntGetIndexUpdDisplay())
                frmKM710_Config.Sub_AtualizaLedsStatus(intInd, intRE, intTA)
            End If
            'rele - Auto/Manual
            If MGE_CheckIsFormOpened("frmKM710_ConfigR") Then
                ' This form only receives the STA value held in intTA.
                frmKM710_ConfigR.Sub_AtualizaInfAutoManual(intTA)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    '********************************************************************
    'Function: MDBFunInt_GetOffsetKM710
    'Description: Essa função retorna o Offset de um parâmetro do KM710,
    'de acordo com o mnemônico informado.
    'Inputs:
    '       pstrMnemonico String Mnemônico do parâmetro
    'Returns: Integer value (-1 em caso de erro)
    '********************************************************************

    Public Function MDBFunInt_GetOffsetKM710(ByVal pstrMnemonico As String) As Integer
        Dim TasCmdOff As OleDbCommand = Nothing
        Dim TasConnOff As OleDbConnection = Nothing
        Dim OffRs As OleDbDataReader = Nothing
        Dim RespDinOff As ConnectionState
        Try
            TasConnOff = New OleDbConnection
            TasCmdOff = New OleDbCommand
            ' Each call opens its own short-lived Jet 4.0 connection to Trab.mdb instead of using
            ' gdbTrab. The download loop calls this once for every row it sends.
            TasConnOff.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            RespDinOff = TasConnOff.State
            If TasConnOff.State = ConnectionState.Closed Then
                TasConnOff.Open()
            End If
            TasCmdOff.Connection = TasConnOff
            ' OLE DB binds ? placeholders by position, so the @Mnemonico name is only a label, and
            ' the mnemonic never becomes part of the SQL text.
            TasCmdOff.CommandText = "SELECT * FROM KM710_Config WHERE Mnemonico = ?; "
            TasCmdOff.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)
            OffRs = TasCmdOff.ExecuteReader()
            ' The result of Read is not checked. When no row matches, reading the Offset column
            ' throws and the Catch returns -1, the same result as a null Offset.
            OffRs.Read()
            If IsDBNull(OffRs("Offset")) = False Then
                MDBFunInt_GetOffsetKM710 = OffRs("Offset")
            Else
                MDBFunInt_GetOffsetKM710 = -1
            End If
            OffRs.Close()
            TasCmdOff.Dispose()
            TasConnOff.Dispose()
        Catch ex As Exception
            ' There is no Finally, so cleanup is repeated here. Each object is tested for Nothing
            ' because the failure may happen before it was created.
            If OffRs IsNot Nothing Then OffRs.Close()
            If TasCmdOff IsNot Nothing Then TasCmdOff.Dispose()
            If TasConnOff IsNot Nothing Then TasConnOff.Dispose()
            MDBFunInt_GetOffsetKM710 = -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the number stored under INDEX in KM710_Modbus, which funblnUpdateStatusALarm passes
    ''' to frmKM710_Config.Sub_AtualizaDisplay. The Single from the lookup is rounded into the
    ''' Integer result, and the -1 error marker passes through unchanged.
    ''' </summary>
    Public Function MKM_FunIntGetIndexUpdDisplay() As Integer
        Dim strQuery As String
        strQuery = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'INDEX' ;"
        MKM_FunIntGetIndexUpdDisplay = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
        If MKM_FunIntGetIndexUpdDisplay <> -1 Then
            Return MKM_FunIntGetIndexUpdDisplay
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Turns a display index into the text to show and, in many branches, also sets the caption of
    ''' frmKM710_Config. Fixed codes are checked first, then several codes that read one stored
    ''' parameter from KM710_Modbus. Any other index at or above 3000 is looked up in
    ''' KM710_IndexMenu. Errors come back as the string "-1" because the Integer -1 is converted to
    ''' the String result.
    ''' </summary>
    Public Function MDBFunStr_GetValueDisplayKM710(ByVal pintValorIndex As Integer) As String
        Dim TagCmdDispIndex As OleDbCommand = Nothing
        Dim TasConnDispIndex As OleDbConnection = Nothing
        Dim ReadDispIndex As OleDbDataReader = Nothing
        Try
            Dim strReadDispIndex As String
            Dim sngReadDispIndex As Single
            Dim RespDinDispIndex As ConnectionState
            strReadDispIndex = String.Empty
            sngReadDispIndex = 0.0
            ' Values below 3000, negatives included, are treated as raw readings. 2000, 2100 and
            ' 2200 map to fixed texts. Values up to 1000 are shown with one implied decimal, so
            ' 253 becomes 25.3 in the current culture's format. Values from 1001 to 2999 appear
            ' unchanged. In all these cases the caption becomes "OUT".
            If pintValorIndex < 3000 Then
                Select Case pintValorIndex
                    Case 2000
                        MDBFunStr_GetValueDisplayKM710 = "OOR"
                    Case 2100
                        MDBFunStr_GetValueDisplayKM710 = "DIS"
                    Case 2200
                        MDBFunStr_GetValueDisplayKM710 = "OPE"
                    Case Else
                        If pintValorIndex <= 1000 Then
                            MDBFunStr_GetValueDisplayKM710 = pintValorIndex / 10
                        Else
                            MDBFunStr_GetValueDisplayKM710 = pintValorIndex
                        End If
                End Select
                frmKM710_Config.Text = "OUT"
                Exit Function
            End If
            ' 16641 and 16898 return fixed tags and mark the caption as being changed, without
            ' reading any stored value.
            If pintValorIndex = 16641 Then
                MDBFunStr_GetValueDisplayKM710 = "ID"
                frmKM710_Config.Text = "ID: Alterando"
                Exit Function
            End If
            If pintValorIndex = 16898 Then
                MDBFunStr_GetValueDisplayKM710 = "BR"
                frmKM710_Config.Text = "BR: Alterando"
                Exit Function
            End If
            ' Each of the following codes reads one stored parameter by mnemonic. It returns that
            ' number as text, for example 12.5 as "12.5" in the current culture, and uses the
            ' mnemonic as the caption. When the lookup returns -1, the result is "-1" and the
            ' caption keeps its previous text.
            If pintValorIndex = 17409 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'DR' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")

                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "DR"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 8961 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'SEG' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "SEG"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 9217 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'RAP' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "RAP"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 4865 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'OFS' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "OFS"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 13825 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'SPA' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "SPA"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 13569 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'TEA' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "TEA"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 13057 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'HIS' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    frmKM710_Config.Text = "HIS"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If
            If pintValorIndex = 4609 Then
                strReadDispIndex = "SELECT * FROM [KM710_Modbus] WHERE Mnemonico = 'ENC' ;"
                sngReadDispIndex = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strReadDispIndex, "Mnemonico")
                If sngReadDispIndex <> -1 Then
                    ' ENC differs from the other parameter codes: a stored 0 is shown as "Aut" and
                    ' returns before the caption is set, so the caption is not changed in that
                    ' case.
                    If sngReadDispIndex = 0 Then
                        MDBFunStr_GetValueDisplayKM710 = "Aut"
                        Exit Function
                    Else
                        MDBFunStr_GetValueDisplayKM710 = sngReadDispIndex
                    End If
                    frmKM710_Config.Text = "ENC"
                    Exit Function
                Else
                    MDBFunStr_GetValueDisplayKM710 = -1
                    Exit Function
                End If
            End If

            ' Any other index at or above 3000 is treated as a menu position. The Tela column of
            ' the KM710_IndexMenu row with that Index becomes both the result and the caption.
            TasConnDispIndex = New OleDbConnection
            TagCmdDispIndex = New OleDbCommand
            ' Unlike every other lookup in this module, this one reads Constante.mdb instead of
            ' Trab.mdb.
            TasConnDispIndex.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            RespDinDispIndex = TasConnDispIndex.State
            If TasConnDispIndex.State = ConnectionState.Closed Then
                TasConnDispIndex.Open()
            End If
            TagCmdDispIndex.Connection = TasConnDispIndex
            TagCmdDispIndex.CommandText = "SELECT * FROM KM710_IndexMenu WHERE [Index] = " & pintValorIndex & ";"
            ReadDispIndex = TagCmdDispIndex.ExecuteReader()
            ' When no row has this Index, reading Tela throws and the Catch returns "-1", the same
            ' result as a null Tela.
            ReadDispIndex.Read()
            If IsDBNull(ReadDispIndex("Tela")) = False Then
                MDBFunStr_GetValueDisplayKM710 = ReadDispIndex("Tela")
                frmKM710_Config.Text = ReadDispIndex("Tela")
            Else
                MDBFunStr_GetValueDisplayKM710 = -1
            End If
            ReadDispIndex.Close()
            TagCmdDispIndex.Dispose()
            TasConnDispIndex.Dispose()
        Catch ex As Exception
            If ReadDispIndex IsNot Nothing Then ReadDispIndex.Close()
            If TagCmdDispIndex IsNot Nothing Then TagCmdDispIndex.Dispose()
            If TasConnDispIndex IsNot Nothing Then TasConnDispIndex.Dispose()
            MDBFunStr_GetValueDisplayKM710 = -1
        End Try
    End Function

    ''' <summary>
    ''' Writes each configuration row flagged for writing to the KM710, one register per frame, and
    ''' then sends the configuration name, showing progress in frmPrgBar and the status bar. It
    ''' returns True only when every frame has been answered acceptably. Each failure path shows a
    ''' message, closes the progress UI and returns False.
    ''' </summary>
    Public Function FunBln_DownConfigKM710() As Boolean
        Dim bLinOK As Boolean = False
        Dim bytNumLinha As Integer = 0
        Dim intValorMinor As Integer = 0
        Dim intValorMajor As Integer = 0
        Dim intValorNivel As Integer = 0
        Dim intFrAngulo As Integer = 0
        Dim intRance As Integer = 0
        Dim intTInput As Integer = 0
        Dim intNumAlarmes As Integer = 0
        Dim intContador As Long
        Dim bytNumCRCRetrans As Integer
        Dim snsNum_Resp As Short
        Dim strResp As String
        Dim strDadoResp As String = "0"
        Dim strResp_Tx As String = "0"
        Dim strResp_Ri As String = "0"
        Dim bytNumDadosTx As Short
        Dim strquery As String
        Dim intTasNum_Config As Integer = 0
        Dim intValor As Integer = 0
        Dim rst_Config As Recordset = Nothing
        Dim ReadComPonto As Boolean
        Dim strDadoAux As String = ""
        Dim FalhaLeituraQuanti As Integer = 0
        Dim intID As Integer
        Dim strNomeEqui As String = ""
        Dim intValor_TEMPO_CLICK_INPUT As Integer
        Dim intValor_TEMPO_CLICK_OUTPUT As Integer
        Dim intN24Firm As Integer
        Dim intN124Firm As Integer
        Dim intN0124Firm As Integer

        Try
            FunBln_DownConfigKM710 = False

            Application.UseWaitCursor = True
            intN24Firm = 0
            intN124Firm = 0
            intN0124Firm = 0
            ' FunGetFirmwareVersion fills the three firmware variables passed to it. The checks
            ' below compare intN124Firm, the part the messages call the minor version.
            ReadComPonto = FunGetFirmwareVersion(intN24Firm, intN124Firm, intN0124Firm)
            If intN124Firm < 3 Then
                strquery = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'CAS' ;"
                Dim bytCASFirmware As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
                If bytCASFirmware <> -1 Then
                    ' Below minor version 3, a stored CAS value with bit 0x10 set (for example 16
                    ' or 48) is rejected as incompatible. The download stops before the recordset
                    ' is opened or anything is sent.
                    If (CLng(bytCASFirmware) And 16) = 16 Then
                        MsgBox("Versão de firmware incompatível. Equipamento desatualizado. É necessário ter uma versão de KM-710 mais atualizada, a versão Minor deve ser >=3.", MsgBoxStyle.Critical)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If

            ' The version is read again for a second gate: below minor version 4, an FRA value of
            ' exactly 16 is rejected with the message about the output relay in manual mode.
            ReadComPonto = FunGetFirmwareVersion(intN24Firm, intN124Firm, intN0124Firm)
            If intN124Firm < 4 Then
                strquery = "SELECT * FROM [KM710_Config] WHERE Mnemonico = 'FRA' ;"
                Dim sngFrFirmware As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
                If sngFrFirmware <> -1 Then
                    If sngFrFirmware = 16 Then
                        MsgBox("Versão de firmware incompatível. Equipamento desatualizado. Esta versão não possui a função 'RELE DE SAÍDA --> Associar ao setpoint em modo manual'. É necessário ter uma versão Minor >=4.", MsgBoxStyle.Critical)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
            End If
            Dim strArquivo As String = ""
            Dim strHora As String = ""
            Dim strNomeCF As String = ""
            Dim intType As Integer = 0

            ' The name sent at the end is the configuration name followed directly by its time
            ' text, with no separator between them.
            Call Sub_GetConfigurationNameAndDataTime(strArquivo, strHora)
            strNomeCF = strArquivo & strHora
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
            ' Escrita = -1 is Jet's True, so only rows flagged for writing are selected. The table
            ' name is built from the equipment name returned just above.
            strquery = "SELECT * FROM " & strNomeEqui & "_Config Where Escrita = -1 ;"
            rst_Config = gdbTrab.OpenRecordset(strquery, RecordsetTypeEnum.dbOpenDynaset)

            intTasNum_Config = 0
            If Not rst_Config.EOF Then
                ' A DAO dynaset counts only the rows it has visited, so MoveLast is needed before
                ' RecordCount gives the full total. MoveFirst then rewinds the recordset for the
                ' send loop.
                rst_Config.MoveLast()
                intTasNum_Config = rst_Config.RecordCount
                rst_Config.MoveFirst()
            End If

            Application.UseWaitCursor = True
            frmPrgBar.Show()
            sub_EnableImg(True)
            With frmPrgBar
                .imgRXOff.BringToFront()
            End With
            ' The progress range is the row count plus one. The extra step is the
            ' configuration-name frame sent after the loop.
            Call sub_SettingPartProg(1, intTasNum_Config + 1)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = intTasNum_Config + 1

            Dim Input_TEMPO_CLICK_INPUT As Single = 0
            Dim Input_TEMPO_CLICK_OUTPUT As Single = 0

            ' PDCI and PDCO act as power-of-ten selectors for input and output values; the scaling
            ' below uses them only when a row's TemPontoDecimal flag is set.
            strquery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PDCI' ;"
            Input_TEMPO_CLICK_INPUT = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")

            strquery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'PDCO' ;"
            Input_TEMPO_CLICK_OUTPUT = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strquery, "Mnemonico")
            frmMain.sbStatusBar_Panel3.Visible = True
            intContador = 0
            Dim intTasValorConfigTemp As Integer = 0
            If Not rst_Config.EOF Then
                Do While Not rst_Config.EOF
                    Call sub_RxTxImg(False)
                    intContador += 1
                    Call sub_UpdatePrgBar(intContador, False)
                    frmMain.sbStatusBar_Panel3.Value = intContador

                    ' Offset is the register address written into the frame. Valor is read here
                    ' only for the AMR test below and is recomputed afterwards.
                    Dim intLngOffset As Integer = rst_Config.Fields("Offset").Value
                    If (IsDBNull(rst_Config.Fields("Valor").Value) <> True) Then
                        intTasValorConfigTemp = rst_Config.Fields("Valor").Value
                    Else
                        intTasValorConfigTemp = 0
                    End If

                    'Retirado a pedido do Atendimento
                    If intLngOffset = MDBFunInt_GetOffsetKM710("AMR") And intTasValorConfigTemp = 0 Then
                        ' Rows at AMR's register whose value is 0 are skipped without being sent,
                        ' and the AMR offset is read from the database again for every row.
                        rst_Config.MoveNext()
                        Continue Do
                    End If

                    intType = 0
                    ' IHCO, ILCO and OUT are scaled with the output setting (PDCO); every other
                    ' mnemonic uses the input setting (PDCI).
                    If rst_Config.Fields("Mnemonico").Value = "IHCO" Or rst_Config.Fields("Mnemonico").Value = "ILCO" Or rst_Config.Fields("Mnemonico").Value = "OUT" Then
                        intType = Input_TEMPO_CLICK_OUTPUT
                    Else
                        intType = Input_TEMPO_CLICK_INPUT
                    End If
                    ' Valor is handled as an unsigned 16-bit register image. Below 0x8000 it is a
                    ' positive number; at or above 0x8000 it is the two's-complement form of a
                    ' negative one.
                    If IsDBNull(rst_Config.Fields("Valor").Value) Then
                        intTasValorConfigTemp = 0
                    ElseIf rst_Config.Fields("Valor").Value < &H8000 Then
                        If rst_Config.Fields("TemPontoDecimal").Value Then
                            ' Decimal values are multiplied by 10 to the power intType, and the
                            ' assignment to Integer rounds, so 12.5 with intType 1 becomes 125. An
                            ' intType outside 0 to 3 matches no case and leaves the value read
                            ' above.
                            Select Case intType
                                Case 0
                                    intTasValorConfigTemp = rst_Config.Fields("Valor").Value * 1
                                Case 1
                                    intTasValorConfigTemp = rst_Config.Fields("Valor").Value * 10
                                Case 2
                                    intTasValorConfigTemp = rst_Config.Fields("Valor").Value * 100
                                Case 3
                                    intTasValorConfigTemp = rst_Config.Fields("Valor").Value * 1000
                            End Select
                        Else
                            ' Even without the decimal flag, SPA and HIS are multiplied by 10, so
                            ' a stored 5 is sent as 50.
                            If rst_Config.Fields("Mnemonico").Value = "SPA" Or rst_Config.Fields("Mnemonico").Value = "HIS" Then
                                intTasValorConfigTemp = rst_Config.Fields("Valor").Value * 10
                            Else
                                intTasValorConfigTemp = rst_Config.Fields("Valor").Value
                            End If
                        End If

                    Else
                        Dim nTmp As Decimal = 0
                        ' Converts the register image back to a negative number, so 65526 becomes
                        ' -10.
                        nTmp = (65536 - rst_Config.Fields("Valor").Value) * -1
                        If rst_Config.Fields("TemPontoDecimal").Value Then
                            ' Scaling works as in the positive branch, except that an out-of-range
                            ' intType falls back to multiplying by 1.
                            Select Case intType
                                Case 0
                                    intTasValorConfigTemp = nTmp * 1
                                Case 1
                                    intTasValorConfigTemp = nTmp * 10
                                Case 2
                                    intTasValorConfigTemp = nTmp * 100
                                Case 3
                                    intTasValorConfigTemp = nTmp * 1000
                                Case Else
                                    intTasValorConfigTemp = nTmp * 1
                            End Select
                            ' Adding 65536 turns the scaled negative back into a 16-bit image. For
                            ' example, -10 with intType 1 becomes -100, which is sent as 65436.
                            intTasValorConfigTemp = 65536 - (intTasValorConfigTemp * -1)
                        Else
                            ' Without the decimal flag the round trip gives back the original
                            ' Valor, so 65526 is sent as 65526.
                            intTasValorConfigTemp = nTmp * 1
                            intTasValorConfigTemp = 65536 - (intTasValorConfigTemp * -1)
                        End If

                    End If
                    strResp_Tx = Nothing
                    ' The frame holds the device ID, function 6 (write single register), the
                    ' register address as high and low byte, then the value as high and low byte.
                    ' For example, offset 300 gives the bytes 1 and 44.
                    strResp_Tx = Chr(gbytID) & Chr(6) & Chr(intLngOffset \ 256) & Chr(intLngOffset Mod 256) & _
                                    Chr(intTasValorConfigTemp \ 256) & Chr(intTasValorConfigTemp Mod 256)
                    bytNumDadosTx = 8

                    strResp_Ri = ""
                    ' Up to gbytNumRetrans + 1 attempts are made for each row. A failed send ends
                    ' the whole download at once, while a reply too short to check moves on to the
                    ' next attempt.
                    For bytNumLinha = 1 To gbytNumRetrans + 1
                        If MCO_FunboolEnvRecDado(bytNumLinha, strResp_Tx, strResp_Ri, _
                                                 bytNumDadosTx, False, 50) = False Then
                            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        Else
                            MCO_Sub_GeraCRC_TCP_Com(strResp_Ri)

                            ' Replies of two characters or fewer skip every check and count as a
                            ' used attempt.
                            If Len(strResp_Ri) > 2 Then
                                If MCO_funbool_ComparaCRC(strResp_Ri) = True Then
                                    ' 0x86 is function 6 with the Modbus exception bit set, and
                                    ' the third byte is the exception code. Code 6 (device busy)
                                    ' gets its own message about another user editing the
                                    ' configuration; any other code is shown as a number.
                                    If Asc(Mid(strResp_Ri, 2, 1)) = &H86 Then
                                        If Asc(Mid(strResp_Ri, 2, 1)) = &H86 And Asc(Mid(strResp_Ri, 3, 1)) = &H6 Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)
                                        Else
                                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResp_Ri, 3, 1)) & "", MsgBoxStyle.Information)
                                        End If

                                        Application.UseWaitCursor = False
                                        frmPrgBar.Close()
                                        frmMain.sbStatusBar_Panel3.Visible = False
                                        Exit Function
                                    Else
                                        ' Any other reply with a valid CRC counts as an
                                        ' acknowledgement, and the loop moves on to the next row.
                                        Exit For
                                    End If
                                Else
                                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                                    Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If
                        ' This is reached only when the current attempt produced no accepted
                        ' reply. On the last attempt it reports the failure and stops the
                        ' download.
                        If bytNumLinha > gbytNumRetrans Then
                            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Next
                    rst_Config.MoveNext()
                Loop
            End If

            ' Counts the name frame as the final progress step, matching the Maximum set before
            ' the loop.
            intContador = intContador + 1
            Call sub_UpdatePrgBar(intContador, False)
            frmMain.sbStatusBar_Panel3.Value = intContador

            'Envia o Nome de Configuração
            ReadComPonto = FunGetFirmwareVersion(intN24Firm, intN124Firm, intN0124Firm)
            ' When intN24Firm is above 2, or is 1 with intN124Firm at least 1, the name is sent as
            ' a function-16 write to register 0xAAAA. The frame carries the register count (half
            ' the name length, so 20 characters gives bytes 0 and 10), then the byte count and the
            ' name. Otherwise the older form is used: the ID, the letter A and the name.
            If intN24Firm > 2 Or (intN24Firm = 1 And intN124Firm >= 1) Then
                strResp_Tx = Chr(gbytID) & Chr(16) & Chr(&HAA) & Chr(&HAA) & Chr(Len(strNomeCF) / 2 / 256) & Chr(Len(strNomeCF) / 2 Mod 256) & _
                    Chr(Len(strNomeCF)) & strNomeCF
                bytNumDadosTx = 8
            Else
                strResp_Tx = Chr(gbytID) & "A" & strNomeCF
                bytNumDadosTx = 4
            End If
            strResp_Ri = ""
            For bytNumLinha = 1 To gbytNumRetrans + 1
                If MCO_FunboolEnvRecDado(bytNumLinha, strResp_Tx, strResp_Ri, _
                                         bytNumDadosTx, False, 0) = False Then
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                Else
                    ' DoEvents runs only for connection types valued below tipoCONEXAO_ETHERNET,
                    ' letting the UI process messages between attempts.
                    If gbytTipoConexao < tipoCONEXAO_ETHERNET Then
                        Application.DoEvents()
                    End If
                    MCO_Sub_GeraCRC_TCP_Com(strResp_Ri)
                    If Len(strResp_Ri) > 2 Then
                        If MCO_funbool_ComparaCRC(strResp_Ri) = True Then
                            ' A 0x90 exception reply to function 16 aborts the download. Any
                            ' other valid reply whose function byte is not 0xC1 is accepted. A 0xC1
                            ' reply uses up an attempt and the name is sent again.
                            If Asc(Mid(strResp_Ri, 2, 1)) <> &HC1 And Asc(Mid(strResp_Ri, 2, 1)) <> &H90 Then
                                Exit For
                            ElseIf Asc(Mid(strResp_Ri, 2, 1)) = &H90 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strResp_Ri, 3, 1)) & "", MsgBoxStyle.Information)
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
                End If
                ' This is the same last-attempt check as in the register loop. Both a 0xC1 reply
                ' and a reply too short to check reach it.
                If bytNumLinha > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Next
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            ' True is set only after the name frame is accepted; every earlier Exit Function
            ' leaves the result False.
            FunBln_DownConfigKM710 = True
            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Any unexpected exception, for example from a field conversion, ends with the generic
            ' failure message and the result False.
            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            Application.UseWaitCursor = False
        Finally
            ' Finally also runs on each Exit Function inside the Try, so once the recordset has
            ' been opened it is closed on every path.
            If rst_Config IsNot Nothing Then
                rst_Config.Close()
            End If
        End Try

    End Function


    ''' <summary>
    ''' Overwrites the Valor of one KM710_Config row through gdbTrab. It returns 1, or 0 if Execute
    ''' throws, so a mnemonic that matches no row still returns 1. The value is written as quoted
    ''' text in the current culture's number format, and quotes inside the mnemonic are doubled.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigKM710(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Try
            MDBFunInt_UpdateConfigKM710 = 1
            gdbTrab.Execute("UPDATE KM710_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigKM710 = 0
        End Try
    End Function

    ''' <summary>
    ''' Appends one row to KM710_Grafico in Trab.mdb. It returns the count from ExecuteNonQuery,
    ''' which is 1 when the insert succeeds, or 0 on any error.
    ''' </summary>
    Public Function MDBFunInt_UpdateHistoricoKM710() As Integer
        Dim CmdUpdHistK710 As OleDbCommand = Nothing
        Dim ConnUpdHistK710 As OleDbConnection = Nothing
        Try
            ' Static keeps the counter across calls for the life of the process. It is incremented
            ' before the insert, so the first call writes 1, the second writes 2, and a failed
            ' insert still uses up a number.
            Static Index As Integer = 0
            Dim RespHistUpDinK710 As ConnectionState

            ConnUpdHistK710 = New OleDbConnection
            CmdUpdHistK710 = New OleDbCommand
            Index += 1
            ConnUpdHistK710.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            RespHistUpDinK710 = ConnUpdHistK710.State
            If ConnUpdHistK710.State = ConnectionState.Closed Then
                ConnUpdHistK710.Open()
            End If
            CmdUpdHistK710.Connection = ConnUpdHistK710
            ' Sequencia and Index are written as 1 on every call. IndexTotal and Date_Time are
            ' sent as quoted text, with the time in the current culture's format.
            CmdUpdHistK710.CommandText = "INSERT INTO KM710_Grafico (Sequencia, [Index], IndexTotal, Date_Time) VALUES (1,1, '" & Index & "', '" & DateTime.Now & "'); "
            MDBFunInt_UpdateHistoricoKM710 = CmdUpdHistK710.ExecuteNonQuery()
            CmdUpdHistK710.Dispose()
            ConnUpdHistK710.Dispose()
        Catch ex As Exception
            If CmdUpdHistK710 IsNot Nothing Then CmdUpdHistK710.Dispose()
            If ConnUpdHistK710 IsNot Nothing Then ConnUpdHistK710.Dispose()
            MDBFunInt_UpdateHistoricoKM710 = 0
        End Try
    End Function


End Module
