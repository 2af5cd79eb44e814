' Syncs a Nevron chart's line series and its manually built legend with the form's channel check
' boxes, and pages the primary X axis over a time window chosen by the user. ShowSeriesChart reads
' the equipment's channel count through Mod_Comm, then shows or hides each channel series and
' rebuilds the legend from scratch. Channels 11 to 16 are handled only for one channel-count code.
' UpdateAxis takes the Date_Time of a data table's last row as the end of the visible window. It
' sizes the window from the minutes, hours or days controls, then writes the window bounds back
' into labels, date pickers and a duration box while fblnControlChart is held True.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.SVG
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls


Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

#Region "Variáveis Globais dos Relatórios"


#End Region

#Region "Rotinas para Geração de Chart"

    ''' <summary>
    ''' Each of channels 1 to 10 and the ambient temperature series gets one pass, in that order,
    ''' which is also the legend order. A checked box makes the series visible and appends a
    ''' coloured rectangle mark to the legend. An unchecked box hides the series and blanks its
    ''' companion text box. The chart is redrawn once at the end, after every series and legend
    ''' change is made.
    ''' </summary>
    Private Sub ShowSeriesChart()

        ' Starts at 0, so if the Mod_Comm call leaves it untouched, the 16-channel block below is
        ' skipped.
        Dim pintNumeroCanais As Integer = 0
        Dim pstrNomeEquipamento As String = ""

        ' Only pintNumeroCanais is used afterwards; pstrNomeEquipamento is fetched but not read
        ' again in this method.
        Call Mod_Comm.Sub_GetIDandNomeEqui(pintNumeroCanais, pstrNomeEquipamento)

        ' Sets up the legend so its items are added manually.
        Dim legend As NLegend = chartControl.Legends.Item(0)
        legend.Visible = True
        ' In manual mode the legend shows only the items added here, not entries derived from the
        ' series themselves.
        legend.Mode = LegendMode.Manual

        ' Clears the legend
        legend.Data.Items.Clear()

        ' Every channel block follows the same pattern and differs only in its check box, series,
        ' text box, label and mark colour. A new channel must repeat all five to stay consistent.
        If Me.chkCanal_1.Checked Then
            NlineCanal1.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 1"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            ' A 3-pixel mark line makes the colour swatch readable; the colour should match the
            ' series' own line colour for the legend to be meaningful.
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.Brown
            legend.Data.Items.Add(data)
        Else
            NlineCanal1.Visible = False
            ' The reading text box is blanked so a hidden channel shows no stale value.
            Me.txtCanal_1.Text = ""
        End If

        If Me.chkCanal_2.Checked Then
            NlineCanal2.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 2"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkBlue
            legend.Data.Items.Add(data)
        Else
            NlineCanal2.Visible = False
            Me.txtCanal_2.Text = ""
        End If

        If Me.chkCanal_3.Checked Then
            NlineCanal3.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 3"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkCyan
            legend.Data.Items.Add(data)
        Else
            NlineCanal3.Visible = False
            Me.txtCanal_3.Text = ""
        End If

        If Me.chkCanal_4.Checked Then
            NlineCanal4.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 4"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkGoldenrod
            legend.Data.Items.Add(data)
        Else
            NlineCanal4.Visible = False
            Me.txtCanal_4.Text = ""
        End If

        If Me.chkCanal_5.Checked Then
            NlineCanal5.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 5"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkGray
            legend.Data.Items.Add(data)
        Else
            NlineCanal5.Visible = False
            Me.txtCanal_5.Text = ""
        End If

        If Me.chkCanal_6.Checked Then
            NlineCanal6.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 6"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkGreen
            legend.Data.Items.Add(data)
        Else
            NlineCanal6.Visible = False
            Me.txtCanal_6.Text = ""
        End If

        If Me.chkCanal_7.Checked Then
            NlineCanal7.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 7"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkKhaki
            legend.Data.Items.Add(data)
        Else
            NlineCanal7.Visible = False
            Me.txtCanal_7.Text = ""
        End If


        If Me.chkCanal_8.Checked Then
            NlineCanal8.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 8"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkMagenta
            legend.Data.Items.Add(data)
        Else
            NlineCanal8.Visible = False
            Me.txtCanal_8.Text = ""
        End If

        If Me.chkCanal_9.Checked Then
            NlineCanal9.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 9"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkOrange
            legend.Data.Items.Add(data)
        Else
            NlineCanal9.Visible = False
            Me.txtCanal_9.Text = ""
        End If

        If Me.chkCanal_10.Checked Then
            NlineCanal10.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Canal 10"
            data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.DarkRed
            legend.Data.Items.Add(data)
        Else
            NlineCanal10.Visible = False
            Me.txtCanal_10.Text = ""
        End If

        ' Only the code 5 enters this block. For any other value, series 11 to 16 keep whatever
        ' visibility they already had, their text boxes are not cleared and they get no legend
        ' entry.
        If pintNumeroCanais = 5 Then '16 Canais

            If Me.chkCanal_11.Checked Then
                NlineCanal11.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 11"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.DarkSalmon
                legend.Data.Items.Add(data)
            Else
                NlineCanal11.Visible = False
                Me.txtCanal_11.Text = ""
            End If

            If Me.chkCanal_12.Checked Then
                NlineCanal12.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 12"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.DarkSeaGreen
                legend.Data.Items.Add(data)
            Else
                NlineCanal12.Visible = False
                Me.txtCanal_12.Text = ""
            End If

            If Me.chkCanal_13.Checked Then
                NlineCanal13.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 13"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.DarkTurquoise
                legend.Data.Items.Add(data)
            Else
                NlineCanal13.Visible = False
                Me.txtCanal_13.Text = ""
            End If

            If Me.chkCanal_14.Checked Then
                NlineCanal14.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 14"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.DarkViolet
                legend.Data.Items.Add(data)
            Else
                NlineCanal14.Visible = False
                Me.txtCanal_14.Text = ""
            End If

            If Me.chkCanal_15.Checked Then
                NlineCanal15.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 15"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.DeepPink
                legend.Data.Items.Add(data)
            Else
                NlineCanal15.Visible = False
                Me.txtCanal_15.Text = ""
            End If

            If Me.chkCanal_16.Checked Then
                NlineCanal16.Visible = True

                Dim data As NLegendItemCellData = New NLegendItemCellData()
                data.Text = "Canal 16"
                data.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
                data.MarkShape = LegendMarkShape.Rectangle
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.LightBlue
                legend.Data.Items.Add(data)
            Else
                NlineCanal16.Visible = False
                Me.txtCanal_16.Text = ""
            End If

        End If

        ' Unlike the channel items, this legend entry sets no font style, so it renders with the
        ' legend's default text style.
        If Me.chkTempAmb.Checked Then
            NlineTempAmb.Visible = True

            Dim data As NLegendItemCellData = New NLegendItemCellData()
            data.Text = "Temp Amb"
            data.MarkShape = LegendMarkShape.Rectangle
            data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            data.MarkLineStyle.Color = Color.Magenta
            legend.Data.Items.Add(data)
        Else
            NlineTempAmb.Visible = False
            Me.txtTempAmb.Text = ""
        End If

        ' A single refresh after all changes avoids redrawing once per series.
        chartControl.Refresh()

    End Sub

#End Region

#Region "Rotinas para Cotrole Chart"

    ''' <summary>
    ''' Sets a paging view on the primary X axis whose visible range ends at the Date_Time of the
    ''' table's last row. The range extends back by the number of minutes, hours or days selected.
    ''' The resulting bounds are mirrored into the start/end labels, the date and time pickers, and
    ''' the duration box.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Without a chart there is no axis to page, so nothing on the form is touched.
        If m_Chart Is Nothing Then Return

        Dim pReturn As New DateTime()


        Try
            ' Perform paging based on the X main axis.
            Dim objStartTime As DateTime
            Dim objEndTime As DateTime
            Dim objTimeDif As New TimeSpan


            ' The last row gives the window's end and the first row is read as the other end. An
            ' empty table makes this lookup throw, and the empty catch leaves the axis and
            ' controls unchanged. Calling without a table fails here as well and is swallowed by
            ' the general catch.
            objStartTime = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            objEndTime = pDT_Inicial.Rows(0)("Date_Time")

            objTimeDif = objStartTime - objEndTime

            Dim objView As NDateTimeAxisPagingView

            Dim VisibleAxis As New TimeSpan

            ' The minutes option wins over hours, and anything other than these two falls through
            ' to days.
            If optMinutos.Checked Then

                ' Inicializa as cordenadas visíveis
                VisibleAxis = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ' Calcula a posição do range view do eixo X
                ' Calcula o intervalo entre dois máximos
                Dim maxMajorDelta As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute)

                ' With 30 minutes selected and the last row at 14:00:00, the view starts at
                ' 13:30:00 and spans 30 minutes, so the final sample sits at the right edge.
                objView = New NDateTimeAxisPagingView(objStartTime - VisibleAxis, maxMajorDelta)

            ElseIf optHoras.Checked Then
                ' Inicializa as cordenadas visíveis
                VisibleAxis = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                ' Calcula a posição do range view do eixo X
                ' Calcula o intervalo entre dois máximos
                Dim maxMajorDelta As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour)

                objView = New NDateTimeAxisPagingView(objStartTime - VisibleAxis, maxMajorDelta)
            Else
                ' Inicializa as cordenadas visíveis
                VisibleAxis = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ' Calcula a posição do range view do eixo X
                ' Calcula o intervalo entre dois máximos
                Dim maxMajorDelta As New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day)

                objView = New NDateTimeAxisPagingView(objStartTime - VisibleAxis, maxMajorDelta)
            End If

            ' The view must be enabled before it is attached, or the axis keeps showing its full
            ' range.
            objView.Enabled = True
            Me.m_Chart.Axis(StandardAxis.PrimaryX).PagingView = objView

            AddAxisScrollToolOnce(chartControl)

            ' The flag is True only while the labels and pickers below are assigned. It goes back
            ' to False once they hold the new window bounds.
            fblnControlChart = True

            ' In this format string, HH is the 24-hour field. For example, 14:00:00 is shown as
            ' 14:00:00.
            lblTimeInicial.Text = Format(objStartTime - VisibleAxis, "HH:mm:ss")
            ' Date and time pickers receive the same full DateTime; each shows only its own part
            ' of the value.
            dtpTimeInicial.Value = objStartTime - VisibleAxis
            dtpDataInicial.Value = objStartTime - VisibleAxis
            pReturn = objStartTime - VisibleAxis

            lblTimeFinal.Text = Format(objStartTime, "HH:mm:ss")
            dtpTimeFinal.Value = objStartTime
            dtpDataFinal.Value = objStartTime

            fblnControlChart = False

            ' Whole days of the span are counted into the hours. A span of 2 days therefore
            ' gives 48:00:00, and 26 hours gives 26:00:00.
            MaskedTextBox1.Text = FunStrDuracao(objStartTime - pReturn)

            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
        Catch ex As Exception
        End Try


    End Sub

#End Region


End Class
