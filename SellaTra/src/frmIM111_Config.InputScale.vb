' Keeps the IM111 configuration form's scale, linearization and reference-range controls in line
' with the chosen sensor type and number of decimal places, and writes the linearization table
' back to the configuration database. Choosing a sensor type calls Sub_HabilitaIndMinEIndMax,
' which reads the Equip_Detail row for the current device and sensor and may change
' cmbPontoDecimal. A change of decimal places then rescales every value spinner from that row's
' IndMax and IndMin. fintPDecimal holds the last applied decimal-place index and is shared with
' the linearization clamp in Sub_AjustaMaxMinLin. Handlers compare the screen with stored values
' and flag a change on frmMain only while a file is open or saved.
Partial Public Class frmIM111_Config
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------
#Region " Declarações "
    '---------------------------------------------------------------------------------------
    ' Declaração de variáveis diversas
    '---------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------
    ' Declaração de objetos diversos
    '---------------------------------------------------------------------------------------
#End Region
    '----------------------------------------------------------------------------------
    ' Indica se veio da funcao Sub_AjustaMaxMinLin
    '----------------------------------------------------------------------------------

    '----------------------------------------------------
#Region " Config. Linearização "
    ''' <summary>
    ''' Writes each linearization grid row as a LIN_IN/LIN_OUT pair and then the LINON enable flag.
    ''' Returns True only if every update returned a positive result. A failed row does not stop the
    ''' loop, so later rows are still written.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLin(ByVal pintPDecimal As Integer) As Boolean


        Dim fstrChValue As String
        Dim fvarValor1 As Single
        Dim fvarValor2 As Single
        Dim pIDevice As Integer
        Dim pNomeDevice As String = Nothing
        Dim fstrChCode As String
        Dim fValueLINon As Single

        ' The function starts out successful. Any update that reports zero or less clears the
        ' result, and nothing sets it back to True.
        FunBln_SaveDBGridValueLin = True

        fstrChValue = ""
        fstrChCode = ""
        fValueLINon = 0

        ' pega o id do Equipamneto e o Nome
        pIDevice = 0
        pNomeDevice = ""
        ' Fills the id and name through its ByRef arguments. Neither value is used further in this
        ' function.
        Sub_GetIDandNomeEqui(pIDevice, pNomeDevice)

        '------------------------------------------
        ' Pelo grid e salva os valores de In e out da linearização
        '------------------------------------------

        For fintCount As Byte = 1 To dgViewLin.Rows.Count

            ' Cleared on each pass so a row never reuses the previous row's keys.
            fstrChCode = ""
            fstrChValue = ""

            ' Carrega a string fstrChCode com os valores do Grid na coluna 0:

            If fintCount < 10 Then
                fstrChCode = "LIN_IN_0" & dgViewLin.Rows(fintCount - 1).Cells(0).Value
                fstrChValue = "LIN_OUT_0" & dgViewLin.Rows(fintCount - 1).Cells(0).Value
            Else
                fstrChCode = "LIN_IN_" & dgViewLin.Rows(fintCount - 1).Cells(0).Value
                fstrChValue = "LIN_OUT_" & dgViewLin.Rows(fintCount - 1).Cells(0).Value
            End If

            ' CSng turns an empty cell (Nothing) into 0. Non-numeric text raises an
            ' InvalidCastException, which this function does not catch.
            fvarValor1 = CSng(dgViewLin.Rows(fintCount - 1).Cells(1).Value)
            fvarValor2 = CSng(dgViewLin.Rows(fintCount - 1).Cells(2).Value)


            '---------------------------------------------------------------
            ' Logica para tratamento de numero negativo foi invertida aqui
            ' Para envio para o equipamento e mantida no configdb em sua forma original
            If fvarValor1 < 0 Then
                ' A negative value becomes its unsigned 16-bit two's-complement form: -5 becomes
                ' 65536 - 5 = 65531. Sub_HabilitaIndMinEIndMax decodes device words the opposite
                ' way by testing bit 15.
                fvarValor1 = 65536 - ((fvarValor1) * -1)
            End If

            '----------------------------------------------
            ' Especificamente no caso da linearizacao
            '---------------------------------------------
            If MDBFunInt_UpdateConfigSD3000(fstrChCode, fvarValor1) <= 0 Then
                ' A result of zero or below from the update routine counts as a failed write for
                ' this key.
                FunBln_SaveDBGridValueLin = False

            End If

            'checa se o numero é maior que 16 bits
            'se for negativo subtrai de 65536
            If (fvarValor2) < 0 Then
                ' The same encoding applies to the output column: -120 is sent as 65416.
                fvarValor2 = 65536 - ((fvarValor2) * -1)
            End If

            '----------------------------------------------
            ' Especificamente no caso da linearizacao
            '---------------------------------------------
            If MDBFunInt_UpdateConfigSD3000(fstrChValue, fvarValor2) <= 0 Then
                FunBln_SaveDBGridValueLin = False

            End If

        Next fintCount

        ' Atualiza campo LINON com o valor da checkbox
        If chkHabilitaLin.Checked = True Then
            fValueLINon = 1
        Else
            fValueLINon = 0
        End If

        ' LINON goes through the IM111 update routine, unlike the per-row keys. It is written even
        ' when earlier rows failed.
        If MDBFunInt_UpdateConfigIM111("LINON", fValueLINon) <= 0 Then
            FunBln_SaveDBGridValueLin = False
        End If

    End Function

    Private Sub cmdfechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfechar.Click

        ' Any result of the save is discarded by Call, so the form closes whether or not saving
        ' succeeded.
        Call FunBlnSalvarConfigDB_IM111()

        '-----------------------------
        ' Fecha o form do IM111 LON
        '----------------------------
        Me.Close()

    End Sub

    Private Sub cmbTipoSensor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoSensor.KeyPress
        ' Overwriting the typed character keeps the keyboard from changing the sensor type, so the
        ' value is chosen from the list only.
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbTipoSensor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoSensor.SelectedIndexChanged
        Dim intAux As Integer                   'auxiliar

        ' Limits and decimal places are refreshed from Equip_Detail first; the frequency group and
        ' the change flag are handled afterwards.
        intAux = Me.cmbTipoSensor.SelectedIndex

        Sub_HabilitaIndMinEIndMax()

        'Habilita o gbFrequenciaMaxima se necessário
        'Implementação do SD3000 versao = 3.0
        If intAux = 16 Then
            ' Only sensor index 16 enables the maximum-frequency group.
            Me.gbFreqMax.Enabled = True
        Else
            Me.gbFreqMax.Enabled = False
        End If


        ' The change flag is raised only when the new index differs from the type held by the
        ' business object and a file is open or saved. Re-selecting the stored type never flags a
        ' change.
        If intAux <> Me.sObjBussinesIM111.GetTipoSensor Then
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the Equip_Detail row for this device and sensor type and forces a decimal-place choice
    ''' for some types. It then sizes and fills the index spinners and enables or locks them
    ''' according to the Alterar field. Shows an error message when no row exists.
    ''' </summary>
    Private Sub Sub_HabilitaIndMinEIndMax()
        '----------------------------------------------------------------
        ' Função criada para DataBaseIM111
        '----------------------------------------------------------------
        Dim intPonto As Integer             ' Ponto que esta sendo analisado
        Dim intPontoDiv As Integer          ' para dividir na banco
        Dim fintMult As Integer             ' Multiplicação para o equipamento
        Dim intCasaDecimal As Integer
        Dim fltVal As Single
        Dim pidDevice As Integer
        Dim pstrDeviceName As String = ""
        Dim Rss As DAO.Recordset
        Dim pstrSqlEquiDetail As String = ""

        ' Seta as variáveis
        intPonto = Me.fintCanal

        ' pega o id do Equipamento e o Nome
        Call Sub_GetIDandNomeEqui(pidDevice, pstrDeviceName)
        '---------------------------------------------------
        ' Carrega Index Max e Index Min no numero serial para gravar no
        ' equipamento e Offset tb
        '---------------------------------------------------
        pstrSqlEquiDetail = "SELECT * FROM [Equip_Detail] WHERE Index = " & pidDevice & _
                              " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        ' Both criteria are integers joined into the SQL text. A missing row leads to the message
        ' in the Else branch.
        Rss = gdbConst.OpenRecordset(pstrSqlEquiDetail)
        If Not Rss.EOF Then
            ' Writing cmbPontoDecimal.SelectedIndex here can raise
            ' cmbPontoDecimal_SelectedIndexChanged, which rescales the controls from IndMax/IndMin
            ' before this method continues. Sensor type 17 and types not listed leave the decimal
            ' choice as it was.
            If Rss.Fields("TipoSensor").Value = 8 Then
                '-- PH
                Me.cmbPontoDecimal.SelectedIndex = 1
            ElseIf Rss.Fields("TipoSensor").Value >= 0 And Rss.Fields("TipoSensor").Value <= 7 Then
                '-- Bridge Vin
                Me.cmbPontoDecimal.SelectedIndex = 0
            ElseIf Rss.Fields("TipoSensor").Value = 14 Then
                '-- Soft Meter
                Me.cmbPontoDecimal.SelectedIndex = 0
            ElseIf Rss.Fields("TipoSensor").Value = 16 Then
                '-- Thermistance
                Me.cmbPontoDecimal.SelectedIndex = 0
            ElseIf Rss.Fields("TipoSensor").Value = 17 Then
                '-- Generic mA
            End If
            If Not Rss.EOF Then
                intPontoDiv = 0
                intCasaDecimal = 0
                ' Each extra decimal place divides the range by ten, keeping 30000 raw counts: 0
                ' places gives ±30000 and 3 places gives ±30.000. intPontoDiv converts stored raw
                ' values into display units.
                Select Case Me.cmbPontoDecimal.SelectedIndex
                    Case 0
                        '-- Sem casa decimal
                        Me.nUpDowIndMax.Maximum = 30000
                        Me.nUpDowIndMax.Minimum = -30000

                        Me.nUpDowIndMin.Maximum = 30000
                        Me.nUpDowIndMin.Minimum = -30000

                        intCasaDecimal = 0
                        intPontoDiv = 1
                    Case 1
                        '-- 1 casa decimal
                        Me.nUpDowIndMax.Maximum = 3000
                        Me.nUpDowIndMax.Minimum = -3000

                        Me.nUpDowIndMin.Maximum = 3000
                        Me.nUpDowIndMin.Minimum = -3000

                        intCasaDecimal = 1
                        intPontoDiv = 10
                    Case 2
                        '-- 2 casas decimais
                        Me.nUpDowIndMax.Maximum = 300
                        Me.nUpDowIndMax.Minimum = -300

                        Me.nUpDowIndMin.Maximum = 300
                        Me.nUpDowIndMin.Minimum = -300

                        intCasaDecimal = 2
                        intPontoDiv = 100
                    Case 3
                        '-- 3 casas decimais
                        Me.nUpDowIndMax.Maximum = 30
                        Me.nUpDowIndMax.Minimum = -30

                        Me.nUpDowIndMin.Maximum = 30
                        Me.nUpDowIndMin.Minimum = -30

                        intCasaDecimal = 3
                        intPontoDiv = 1000
                    Case Else
                        ' Any other index keeps divisor 1, leaves the spinner ranges unchanged and
                        ' uses zero decimal places.
                        intPontoDiv = 1
                End Select
                fltVal = 0
                '-----------------------------------
                ' Verifica se é PH
                '-----------------------------------
                If Rss.Fields("TipoSensor").Value = 8 Then
                    ' pH values are used without scaling, even though one decimal place was
                    ' selected for pH above; a stored 14 shows as 14.0.
                    intPontoDiv = 1
                End If
                ' When Alterar is False the scale comes from the database, or from the device when
                ' the database holds none, and the user cannot edit it.
                If Rss.Fields("Alterar").Value = False Then
                    '-----------------------------------
                    ' Não deixa mudar a unidade de engenharia
                    '-----------------------------------
                    '----------------------------------------------------------------------------------
                    ' Carrega Index Max e Index Min no numero serial para gravar no equipamento e Offset.
                    ' tb
                    '----------------------------------------------------------------------------------
                    If Not IsDBNull(Rss.Fields("ValorMaximo").Value) Then
                        ' Example: ValorMaximo 2500 with one decimal place gives 250.0, inside
                        ' ±3000, so it is used as is. A value of 45000 with zero places exceeds
                        ' 30000, so the spinner's Maximum is used instead.
                        fltVal = Rss.Fields("ValorMaximo").Value / intPontoDiv

                        'Condicionais colocados para checar se o valor é maior que o maxímo valor database referente ao tipo de sensor selecionado.
                        If fltVal > Me.nUpDowIndMax.Maximum Then
                            Me.nUpDowIndMax.Value = Me.nUpDowIndMax.Maximum
                        Else
                            Me.nUpDowIndMax.Value = fltVal
                        End If

                    Else
                        ' With no database value, the device's 16-bit word is decoded: bit 15 set
                        ' means negative, so 65531 becomes -(65536 - 65531) = -5, while 1200 stays
                        ' 1200.
                        If (Me.sObjBussinesIM111.GetIndMax(intPonto) And &H8000&) = &H8000& Then
                            Me.nUpDowIndMax.Value = -1 * (65536 - Me.sObjBussinesIM111.GetIndMax(intPonto))
                        Else
                            Me.nUpDowIndMax.Value = Me.sObjBussinesIM111.GetIndMax(intPonto)
                        End If
                    End If

                    ' Decimal places follow the chosen format so the scaled value displays with
                    ' the right precision.
                    Me.nUpDowIndMax.DecimalPlaces = intCasaDecimal

                    If Not IsDBNull(Rss.Fields("ValorMinimo").Value) Then
                        fltVal = Rss.Fields("ValorMinimo").Value / intPontoDiv
                        'Condicionais colocados para checar se o valor é menor que o mínimo valor database referente ao tipo de sensor selecionado.
                        If fltVal < Me.nUpDowIndMin.Minimum Then
                            Me.nUpDowIndMin.Value = Me.nUpDowIndMin.Minimum
                        Else
                            Me.nUpDowIndMin.Value = fltVal
                        End If

                    Else
                        If (Me.sObjBussinesIM111.GetIndMin(intPonto) And &H8000&) = &H8000& Then

                            Me.nUpDowIndMin.Value = -1 * (65536 - Me.sObjBussinesIM111.GetIndMin(intPonto))
                        Else
                            Me.nUpDowIndMin.Value = Me.sObjBussinesIM111.GetIndMin(intPonto)
                        End If

                    End If

                    nUpDowIndMin.DecimalPlaces = intCasaDecimal

                End If

                ' Alterar True unlocks scale, decimal-place and offset editing together.
                If Rss.Fields("Alterar").Value = True Then
                    '-----------------------------------
                    ' Verifica se o Banco de Dados libera a alteração
                    '-----------------------------------
                    Me.nUpDowIndMin.Enabled = True
                    Me.nUpDowIndMax.Enabled = True
                    Me.cmbPontoDecimal.Enabled = True
                    Me.nUpDowOffSet.Enabled = True
                Else
                    Me.nUpDowIndMin.Enabled = False
                    Me.nUpDowIndMax.Enabled = False
                    Me.cmbPontoDecimal.Enabled = False
                    ' Types 14 and 15 keep the offset locked when the scale is locked; other
                    ' locked types still allow offset editing.
                    If Rss.Fields("TipoSensor").Value = 14 _
                    Or Rss.Fields("TipoSensor").Value = 15 Then
                        '----------------------------------
                        ' SoftMeter e Digital não armazena Offset
                        '----------------------------------
                        Me.nUpDowOffSet.Enabled = False
                    Else
                        Me.nUpDowOffSet.Enabled = True
                    End If
                End If

                ' Types 15 and 17 disable both alarm groups; every other type enables them.
                If Rss.Fields("TipoSensor").Value = 15 _
                Or Rss.Fields("TipoSensor").Value = 17 Then
                    '------------------------------------------------
                    ' Digital e Generic mA não liga Filtro do alarme
                    '------------------------------------------------
                    Me.gbAlarme1.Enabled = False
                    Me.gbAlarme2.Enabled = False
                Else
                    Me.gbAlarme1.Enabled = True
                    Me.gbAlarme2.Enabled = True
                End If

            End If

        Else
            ' The message index is offset by gintLanguage to pick the text for the current
            ' language.
            MsgBox(GetStrings(224 + gintLanguage), vbCritical)
        End If
        ' The recordset is closed on both branches.
        Rss.Close()

    End Sub

    ''' <summary>
    ''' Resets both indices to zero with no decimal places for the current device and sensor. It
    ''' applies the Alterar rule like Sub_HabilitaIndMinEIndMax, except that the offset is not
    ''' locked when Alterar is False. Only type 17 disables the alarms here. Nothing changes when no
    ''' row matches.
    ''' </summary>
    Private Sub Sub_AjustaContador()
        '----------------------------------------------------------------
        ' Função criada para DataBaseIM111
        '----------------------------------------------------------------

        Dim intPonto As Integer             ' Ponto que esta sendo analisado
        Dim pIDevice As Integer
        Dim pNomeDevice As String = Nothing
        Dim pstrSqlEquiDetail As String = ""
        Dim Rss As DAO.Recordset


        ' Seta as variáveis
        intPonto = Me.fintCanal

        ' pega o id do Equipamneto e o Nome
        pIDevice = 0
        pNomeDevice = ""
        Sub_GetIDandNomeEqui(pIDevice, pNomeDevice)


        pstrSqlEquiDetail = "SELECT * FROM [Equip_Detail] WHERE Index = " & pIDevice & _
                              " AND TipoSensor = " & cmbTipoSensor.SelectedIndex & ""
        Rss = gdbConst.OpenRecordset(pstrSqlEquiDetail, DAO.RecordsetTypeEnum.dbOpenDynaset)


        If Not Rss.EOF Then
            nUpDowIndMax.Value = 0
            nUpDowIndMax.DecimalPlaces = 0

            nUpDowIndMin.Value = 0
            nUpDowIndMin.DecimalPlaces = 0

            ' Selecting index 0 raises cmbPontoDecimal_SelectedIndexChanged if the index was
            ' different, which rescales all ranges from Equip_Detail.
            cmbPontoDecimal.SelectedIndex = 0

            If Rss.Fields("Alterar").Value = True Then
                Me.nUpDowIndMin.Enabled = True
                Me.nUpDowIndMax.Enabled = True
                Me.cmbPontoDecimal.Enabled = True
                Me.nUpDowOffSet.Enabled = True
            Else
                Me.nUpDowIndMin.Enabled = False
                Me.nUpDowIndMax.Enabled = False
                Me.cmbPontoDecimal.Enabled = False
            End If

            If Rss.Fields("TipoSensor").Value = 17 Then
                '------------------------------------------------
                ' Generic mA não liga Filtro do alarme
                '------------------------------------------------
                Me.gbAlarme1.Enabled = False
                Me.gbAlarme2.Enabled = False
            Else
                Me.gbAlarme1.Enabled = True
                Me.gbAlarme2.Enabled = True
            End If
        End If
        Rss.Close()
    End Sub

    Private Sub cmbPontoDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPontoDecimal.KeyPress
        ' Same key suppression as the sensor combo, so the decimal choice changes only through the
        ' list and reaches cmbPontoDecimal_SelectedIndexChanged.
        e.KeyChar = String.Empty
    End Sub

    'Função criada para Ajustar automaticamente os Min/Max na parte de Linearização.
    Public Sub Sub_AjustaMaxMinLin(ByVal psngMax As Single, ByVal psngMin As Single)
        ' Clamps each linearization row to the current scale. An input outside [psngMin, psngMax]
        ' is set to psngMin. An output outside the raw range for fintPDecimal is set to that
        ' range's low end. One warning is shown at the end if any cell changed.
        Dim psngLoIndex As Single
        Dim psngHiIndex As Single
        Dim pintCount As Integer
        Dim pblnValidaLinearizacao As Boolean

        'Valida se deve avisar que houve alteração nos valores de linearização por causa da alteração na escala do equipamento.
        pblnValidaLinearizacao = False
        ' Both bounds are rounded to the active decimal places before comparison: 12.3456 with two
        ' places becomes 12.35.
        psngMax = Math.Round(psngMax, Me.fintPDecimal)
        psngMin = Math.Round(psngMin, Me.fintPDecimal)
        For pintCount = 1 To Me.dgViewLin.Rows.Count
            'Recebe os valores de LININ e LINOT
            Dim varLININ = CSng(Me.dgViewLin.Rows((pintCount - 1)).Cells(1).Value)
            Dim varLINOT = CSng(Me.dgViewLin.Rows((pintCount - 1)).Cells(2).Value)
            Dim psngIndMin As Single
            Dim psngIndMax As Single
            Dim pstrMask As String

            'Recebe os valores dos indices.
            psngIndMin = Me.nUpDowIndMin.Value
            psngIndMax = Me.nUpDowIndMax.Value

            'Compara e ajusta os valores de LININ e LINOT de acordo com os valores dos indices
            If varLININ > psngMax Or varLININ < psngMin Then
                pblnValidaLinearizacao = True
                varLININ = psngMin
            End If
            ' The flag is set before each cell write and cleared only on the warning path, so
            ' after a pass with no adjustment it stays True.
            Me.fblnCameFromAjustaMaxMinLin = True
            Me.dgViewLin.Refresh()
            Me.dgViewLin.Rows((pintCount - 1)).Cells(1).Value = varLININ

            pstrMask = ""
            ' Output bounds follow the same 30000-count rule as the index spinners: 2 places gives
            ' -300..300. For any other fintPDecimal the bounds keep their values from the previous
            ' row, starting at 0.
            Select Case Me.fintPDecimal
                Case 0
                    psngLoIndex = -30000

                    psngHiIndex = 30000

                    pstrMask = ""


                Case 1
                    psngLoIndex = -3000

                    psngHiIndex = 3000

                    pstrMask = ".0"


                Case 2
                    psngLoIndex = -300

                    psngHiIndex = 300

                    pstrMask = ".00"


                Case 3
                    psngLoIndex = -30

                    psngHiIndex = 30

                    pstrMask = ".000"

            End Select

            ' Example: with two decimal places, an output of 450 or -301 becomes -300.
            If varLINOT > psngHiIndex Or varLINOT < psngLoIndex Then
                pblnValidaLinearizacao = True
                varLINOT = psngLoIndex
            End If
            Me.fblnCameFromAjustaMaxMinLin = True
            Me.dgViewLin.Refresh()
            Me.dgViewLin.Rows((pintCount - 1)).Cells(2).Value = varLINOT

        Next pintCount

        'Se foram feitos ajustes da linearização por causa da alteração de escala,
        'avisa o usuário que essas alterações foram feitas.
        If pblnValidaLinearizacao Then
            Me.fblnCameFromAjustaMaxMinLin = False
            MsgBox("Ocorreram ajuste nos valores de Linearização devido alteração nos valores da escala.", MsgBoxStyle.Exclamation)

        End If
    End Sub


    ''' <summary>
    ''' Rescales every value spinner when the number of decimal places changes. Raw IndMax/IndMin
    ''' from Equip_Detail are divided by ten for each chosen place. The results become the new range
    ''' and step of the offset, indices, reference limits, hysteresis and setpoints.
    ''' </summary>
    Private Sub cmbPontoDecimal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPontoDecimal.SelectedIndexChanged
        Dim fintPDecimalAux As Integer = 0
        Dim fintMult As Integer
        Dim pintIndMaxDB As Integer = 0
        Dim pintIndMinDB As Integer = 0
        Dim pstrSqlEquiDetail As String = ""
        Dim pRssEquiDetail As DAO.Recordset
        Dim pDivisor As Integer = 0
        Dim pNewDeltaIncrement As Single = 0
        Dim pintcount As Integer = 0
        Dim pidDevice As Integer = 0
        Dim pstrDeviceName As String = ""
        Dim pintTipoSensor As Integer

        ' Any exception ends the handler with a message, and the controls not yet reached keep their
        ' old ranges.
        Try

            ' pega o id do Equipamneto e o Nome
            Call Sub_GetIDandNomeEqui(pidDevice, pstrDeviceName)

            '-------------------------------------------------------------------------------
            ' ajuste do comando do case para verificação
            'dos caracteres que sao passados para o equipamento
            '-------------------------------------------------------------------------------
            If Me.fintPDecimal <> Me.cmbPontoDecimal.SelectedIndex Then
                Me.fintPDecimal = Me.cmbPontoDecimal.SelectedIndex
            Else
                Exit Sub
            End If

            pintTipoSensor = Me.cmbTipoSensor.SelectedIndex


            pstrSqlEquiDetail = "SELECT * FROM Equip_Detail WHERE Index = " & pidDevice & _
                              " AND TipoSensor = " & pintTipoSensor & ";"

            pRssEquiDetail = gdbConst.OpenRecordset(pstrSqlEquiDetail, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With pRssEquiDetail
                ' With no matching row both limits stay 0, so every range becomes 0..0. A Null
                ' IndMax or IndMin ends the handler with nothing rescaled.
                If Not .EOF Then
                    If IsDBNull(.Fields("IndMax").Value) Then
                        .Close()
                        Exit Sub
                    Else
                        pintIndMaxDB = .Fields("IndMax").Value
                    End If
                    If IsDBNull(.Fields("IndMin").Value) Then
                        .Close()
                        Exit Sub
                    Else
                        pintIndMinDB = .Fields("IndMin").Value
                    End If
                End If
            End With
            pRssEquiDetail.Close()

            Select Case Me.cmbPontoDecimal.SelectedIndex

                Case 0
                    pDivisor = 1
                    ' VB's / operator yields a Double that is rounded into the Integer. IndMax
                    ' 30000 and IndMin -30000 with two places give 300 and -300 and an increment
                    ' of 0.01. With three places, a raw 1234 becomes 1.234 and is rounded to 1.
                    pintIndMaxDB = (pintIndMaxDB / (pDivisor))
                    pintIndMinDB = (pintIndMinDB / (pDivisor))


                    pNewDeltaIncrement = CSng(1 / pDivisor)
                    fintPDecimalAux = 0

                Case 1
                    pDivisor = 10
                    pintIndMaxDB = (pintIndMaxDB / (pDivisor))
                    pintIndMinDB = (pintIndMinDB / (pDivisor))

                    pNewDeltaIncrement = CSng(1 / pDivisor)
                    fintPDecimalAux = 1

                Case 2
                    pDivisor = 100
                    pintIndMaxDB = (pintIndMaxDB / (pDivisor))
                    pintIndMinDB = (pintIndMinDB / (pDivisor))

                    pNewDeltaIncrement = CSng(1 / pDivisor)
                    fintPDecimalAux = 2

                Case 3
                    pDivisor = 1000
                    pintIndMaxDB = (pintIndMaxDB / (pDivisor))
                    pintIndMinDB = (pintIndMinDB / (pDivisor))

                    pNewDeltaIncrement = CSng(1 / pDivisor)
                    fintPDecimalAux = 3

            End Select

            'Altera os valores do campo Offset para um novo padrão, 
            '1) Se o novo valor for maior que tem no campo/Menor, ele é zerado
            '2) Se o valor anterior estiver entre o Minimo e o Maximo, mantem o mesmo valor
            If Me.nUpDowOffSet.Value > CDec(pintIndMaxDB) Or _
                Me.nUpDowOffSet.Value < CDec(pintIndMinDB) Then
                Me.nUpDowOffSet.Value = pintIndMaxDB
            End If

            Me.nUpDowOffSet.Maximum = CDec(pintIndMaxDB)
            Me.nUpDowOffSet.Minimum = CDec(pintIndMinDB)

            'Ajuste a quantidade casas decimais
            Me.nUpDowOffSet.Increment = CDec(pNewDeltaIncrement)
            Me.nUpDowOffSet.DecimalPlaces = fintPDecimalAux


            '----------------------------------------------------------------------------------
            ' Carrega Index Max e Index Min caso o equipamento seja Linear.
            '----------------------------------------------------------------------------------

            If Me.nUpDowIndMax.Value > CDec(pintIndMaxDB) Or _
                Me.nUpDowIndMax.Value < CDec(pintIndMinDB) Then
                Me.nUpDowIndMax.Value = pintIndMaxDB
            End If

            Me.nUpDowIndMax.Maximum = pintIndMaxDB
            Me.nUpDowIndMax.Minimum = pintIndMinDB

            'Ajuste a quantidade casas decimais
            Me.nUpDowIndMax.Increment = CDec(pNewDeltaIncrement)
            Me.nUpDowIndMax.DecimalPlaces = fintPDecimalAux

            ' The minimum index also goes to the new maximum when it is out of range, the same as
            ' the other spinners.
            If Me.nUpDowIndMin.Value > CDec(pintIndMaxDB) Or _
                Me.nUpDowIndMin.Value < CDec(pintIndMinDB) Then
                Me.nUpDowIndMin.Value = pintIndMaxDB
            End If

            Me.nUpDowIndMin.Maximum = CDec(pintIndMaxDB)
            Me.nUpDowIndMin.Minimum = CDec(pintIndMinDB)

            'Ajuste a quantidade casas decimais
            Me.nUpDowIndMin.Increment = CDec(pNewDeltaIncrement)
            Me.nUpDowIndMin.DecimalPlaces = fintPDecimalAux

            ' The reference limits follow the same move-then-narrow rule as the indices.
            If Me.nUpDwnLHigh.Value > CDec(pintIndMaxDB) Or _
               Me.nUpDwnLHigh.Value < CDec(pintIndMinDB) Then
                Me.nUpDwnLHigh.Value = pintIndMaxDB
            End If
            Me.nUpDwnLHigh.Maximum = CDec(pintIndMaxDB)
            Me.nUpDwnLHigh.Minimum = CDec(pintIndMinDB)

            'Ajuste a quantidade casas decimais
            Me.nUpDwnLHigh.Increment = CDec(pNewDeltaIncrement)
            Me.nUpDwnLHigh.DecimalPlaces = fintPDecimalAux

            If Me.nUpDwnLLow.Value > CDec(pintIndMaxDB) Or _
               Me.nUpDwnLLow.Value < CDec(pintIndMinDB) Then
                Me.nUpDwnLLow.Value = pintIndMaxDB
            End If
            Me.nUpDwnLLow.Maximum = CDec(pintIndMaxDB)
            Me.nUpDwnLLow.Minimum = CDec(pintIndMinDB)

            'Ajuste a quantidade casas decimais
            Me.nUpDwnLLow.Increment = CDec(pNewDeltaIncrement)
            Me.nUpDwnLLow.DecimalPlaces = fintPDecimalAux

            '----------------------------------------------------
            ' Alarmes
            '----------------------------------------------------
            For pintcount = 1 To 2

                '------------------------------------------------
                ' Histerese
                '------------------------------------------------ 
                If Me.fUpDowHisterese(pintcount).Value > CDec(pintIndMaxDB) Or _
                Me.fUpDowHisterese(pintcount).Value < CDec(pintIndMinDB) Then
                    ' fUpDowHisterese and fUpDowSetPoint are indexed 1 and 2, one pair per alarm.
                    Me.fUpDowHisterese(pintcount).Value = pintIndMaxDB
                End If
                Me.fUpDowHisterese(pintcount).Maximum = CDec(pintIndMaxDB)
                Me.fUpDowHisterese(pintcount).Minimum = CDec(pintIndMinDB)

                'Ajuste a quantidade casas decimais
                Me.fUpDowHisterese(pintcount).Increment = CDec(pNewDeltaIncrement)
                Me.fUpDowHisterese(pintcount).DecimalPlaces = fintPDecimalAux

                ' Setpoint
                Me.fUpDowSetPoint(pintcount).Maximum = CDec(pintIndMaxDB)
                Me.fUpDowSetPoint(pintcount).Minimum = CDec(pintIndMinDB)

                'Ajuste a quantidade casas decimais
                Me.fUpDowSetPoint(pintcount).Increment = CDec(pNewDeltaIncrement)
                Me.fUpDowSetPoint(pintcount).DecimalPlaces = fintPDecimalAux

                ' Setpoints are checked after the indices were rescaled and against the index
                ' spinners' current values rather than the database limits. An out-of-range
                ' setpoint drops to the minimum index: with indices 0..200, a setpoint of 250
                ' becomes 0.
                If Me.fUpDowSetPoint(pintcount).Value > Me.nUpDowIndMax.Value Or _
                Me.fUpDowSetPoint(pintcount).Value < Me.nUpDowIndMin.Value Then
                    Me.fUpDowSetPoint(pintcount).Value = Me.nUpDowIndMin.Value
                End If
            Next pintcount

            ' The new choice is compared with the ENGDP entry in the device's own _Config table in
            ' Trab.mdb. A difference flags frmMain only while a file is open or saved.
            pstrSqlEquiDetail = "SELECT * FROM [" & pstrDeviceName & "_Config] WHERE Mnemonico = 'ENGDP' ;"
            If Me.cmbPontoDecimal.SelectedIndex <> MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSqlEquiDetail, "Mnemonico") Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If

        Catch ex As Exception
            MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. When invoked, it reclamps the linearization table to the
    ''' current index pair.
    ''' </summary>
    Private Sub nUpDowIndMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Chama a função para validação se houve alteração nos valores dos indices que podem alterar os valores de linearização.
        Me.Sub_AjustaMaxMinLin(Me.nUpDowIndMax.Value, Me.nUpDowIndMin.Value)
    End Sub


    Private Sub nUpDowIndMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Chama a função para validação se houve alteração nos valores dos indices que podem alterar os valores de linearização.
        Me.Sub_AjustaMaxMinLin(Me.nUpDowIndMax.Value, Me.nUpDowIndMin.Value)
        ' Besides the clamp, the first linearization row's ColValor cell takes the minimum index;
        ' the guard skips an empty grid.
        If Me.dgViewLin.Rows.Count > 0 Then
            Me.dgViewLin.Rows(0).Cells.Item("ColValor").Value = Me.nUpDowIndMin.Value
        End If
    End Sub

    Private Sub cmbAlarme1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme1.KeyPress
        ' Alarm type combos accept list selection only, like the other combos on the form.
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme1.SelectedIndexChanged

    End Sub

    Private Sub cmbAlarme2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAlarme2.KeyPress
        e.KeyChar = String.Empty
    End Sub

    Private Sub cmbAlarme2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAlarme2.SelectedIndexChanged

    End Sub

    Private Sub dgViewLin_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub dgViewLin_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

    End Sub

    Private Sub dgViewLin_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)
    End Sub

    Private Sub dgViewLin_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)
    End Sub

    Private Sub dgViewLin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' h is Static, so it survives between clicks. Each click selects the output cell of the
        ' next row, starting at row 0.
        Static h As Integer = 0
        Me.dgViewLin.Rows(h).Cells(2).Selected = True
        h += 1
    End Sub

#End Region

    '----------------------------------------------------
#Region " Config. Tab Referência "
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------
    '-----------------------------------------------------------------------------


    Private Sub cmbTRFaixa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRFaixa.SelectedIndexChanged
        ' Enables the reference controls. For user-driven changes only, it compares the range and
        ' reference combos with the RTTYP value stored for the device and flags a change when they
        ' differ.
        Dim IntAuxRange As Integer
        Dim IntAuxRef As Integer
        Dim pintIDevice As Integer = 0
        Dim pNomeDevice As String = ""
        Dim pstrSql As String = ""
        Dim fSngValue As Integer

        'pintIDevice e fNomeDevice foram passados pela função como param. byref, então é
        ' preciso passa-los também como ParamArray byref
        Call Sub_GetIDandNomeEqui(pintIDevice, pNomeDevice)

        ' The table name comes from the device name filled in above, so the query reads that
        ' device's own _Config table.
        pstrSql = "SELECT * FROM [" & pNomeDevice & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        fSngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSql, "Mnemonico")

        '-------------------------------------
        'habilita as propriedades do equip.
        '-------------------------------------

        Me.cmbTRReferencia.Enabled = True
        ' Low and high reference limits are editable only when reference index 1 is selected.
        If (Me.cmbTRReferencia.SelectedIndex = 1) Then
            Me.nUpDwnLHigh.Enabled = True
            Me.nUpDwnLLow.Enabled = True
        Else
            Me.nUpDwnLHigh.Enabled = False
            Me.nUpDwnLLow.Enabled = False
        End If

        '-------------------------------------------------
        'compara o mesmo valor no banco c/ o combo no app
        '-------------------------------------------------
        If Me.cmbTRFaixa.Focused = True Then
            ' RTTYP packs both combos as range = RTTYP \ 2 and reference = RTTYP Mod 2. So 2 means
            ' range 1 with reference 0, and 3 means both 1. Values outside 0..3 leave both at 0.
            If fSngValue = 0 Then
                IntAuxRange = 0
                IntAuxRef = 0
            ElseIf fSngValue = 1 Then
                IntAuxRange = 0
                IntAuxRef = 1
            ElseIf fSngValue = 2 Then
                IntAuxRange = 1
                IntAuxRef = 0
            ElseIf fSngValue = 3 Then
                IntAuxRange = 1
                IntAuxRef = 1
            End If

            If Me.cmbTRFaixa.SelectedIndex <> IntAuxRange Or _
                Me.cmbTRReferencia.SelectedIndex <> IntAuxRef Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same RTTYP comparison as the range handler. The limit enabling runs before the
    ''' lookup, and the change check runs only while this combo has focus.
    ''' </summary>
    Private Sub cmbTRReferencia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTRReferencia.SelectedIndexChanged
        Dim IntAuxRange As Integer
        Dim IntAuxRef As Integer
        Dim pintIDevice As Integer = 0
        Dim pstrDeviceName As String = ""
        Dim pstrSql As String = ""
        Dim intTRTYP As Integer

        '-------------------------------------
        'habilita as propriedades do equip.
        '-------------------------------------
        If (Me.cmbTRReferencia.SelectedIndex = 1) Then
            Me.nUpDwnLHigh.Enabled = True
            Me.nUpDwnLLow.Enabled = True
        Else
            Me.nUpDwnLHigh.Enabled = False
            Me.nUpDwnLLow.Enabled = False
        End If

        '-------------------------------------------------
        'compara o mesmo valor no banco c/ o combo no app
        '-------------------------------------------------
        ' pega o id do Equipamneto e o Nome
        Call Sub_GetIDandNomeEqui(pintIDevice, pstrDeviceName)

        pstrSql = "SELECT * FROM [" & pstrDeviceName & "_Config] WHERE Mnemonico = 'RTTYP' ;"
        intTRTYP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", pstrSql, "Mnemonico")
        '-----------------------------------------------------------
        ' Para caso a troca de referencia venha via programaçao
        '-----------------------------------------------------------
        If Me.cmbTRReferencia.Focused = True Then
            ' Same packing as in the range handler: 1 decodes to range 0 with reference 1.
            If intTRTYP = 0 Then
                IntAuxRange = 0
                IntAuxRef = 0
            ElseIf intTRTYP = 1 Then
                IntAuxRange = 0
                IntAuxRef = 1
            ElseIf intTRTYP = 2 Then
                IntAuxRange = 1
                IntAuxRef = 0
            ElseIf intTRTYP = 3 Then
                IntAuxRange = 1
                IntAuxRef = 1
            End If

            If Me.cmbTRFaixa.SelectedIndex <> IntAuxRange Or _
                Me.cmbTRReferencia.SelectedIndex <> IntAuxRef Then
                If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End If
        End If

    End Sub
#End Region

    '----------------------------------------------------
#Region " Validando numericUpDowns "
    '----------------------------------------------------
    Private Sub nUpDwnLHigh_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUpDwnLHigh.ValueChanged
        ' Accepts -30000..30000. Anything else shows the language-dependent message and resets the
        ' value to 0. The reset raises this handler again, but 0 passes, so the message does not
        ' repeat.
        Dim pintUpDwnLHighCurValue As Single = 0

        '----------------------------------------------------
        pintUpDwnLHighCurValue = Me.nUpDwnLHigh.Value
        If pintUpDwnLHighCurValue <= 30000 And pintUpDwnLHighCurValue >= -30000 Then

        Else
            MsgBox(GetStrings(225 + gintLanguage), vbInformation)
            Me.nUpDwnLHigh.Value = 0
        End If
        '----------------------------------------------------
    End Sub

#End Region

End Class
