' Carries the localization, the save path and the load path for the retransmission settings of the
' frmSD3000_Config form. The constructor attaches the form to the main MDI window, fills the alarm
' control arrays and sets every caption. FunblnSaveDBCtrlRetrans packs the form's controls into
' config values stored by mnemonic (TRET, CRET, LLR1, LHR1, LLR2, LHR2). SubUpdateCtrlRetrans
' reads the same mnemonics back from the table named after the equipment reported by
' Mod_Comm.Sub_GetIDandNomeEqui. Both methods use the same encoding: two 4-bit codes per packed
' value, and limits held as unsigned 16-bit words.
Imports SellaTra.Mod_SD3000
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_General
Imports SellaTra.Mod_Comm


Partial Public Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

#Region "DW Leitura e/ou Gravação dos lineariamento"
#End Region

#Region "Variáveis Privadas"
    ''' <summary>
    ''' The constructor fills only indices 1 and 2 of these arrays, so element 0 of each stays
    ''' Nothing.
    ''' </summary>
    Private fcmbCondAlarme(2) As ComboBox
    Private fUpDowHisterese(2) As NumericUpDown
    Private fUpDowTEspera(2) As NumericUpDown
    Private fUpDowSetPoint(2) As NumericUpDown

#End Region

#Region "Acesso a variáveis publicas"
    Public fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1

    Private sObjBussinesI200 As New cls_Business_I200


    Private fblnCameFromAjustaMaxMinLin As Boolean = False

    ''' <summary>
    ''' Declared with upper bound 50, so it holds 51 elements, indexed 0 to 50.
    ''' </summary>
    Private fdgvAuxLin(50) As LinAux
#End Region

#Region "Carregar tela"

    Private Sub frmSD3000_Config_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyBase.MdiParent = My.Forms.frmMain
        ' The main form is made the MDI parent and then shown, so the container is visible when
        ' this child form opens.
        My.Forms.frmMain.Show()

        ' Each array is filled at index 1 and 2 with the designer controls for alarm 1 and alarm
        ' 2.
        fcmbCondAlarme(1) = cmbAlarme1
        fcmbCondAlarme(2) = cmbAlarme2

        fUpDowHisterese(1) = nUpDowHisterese1
        fUpDowHisterese(2) = nUpDowHisterese2

        fUpDowTEspera(1) = nUpDowTEspera1
        fUpDowTEspera(2) = nUpDowTEspera2

        fUpDowSetPoint(1) = nUpDowSetPoint1
        fUpDowSetPoint(2) = nUpDowSetPoint2

        ' Captions are applied only after InitializeComponent has created every control they refer
        ' to.
        sub_UpdateLanguage_frmSD3000_Config()

    End Sub

    ''' <summary>
    ''' Each caption is GetStrings(base + gintLanguage), where the base picks the text and the
    ''' language index offsets it. With gintLanguage = 0, tabEntrada shows entry 418. The empty
    ''' Catch means an exception stops the remaining assignments, and those captions keep their
    ''' designer text.
    ''' </summary>
    Sub sub_UpdateLanguage_frmSD3000_Config()
        Try
            Dim intIDEqui As Integer = 0
            Dim strNameEqui As String = ""
            Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNameEqui)
            ' The window title depends on the equipment ID. IDs other than 19 and 34 leave the
            ' title unchanged.
            If intIDEqui = 19 Then
                MyBase.Text = Mod_General.GetStrings(417 + Mod_General.gintLanguage)
            ElseIf intIDEqui = 34 Then
                Me.Text = Mod_General.GetStrings(647 + Mod_General.gintLanguage)
            End If
            tabEntrada.Text = Mod_General.GetStrings(418 + Mod_General.gintLanguage)
            tabAlarmSaida.Text = Mod_General.GetStrings(419 + Mod_General.gintLanguage)
            tabRetrans.Text = Mod_General.GetStrings(420 + Mod_General.gintLanguage)
            tabLin.Text = Mod_General.GetStrings(421 + Mod_General.gintLanguage)
            tabControle.Text = Mod_General.GetStrings(422 + Mod_General.gintLanguage)

            fraInput.Text = Mod_General.GetStrings(424 + Mod_General.gintLanguage)
            lblOffset.Text = Mod_General.GetStrings(425 + Mod_General.gintLanguage)
            lblPontoDecimal.Text = Mod_General.GetStrings(426 + Mod_General.gintLanguage)
            lblIndicMax.Text = Mod_General.GetStrings(427 + Mod_General.gintLanguage)
            lblIndicacaoMin.Text = Mod_General.GetStrings(428 + Mod_General.gintLanguage)

            gbAlarme1.Text = Mod_General.GetStrings(429 + Mod_General.gintLanguage)
            gbAlarm1Var.Text = Mod_General.GetStrings(430 + Mod_General.gintLanguage)

            lblCondAlarme1.Text = Mod_General.GetStrings(431 + Mod_General.gintLanguage)
            lblHisterese1.Text = Mod_General.GetStrings(432 + Mod_General.gintLanguage)
            lblTempoEspera1.Text = Mod_General.GetStrings(433 + Mod_General.gintLanguage)
            lblSetPoint1.Text = Mod_General.GetStrings(434 + Mod_General.gintLanguage)
            lblAl1Rele.Text = Mod_General.GetStrings(435 + Mod_General.gintLanguage)


            gbAlarme2.Text = Mod_General.GetStrings(436 + Mod_General.gintLanguage)
            gbAlarm2Var.Text = Mod_General.GetStrings(437 + Mod_General.gintLanguage)

            lblCondAlarme2.Text = Mod_General.GetStrings(438 + Mod_General.gintLanguage)
            lblHisterese2.Text = Mod_General.GetStrings(439 + Mod_General.gintLanguage)
            lblTempoEspera2.Text = Mod_General.GetStrings(440 + Mod_General.gintLanguage)
            lblSetPoint2.Text = Mod_General.GetStrings(441 + Mod_General.gintLanguage)
            lblAl2Rele.Text = Mod_General.GetStrings(442 + Mod_General.gintLanguage)

            cmdfechar.Text = Mod_General.GetStrings(443 + Mod_General.gintLanguage)

            gbTipoRetransmissao1.Text = Mod_General.GetStrings(444 + Mod_General.gintLanguage)
            gbRetr1Var.Text = Mod_General.GetStrings(445 + Mod_General.gintLanguage)
            lblTRHighXS.Text = Mod_General.GetStrings(446 + Mod_General.gintLanguage)
            lblTRHigh.Text = Mod_General.GetStrings(447 + Mod_General.gintLanguage)


            gbTipoRetransmissao2.Text = Mod_General.GetStrings(448 + Mod_General.gintLanguage)
            gbRetr2Var.Text = Mod_General.GetStrings(449 + Mod_General.gintLanguage)
            lblHighRS.Text = Mod_General.GetStrings(450 + Mod_General.gintLanguage)
            lbllowRS.Text = Mod_General.GetStrings(451 + Mod_General.gintLanguage)

            ' Needs at least one column in each grid. Otherwise the exception ends the method
            ' here, and no later caption is set.
            dgViewLinRS.Columns(0).HeaderText = Mod_General.GetStrings(452 + Mod_General.gintLanguage)
            dgViewLinXS.Columns(0).HeaderText = Mod_General.GetStrings(453 + Mod_General.gintLanguage)

            gbLinMonit.Text = Mod_General.GetStrings(454 + Mod_General.gintLanguage)
            lblLinCanalXS.Text = Mod_General.GetStrings(455 + Mod_General.gintLanguage)
            lblLinCanalRS.Text = Mod_General.GetStrings(456 + Mod_General.gintLanguage)
            gbCtrlLin.Text = Mod_General.GetStrings(457 + Mod_General.gintLanguage)
            optCtrlLinHabilita.Text = Mod_General.GetStrings(458 + Mod_General.gintLanguage)
            optCtrlLinDesabi.Text = Mod_General.GetStrings(459 + Mod_General.gintLanguage)

            gbFatorMulXS.Text = Mod_General.GetStrings(460 + Mod_General.gintLanguage)
            cmdFatorMulXS.Text = Mod_General.GetStrings(461 + Mod_General.gintLanguage)
            gbFatorMulRS.Text = Mod_General.GetStrings(462 + Mod_General.gintLanguage)
            cmdFatorMulRS.Text = Mod_General.GetStrings(463 + Mod_General.gintLanguage)

            gbLinAnaGrafico.Text = Mod_General.GetStrings(464 + Mod_General.gintLanguage)
            cmdLinAnaGrafico.Text = Mod_General.GetStrings(465 + Mod_General.gintLanguage)


            lblMetaXS.Text = Mod_General.GetStrings(466 + Mod_General.gintLanguage)
            lblFiltroDefasagem.Text = Mod_General.GetStrings(467 + Mod_General.gintLanguage)

            lblErroDefasagem.Text = Mod_General.GetStrings(468 + Mod_General.gintLanguage)
            gbLimp.Text = Mod_General.GetStrings(634 + Mod_General.gintLanguage)
            lbIntervalo.Text = Mod_General.GetStrings(635 + Mod_General.gintLanguage)
            lbInje.Text = Mod_General.GetStrings(636 + Mod_General.gintLanguage)
            btnLiga.Text = Mod_General.GetStrings(637 + Mod_General.gintLanguage)
            btnDesliga.Text = Mod_General.GetStrings(638 + Mod_General.gintLanguage)
            gbBrixLimp.Text = Mod_General.GetStrings(641 + Mod_General.gintLanguage)
            lbTempDescongelar.Text = Mod_General.GetStrings(642 + Mod_General.gintLanguage)
            lbRele1.Text = Mod_General.GetStrings(643 + Mod_General.gintLanguage)
            lbRele2.Text = Mod_General.GetStrings(644 + Mod_General.gintLanguage)
            ' Entries 635 and 636 are also used for lbIntervalo and lbInje, so both groups show
            ' the same interval and injection text.
            lbTempIntervalo.Text = Mod_General.GetStrings(635 + Mod_General.gintLanguage)
            lbTempInj.Text = Mod_General.GetStrings(636 + Mod_General.gintLanguage)
            lbTempDesc.Text = Mod_General.GetStrings(646 + Mod_General.gintLanguage)
            gbTempLimpeza.Text = Mod_General.GetStrings(645 + Mod_General.gintLanguage)
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "Grava Dados na Base SD3000"

    ''' <summary>
    ''' Returns True only if every database write returns a positive result. A failed write sets
    ''' blnErro and the remaining mnemonics are still written. An exception returns False and skips
    ''' every write after the point where it was raised.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(ByVal pintPDecimal As Integer) As Boolean

        FunblnSaveDBCtrlRetrans = True
        Dim lngGetValue As Single = 0
        Dim blnOverVoltarInserir As Boolean = False
        Dim blnErro As Boolean = False

        Try


            'gbTipoRetransmissao1
            Dim OpcapTRC1 As Integer = 0
            ' The code is 2 × Faixa index + Referencia index. For example, Faixa 1 with Referencia
            ' 0 gives 2. Any other combination, such as no selection (-1), leaves the code at 0.
            If (cmbTRFaixa1.SelectedIndex = 0) And (cmbTRReferencia1.SelectedIndex = 0) Then
                OpcapTRC1 = 0
            ElseIf (cmbTRFaixa1.SelectedIndex = 0) And (cmbTRReferencia1.SelectedIndex = 1) Then
                OpcapTRC1 = 1
            ElseIf (cmbTRFaixa1.SelectedIndex = 1) And (cmbTRReferencia1.SelectedIndex = 0) Then
                OpcapTRC1 = 2
            ElseIf (cmbTRFaixa1.SelectedIndex = 1) And (cmbTRReferencia1.SelectedIndex = 1) Then
                OpcapTRC1 = 3
            End If

            Dim OpcapTRC2 As Integer = 0
            If (cmbTRFaixa2.SelectedIndex = 0) And (cmbTRReferencia2.SelectedIndex = 0) Then
                OpcapTRC2 = 0
            ElseIf (cmbTRFaixa2.SelectedIndex = 0) And (cmbTRReferencia2.SelectedIndex = 1) Then
                OpcapTRC2 = 1
            ElseIf (cmbTRFaixa2.SelectedIndex = 1) And (cmbTRReferencia2.SelectedIndex = 0) Then
                OpcapTRC2 = 2
            ElseIf (cmbTRFaixa2.SelectedIndex = 1) And (cmbTRReferencia2.SelectedIndex = 1) Then
                OpcapTRC2 = 3
            End If
            ' Multiplying by 16 moves channel 2's code into bits 4–7. With C1 = 2 and C2 = 3, the
            ' value is 48 Or 2 = 50.
            OpcapTRC2 = OpcapTRC2 * 16 'Devido ao C2 contem um shift de 4 bits

            lngGetValue = OpcapTRC1 Or OpcapTRC2

            ' A return value of zero or less from MDBFunInt_UpdateConfigSD3000 counts as a failed
            ' write.
            If MDBFunInt_UpdateConfigSD3000("TRET", lngGetValue) <= 0 Then
                blnErro = True
            End If


            OpcapTRC1 = 0
            OpcapTRC2 = 0
            ' CRET packs the two variable indices into the same nibble layout, so each index has
            ' to stay within 0–15 to fit its 4 bits.
            OpcapTRC1 = cmbVarRetr1.SelectedIndex
            OpcapTRC2 = cmbVarRetr2.SelectedIndex
            OpcapTRC2 = OpcapTRC2 * 16 'Devido ao C2 contem um shift de 4 bits

            lngGetValue = OpcapTRC1 Or OpcapTRC2

            If MDBFunInt_UpdateConfigSD3000("CRET", lngGetValue) <= 0 Then
                blnErro = True
            End If


            lngGetValue = CSng(nUDLowR1.Value)
            ' Negative limits are stored as 16-bit two's complement. For example, -5 becomes 65536
            ' - 5 = 65531, which SubUpdateCtrlRetrans turns back into -5.
            If lngGetValue < 0 Then lngGetValue = 65536 - (lngGetValue * -1)

            If MDBFunInt_UpdateConfigSD3000("LLR1", lngGetValue) <= 0 Then
                blnErro = True
            End If

            lngGetValue = CSng(nUDHighR1.Value)
            If lngGetValue < 0 Then lngGetValue = 65536 - (lngGetValue * -1)

            If MDBFunInt_UpdateConfigSD3000("LHR1", lngGetValue) <= 0 Then
                blnErro = True
            End If

            lngGetValue = CSng(nUDHighR2.Value)
            If lngGetValue < 0 Then lngGetValue = 65536 - (lngGetValue * -1)

            If MDBFunInt_UpdateConfigSD3000("LHR2", lngGetValue) <= 0 Then
                blnErro = True
            End If

            lngGetValue = CSng(nUDLowR2.Value)
            If lngGetValue < 0 Then lngGetValue = 65536 - (lngGetValue * -1)

            If MDBFunInt_UpdateConfigSD3000("LLR2", lngGetValue) <= 0 Then
                blnErro = True
            End If


            ' One failed mnemonic among the six writes is enough to make the whole save report
            ' False.
            If blnErro = True Then FunblnSaveDBCtrlRetrans = False


        Catch ex As Exception
            FunblnSaveDBCtrlRetrans = False
        End Try

    End Function

#End Region


#Region "Load DB for Configs"


    ''' <summary>
    ''' Reads each mnemonic from Trab.mdb under gstrAppPathDB. A result of -1 is treated as "no
    ''' value", and the related controls keep their current state. Unlike the save, this method has
    ''' no exception handler, so a failure goes to the caller.
    ''' </summary>
    Public Sub SubUpdateCtrlRetrans()
        Dim strFiltroDB As String
        Dim lngGetValue As Single
        Dim intLowR1 As Integer
        Dim intHighR1 As Integer
        Dim intIDEqui As Integer = 0
        Dim strNameEqui As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNameEqui)

        'tabLin
        'gbTipoRetransmissao1
        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'TRET' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        Dim OpcapTRC1 As Integer = 0
        Dim OpcapTRC2 As Integer = 0
        ' The code is taken from the low nibble before the -1 check, but it is only used inside
        ' that check.
        OpcapTRC1 = CInt(CLng(lngGetValue) And 15)
        If lngGetValue <> -1.0 Then
            If OpcapTRC1 = 0 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf OpcapTRC1 = 1 Then
                cmbTRFaixa1.SelectedIndex = 0
                cmbTRReferencia1.SelectedIndex = 1
            ElseIf OpcapTRC1 = 2 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 0
            ElseIf OpcapTRC1 = 3 Then
                cmbTRFaixa1.SelectedIndex = 1
                cmbTRReferencia1.SelectedIndex = 1
            End If

            ' Uses floating-point division rather than integer division. The channel 1 code is at
            ' most 3, so the fraction is at most 3/16 and CLng rounds down. For example, 50 / 16 =
            ' 3.125 becomes 3, which is channel 2's code.
            lngGetValue = lngGetValue / 16
            OpcapTRC2 = CInt(CLng(lngGetValue) And 15)
            If OpcapTRC2 = 0 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf OpcapTRC2 = 1 Then
                cmbTRFaixa2.SelectedIndex = 0
                cmbTRReferencia2.SelectedIndex = 1
            ElseIf OpcapTRC2 = 2 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 0
            ElseIf OpcapTRC2 = 3 Then
                cmbTRFaixa2.SelectedIndex = 1
                cmbTRReferencia2.SelectedIndex = 1
            End If
        End If

        'gbRetr1Var
        'gbRetr2Var
        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'CRET' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        OpcapTRC1 = 0
        OpcapTRC2 = 0
        If lngGetValue <> -1.0 Then
            OpcapTRC1 = CInt(CLng(lngGetValue) And 15)

            ' The nibble is used directly as the combo index, so it must be less than the combo's
            ' item count or the assignment throws.
            cmbVarRetr1.SelectedIndex = OpcapTRC1

            ' This is the same nibble split as TRET. The integer division drops the channel 1
            ' nibble, so any channel 1 index from 0 to 15 leaves channel 2 intact.
            lngGetValue = CLng(lngGetValue) \ 16
            OpcapTRC2 = CInt(CLng(lngGetValue) And 15)
            cmbVarRetr2.SelectedIndex = OpcapTRC2
        End If

        intHighR1 = 0
        intLowR1 = 0
        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'LHR1' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        If lngGetValue <> -1.0 Then
            ' The value is clamped to 65535 only for the sign test. Bit 15 (32768) marks a
            ' negative limit, so 65531 is shown as -(65536 - 65531) = -5.
            If lngGetValue > 65535 Then
                intHighR1 = 65535
            Else
                intHighR1 = lngGetValue

            End If
            If (intHighR1 And 32768) = 32768 Then
                nUDHighR1.Value = -1 * (65536 - lngGetValue)
            Else
                nUDHighR1.Value = lngGetValue
            End If
        End If

        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'LLR1' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        If lngGetValue <> -1.0 Then
            If lngGetValue > 65535 Then
                intLowR1 = 65535
            Else
                intLowR1 = lngGetValue

            End If
            If (intLowR1 And 32768) = 32768 Then
                nUDLowR1.Value = -1 * (65536 - lngGetValue)
            Else
                nUDLowR1.Value = lngGetValue
            End If
        End If

        ' intHighR1 and intLowR1 are reused as scratch values for channel 2. The same clamp and
        ' sign conversion apply as for channel 1.
        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'LHR2' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        If lngGetValue <> -1.0 Then
            If lngGetValue > 65535 Then
                intHighR1 = 65535
            Else
                intHighR1 = lngGetValue
            End If
            If (intHighR1 And 32768) = 32768 Then
                nUDHighR2.Value = -1 * (65536 - lngGetValue)
            Else
                nUDHighR2.Value = lngGetValue
            End If
        End If

        ' LLR2 is decoded exactly like LLR1: a stored value of 32768 or more is shown as that
        ' value minus 65536.
        strFiltroDB = "SELECT * FROM [" & strNameEqui & "_Config] WHERE Mnemonico = 'LLR2' ;"
        lngGetValue = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strFiltroDB, "Mnemonico")
        If lngGetValue <> -1.0 Then
            If lngGetValue > 65535 Then
                intLowR1 = 65535
            Else
                intLowR1 = lngGetValue
            End If
            If (intLowR1 And 32768) = 32768 Then
                nUDLowR2.Value = -1 * (65536 - lngGetValue)
            Else
                nUDLowR2.Value = lngGetValue
            End If
        End If

    End Sub

#End Region

End Class
