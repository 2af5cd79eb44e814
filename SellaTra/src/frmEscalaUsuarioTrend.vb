' Edits the shared trend-chart settings held in gstrucChart: the constructor copies them into the
' controls and loads localized captions, cmdOk writes them back and closes, and several handlers
' (chart type, scale option, colour) write to gstrucChart as soon as the control changes. The
' plot-sequence button first looks for an open chart form (frmVBChart or frmVBChartPSM750A),
' validates a start/end point range and copies the settings back. It then asks the chart form it
' found to redraw that range. The plot-sequence group is disabled whenever the online trend bit is
' set in gintOnLineStatus, and this is checked on activation, on initialisation and again on each
' plot request.
Imports System.Windows.Forms
Public Class frmEscalaUsuarioTrend

    ''' <summary>
    ''' Runs every time the form gets focus, so the plot-sequence group follows online/offline
    ''' changes made while the form was in the background.
    ''' </summary>
    Private Sub frmEscalaUsuarioTrend_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'verificar se esta em modo on o off
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            gbPlotSequencia.Enabled = False
        Else
            gbPlotSequencia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies gstrucChart into the controls and fills the chart-type list; the constructor calls it
    ''' before the captions are localized.
    ''' </summary>
    Public Sub Sub_IniFormEsUsuaTrend()

        ndVMaxX.Value() = gstrucChart.EsUsVMaxY
        ndVMinX.Value() = gstrucChart.EsUsVMinY
        ndNDivX.Value() = gstrucChart.EsUsDivY

        chkGridX.Checked = gstrucChart.VerGridX
        chkGridY.Checked = gstrucChart.VerGridY
        chkMarcadores.Checked = gstrucChart.VerMarcador
        chkMostrarValor.Checked = gstrucChart.VerValor

        picColor.BackColor = gstrucChart.CorFundo

        ' Any TipoEscala other than 0 is rewritten to 1 in gstrucChart, so the stored value
        ' becomes either 0 (auto) or 1 (user).
        If gstrucChart.TipoEscala = 0 Then
            optEscAuto.Checked = True
        Else
            gstrucChart.TipoEscala = 1
            optEscUser.Checked = True
        End If

        txtQtdPontos.Text = gstrucChart.PontosJanela
        txtVarredura.Text = gstrucChart.Varredura
        txtTotalPontos.Text = gstrucChart.TPontosHis

        txtStartTrend.Text = gstrucChart.PlotPontoInicial
        txtPontoFinal.Text = gstrucChart.PlotPontoFinal

        'verificar se esta em modo on o off
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            gbPlotSequencia.Enabled = False
        Else
            gbPlotSequencia.Enabled = True
        End If

        ' Each call appends these names again, and the selection below is made by matching
        ' gstrucChart.TipoChart against these strings.
        cmbEscolherGrafico.Items.Add("Funnel")
        cmbEscolherGrafico.Items.Add("BarStacked2D")
        cmbEscolherGrafico.Items.Add("BarStacked2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStacked3D")
        cmbEscolherGrafico.Items.Add("BarStacked3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedFloating2D")
        cmbEscolherGrafico.Items.Add("BarStackedFloating2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedFloating3D")
        cmbEscolherGrafico.Items.Add("BarStackedFloating3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedPercent2D")
        cmbEscolherGrafico.Items.Add("BarStackedPercent2DHorizontal")
        cmbEscolherGrafico.Items.Add("BarStackedPercent3D")
        cmbEscolherGrafico.Items.Add("BarStackedPercent3DHorizontal")
        cmbEscolherGrafico.Items.Add("BarZCluster3D")
        cmbEscolherGrafico.Items.Add("BarZCluster3DHorizontal")
        cmbEscolherGrafico.Items.Add("Line2D")
        cmbEscolherGrafico.Items.Add("Line3D")
        cmbEscolherGrafico.Items.Add("Polar2D")
        cmbEscolherGrafico.Items.Add("Radar2D")
        cmbEscolherGrafico.Items.Add("Scatter2D")
        cmbEscolherGrafico.Items.Add("Scatter3D")
        cmbEscolherGrafico.Items.Add("Volume2D")

        ' Setting SelectedItem can raise SelectedIndexChanged, which writes the same value back
        ' into gstrucChart.TipoChart.
        cmbEscolherGrafico.SelectedItem = gstrucChart.TipoChart

    End Sub
    Private Sub frmEscalaUsuarioTrend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    ''' <summary>
    ''' The order matters: controls must exist before MdiParent is set, and Sub_IniFormEsUsuaTrend
    ''' must fill them before the captions are replaced.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain

        ' Shows the MDI parent before the child's contents are loaded.
        frmMain.Show()
        Sub_IniFormEsUsuaTrend()
        Call Sub_AtualizaLinguafrmEsUsuaTrend()
    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings at a base index plus the gintLanguage offset, so one
    ''' table holds every language.
    ''' </summary>
    Public Sub Sub_AtualizaLinguafrmEsUsuaTrend()

        gboxSetting.Text = GetStrings(122 + gintLanguage)
        lblSetting.Text = GetStrings(123 + gintLanguage)
        lblQtePontos.Text = GetStrings(124 + gintLanguage)
        lblTipGrafico.Text = GetStrings(125 + gintLanguage)

        chkMarcadores.Text = GetStrings(252 + gintLanguage)
        chkMostrarValor.Text = GetStrings(154 + gintLanguage)

        optEscAuto.Text = GetStrings(253 + gintLanguage)
        optEscUser.Text = GetStrings(254 + gintLanguage)

        ' The user-scale group shares its caption index (254) with the optEscUser radio button.
        gdbEsUsuario.Text = GetStrings(254 + gintLanguage)


        lblEscUsVMaxY.Text = GetStrings(255 + gintLanguage)
        lblEscUsVMinY.Text = GetStrings(256 + gintLanguage)
        lblEscUsNunDivY.Text = GetStrings(257 + gintLanguage)

        chkGridX.Text = GetStrings(258 + gintLanguage)
        chkGridY.Text = GetStrings(259 + gintLanguage)

        gbPlotSequencia.Text = GetStrings(260 + gintLanguage)
        lblPlotSeqTPontos.Text = GetStrings(261 + gintLanguage)
        ' A colon is appended after the looked-up text for the two point labels.
        lblPlotSeqPInic.Text = GetStrings(262 + gintLanguage) & ":"
        lblPlotSeqPFinal.Text = GetStrings(263 + gintLanguage) & ":"
        cmdPlotSequencia.Text = GetStrings(264 + gintLanguage)

        cmdOk.Text = GetStrings(88 + gintLanguage)

        Me.Text = GetStrings(265 + gintLanguage)

        gbChangeColor.Text = GetStrings(397 + gintLanguage)
        cmdCor.Text = GetStrings(398 + gintLanguage)

    End Sub

    ''' <summary>
    ''' Saves the settings and closes. Fields are stored in order, so values written before a failed
    ''' point check stay in gstrucChart while the form remains open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim intCont As Integer
        Dim intCont1 As Integer

        ' The two scale limits are rounded to two decimals, for example 12.345 becomes 12.35
        ' (Math.Round uses banker's rounding on exact halves).
        gstrucChart.EsUsVMaxY = Math.Round(ndVMaxX.Value, 2)
        gstrucChart.EsUsVMinY = Math.Round(ndVMinX.Value, 2)
        gstrucChart.EsUsDivY = ndNDivX.Value

        gstrucChart.VerGridX = chkGridX.Checked
        gstrucChart.VerGridY = chkGridY.Checked
        gstrucChart.VerMarcador = chkMarcadores.Checked
        gstrucChart.VerValor = chkMostrarValor.Checked

        gstrucChart.CorFundo = picColor.BackColor

        If optEscAuto.Checked Then
            gstrucChart.TipoEscala = 0
        Else
            gstrucChart.TipoEscala = 1
        End If

        ' Window points must be numeric and greater than 1. Otherwise both the setting and the
        ' text box fall back to 60, for example "1" → 60 and "abc" → 60.
        If IsNumeric(txtQtdPontos.Text) Then

            If CInt(txtQtdPontos.Text) > 1 Then
                gstrucChart.PontosJanela = txtQtdPontos.Text
            Else
                gstrucChart.PontosJanela = 60
                txtQtdPontos.Text = 60
            End If
        Else
            gstrucChart.PontosJanela = 60
            txtQtdPontos.Text = 60
        End If

        ' The same rule applies to the sweep value, with a fallback of 1000.
        If IsNumeric(txtVarredura.Text) Then

            If CInt(txtVarredura.Text) > 1 Then
                gstrucChart.Varredura = txtVarredura.Text
            Else
                gstrucChart.Varredura = 1000
                txtVarredura.Text = 1000
            End If
        Else
            gstrucChart.Varredura = 1000
            txtVarredura.Text = 1000
        End If

        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem

        gstrucChart.TPontosHis = txtTotalPontos.Text

        If (txtStartTrend.Text.Length = 0) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not (IsNumeric(txtStartTrend.Text)) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' IsNumeric accepts decimals, and CInt then rounds them, so "2.5" passes as 2.
        If CInt(txtStartTrend.Text) < 0 Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        intCont = CInt(txtStartTrend.Text)
        ' Text that is empty or not numeric fails IsNumeric and shows message 267.
        If (txtPontoFinal.Text.Length < 0) Or (Not (IsNumeric(txtPontoFinal.Text))) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If CInt(txtPontoFinal.Text) < 0 Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        intCont1 = CInt(txtPontoFinal.Text)
        ' A reversed range is swapped in both text boxes and variables: start 50, end 20 becomes
        ' start 20, end 50.
        If (intCont1 < intCont) Then
            txtStartTrend.Text = intCont1.ToString
            txtPontoFinal.Text = intCont.ToString

            intCont1 = CInt(txtPontoFinal.Text.ToString)
            intCont = CInt(txtStartTrend.Text.ToString)
        End If

        gstrucChart.PlotPontoInicial = intCont
        gstrucChart.PlotPontoFinal = intCont1

        Close()
    End Sub

    Private Sub ndNDivX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndNDivX.ValueChanged

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPlotSeqTPontos.Click

    End Sub

    ''' <summary>
    ''' Validates the point range, copies the form into gstrucChart and asks the open chart form to
    ''' plot that range.
    ''' </summary>
    Private Sub cmdPlotSequencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlotSequencia.Click
        Dim blnValidate As Boolean
        Dim frmOpen As Form
        Dim intPontoInicial As Integer
        Dim intPontoFinal As Integer
        Dim lngNumEqp As Integer = 0
        Dim strNome As String = ""
        Dim blnTrendDetalhado As Boolean = False

        ' lngNumEqp and strNome are filled here but not read again in this handler.
        Call Sub_GetIDandNomeEqui(lngNumEqp, strNome)

        blnValidate = False
        ' The first matching form in OpenForms decides the target. Only frmVBChart sets
        ' blnTrendDetalhado, which later picks that form's Sub_PlotSequencia.
        For Each frmOpen In My.Application.OpenForms
            Select Case frmOpen.Name
                Case "frmVBChart"
                    blnValidate = True
                    blnTrendDetalhado = True
                    Exit For

                Case "frmVBChartPSM750A"
                    blnValidate = True
                    Exit For

            End Select
        Next

        If blnValidate = False Then
            MsgBox(GetStrings(268 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        'verificar se esta em modo on o off
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            gbPlotSequencia.Enabled = False
            Exit Sub
        Else
            gbPlotSequencia.Enabled = True
        End If

        If (txtStartTrend.Text.Length = 0) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not (IsNumeric(txtStartTrend.Text)) Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If CInt(txtStartTrend.Text) < 0 Then
            MsgBox(GetStrings(266 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Implicit String-to-Integer conversion; the checks above already ensure the text is
        ' numeric.
        intPontoInicial = txtStartTrend.Text
        If (txtPontoFinal.Text.Length < 0) Or (Not (IsNumeric(txtPontoFinal.Text))) Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        If CInt(txtPontoFinal.Text) < 0 Then
            MsgBox(GetStrings(267 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        intPontoFinal = txtPontoFinal.Text
        If (intPontoFinal < intPontoInicial) Then
            txtStartTrend.Text = intPontoFinal.ToString
            txtPontoFinal.Text = intPontoInicial.ToString

            intPontoFinal = txtPontoFinal.Text
            intPontoInicial = txtStartTrend.Text
        End If

        gstrucChart.PlotPontoInicial = intPontoInicial
        gstrucChart.PlotPontoFinal = intPontoFinal

        ' The sequence length is end minus start: start 20, end 50 gives 30.
        gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial

        ' Equal start and end points stop here, before any other setting is copied or the chart is
        ' redrawn.
        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Exit Sub
        End If

        gstrucChart.EsUsVMaxY = ndVMaxX.Value
        gstrucChart.EsUsVMinY = ndVMinX.Value
        gstrucChart.EsUsDivY = ndNDivX.Value
        gstrucChart.VerGridX = chkGridX.Checked
        gstrucChart.VerGridY = chkGridY.Checked
        gstrucChart.VerMarcador = chkMarcadores.Checked
        gstrucChart.VerValor = chkMostrarValor.Checked
        If optEscAuto.Checked Then
            gstrucChart.TipoEscala = 0
        Else
            gstrucChart.TipoEscala = 1
        End If

        If IsNumeric(txtQtdPontos.Text) Then

            If CInt(txtQtdPontos.Text) > 1 Then
                gstrucChart.PontosJanela = txtQtdPontos.Text
            Else
                gstrucChart.PontosJanela = 60
                txtQtdPontos.Text = 60
            End If
        Else
            gstrucChart.PontosJanela = 60
            txtQtdPontos.Text = 60
        End If

        If IsNumeric(txtVarredura.Text) Then

            If CInt(txtVarredura.Text) > 1 Then
                gstrucChart.Varredura = txtVarredura.Text
            Else
                gstrucChart.Varredura = 1000
                txtVarredura.Text = 1000
            End If
        Else
            gstrucChart.Varredura = 1000
            txtVarredura.Text = 1000
        End If

        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem
        gstrucChart.TPontosHis = txtTotalPontos.Text
        ' The window size is overridden by the range length, so a range of 20–50 stores 30 and
        ' shows 30 in txtQtdPontos, replacing the value checked above.
        gstrucChart.PontosJanela = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial
        txtQtdPontos.Text() = gstrucChart.PontosJanela

        ' Calls the default instance of whichever chart form was found open.
        If blnTrendDetalhado Then
            frmVBChart.Sub_PlotSequencia()
        Else
            frmVBChartPSM750A.Sub_PlotSequencia()
        End If
    End Sub

    Private Sub gboxSetting_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboxSetting.Enter

    End Sub

    Private Sub cmbEscolherGrafico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEscolherGrafico.KeyPress

    End Sub

    ''' <summary>
    ''' Writes the chart type straight to gstrucChart, so the change stays even if the form is
    ''' closed without OK.
    ''' </summary>
    Private Sub cmbEscolherGrafico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEscolherGrafico.SelectedIndexChanged
        gstrucChart.TipoChart = cmbEscolherGrafico.SelectedItem
    End Sub

    ''' <summary>
    ''' Auto scale disables the user min/max/divisions group and stores TipoEscala 0; user scale
    ''' enables the group and stores 1.
    ''' </summary>
    Private Sub optEscAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEscAuto.CheckedChanged
        If optEscAuto.Checked Then
            gstrucChart.TipoEscala = 0
            gdbEsUsuario.Enabled = False
        Else
            gstrucChart.TipoEscala = 1
            gdbEsUsuario.Enabled = True
        End If
    End Sub

    Private Sub cmdPlotSequencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdPlotSequencia.KeyPress
        ' Overwrites the character of each key pressed while the plot button has focus.
        e.KeyChar = String.Empty
    End Sub

    ''' <summary>
    ''' Lets the user pick a background colour, starting from the current swatch. Cancel leaves both
    ''' the swatch and gstrucChart unchanged; OK stores the colour at once, without waiting for
    ''' cmdOk.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCor.Click
        Dim MyColor As New ColorDialog()

        MyColor.AllowFullOpen = True

        MyColor.Color = picColor.BackColor

        If MyColor.ShowDialog() = DialogResult.OK Then
            picColor.BackColor = MyColor.Color
            gstrucChart.CorFundo = picColor.BackColor

        End If
        ' Repaints the form so the swatch shows the new colour straight away.
        Me.Refresh()
    End Sub

    Private Sub ndVMaxX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndVMaxX.ValueChanged

    End Sub
End Class
