' Keeps the chart in step with the form's controls. One routine shows or hides each of the sixteen
' channel lines and the ambient-temperature line according to its check box, and rebuilds the
' legend so it lists only the visible lines. The other routine sets the X axis to a window that
' ends at the newest sample. The window's length comes from whichever of the minute, hour or day
' options is selected, using the matching numeric box. The window's start and end are then copied
' into labels and date pickers, with fblnControlChart held True only while those controls are
' written, and both routines end by refreshing chartControl.
Imports System.Math
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

#Region "Variaveis"

#End Region

    ''' <summary>
    ''' Rebuilds the line visibility and the legend from the 17 check boxes, so the result depends
    ''' only on the current check states and the routine can be called any number of times. For
    ''' example, with only channels 2 and 5 checked, the legend holds exactly two items, Canal 2
    ''' then Canal 5, and the other 15 lines are hidden.
    ''' </summary>
    Private Sub ShowSeriesChart()

#Region "Exibe legenda"
        ' Only the chart's first legend is used, so the chart must already have at least one
        ' legend before this runs.
        Dim legend As NLegend = chartControl.Legends(0)
        legend.Visible = True 'ALTERAÇÃO: check desmarcado estava desmarcando a legenda
        ' In manual mode the legend does not list the series by itself, so the items built below
        ' are its only content, and their swatch colours are set here rather than read from the
        ' lines.
        legend.Mode = LegendMode.Manual
        ' Emptying the legend first keeps repeated calls from stacking duplicate entries. Items
        ' are then added in fixed order, channels 1 to 16 followed by Temp Amb, whatever order the
        ' boxes were ticked in.
        legend.Data.Items.Clear()
#End Region

        'Exibe e esconde as séries do gráfico

#Region "Exibe série 1"
        ' A checked channel gets its line shown and a legend entry appended. An unchecked channel
        ' has its line hidden and its text box blanked, so nothing is shown for a hidden channel.
        If chkCanal_1.Checked Then
            'Exibe gráfico
            NlineCanal1.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 1"
            ' Every channel entry uses 9-point regular Arial for its legend text.
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            ' The legend swatch is a 3-pixel line mark, set independently of the width of the
            ' plotted line.
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            ' Each channel has its own fixed swatch colour, from Brown for channel 1 through to
            ' LightBlue for channel 16. If a line's colour is changed, the matching change has to
            ' be made here for the legend to agree.
            legendItem1.MarkLineStyle.Color = Drawing.Color.Brown
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal1.Visible = False
            'Limpa label do canal
            txtCanal_1.Text = ""
        End If
#End Region

#Region "Exibe série 2"
        ' Same pattern as channel 1: the blocks differ only in their controls, legend text and
        ' swatch colour, so an edit to one block usually has to be repeated in all of them. The
        ' name legendItem1 can be reused because each Dim is scoped to its own If branch.
        If chkCanal_2.Checked Then
            'Exibe gráfico
            NlineCanal2.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 2"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkBlue
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal2.Visible = False
            'Limpa label do canal
            txtCanal_2.Text = ""
        End If
#End Region

#Region "Exibe série 3"
        If chkCanal_3.Checked Then
            'Exibe gráfico
            NlineCanal3.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 3"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkCyan
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal3.Visible = False
            'Limpa label do canal
            txtCanal_3.Text = ""
        End If
#End Region

#Region "Exibe série 4"
        If chkCanal_4.Checked Then
            'Exibe gráfico
            NlineCanal4.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 4"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkGoldenrod
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal4.Visible = False
            'Limpa label do canal
            txtCanal_4.Text = ""
        End If
#End Region

#Region "Exibe série 5"
        If chkCanal_5.Checked Then
            'Exibe gráfico
            NlineCanal5.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 5"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkGray
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal5.Visible = False
            'Limpa label do canal
            txtCanal_5.Text = ""
        End If
#End Region

#Region "Exibe série 6"
        If chkCanal_6.Checked Then
            'Exibe gráfico
            NlineCanal6.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 6"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkGreen
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal6.Visible = False
            'Limpa label do canal
            txtCanal_6.Text = ""
        End If
#End Region

#Region "Exibe série 7"
        If chkCanal_7.Checked Then
            'Exibe gráfico
            NlineCanal7.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 7"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkKhaki
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal7.Visible = False
            'Limpa label do canal
            txtCanal_7.Text = ""
        End If
#End Region

#Region "Exibe série 8"
        If chkCanal_8.Checked Then
            'Exibe gráfico
            NlineCanal8.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 8"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkMagenta
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal8.Visible = False
            'Limpa label do canal
            txtCanal_8.Text = ""
        End If
#End Region

#Region "Exibe série 9"
        If chkCanal_9.Checked Then
            'Exibe gráfico
            NlineCanal9.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 9"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkOrange
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal9.Visible = False
            'Limpa label do canal
            txtCanal_9.Text = ""
        End If
#End Region

#Region "Exibe série 10"
        If chkCanal_10.Checked Then
            'Exibe gráfico
            NlineCanal10.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 10"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkRed
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal10.Visible = False
            'Limpa label do canal
            txtCanal_10.Text = ""
        End If
#End Region

#Region "Exibe série 11"
        If chkCanal_11.Checked Then
            'Exibe gráfico
            NlineCanal11.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 11"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkSalmon
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal11.Visible = False
            'Limpa label do canal
            txtCanal_11.Text = ""
        End If
#End Region

#Region "Exibe série 12"
        If chkCanal_12.Checked Then
            'Exibe gráfico
            NlineCanal12.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 12"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkSeaGreen
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal12.Visible = False
            'Limpa label do canal
            txtCanal_12.Text = ""
        End If
#End Region

#Region "Exibe série 13"
        If chkCanal_13.Checked Then
            'Exibe gráfico
            NlineCanal13.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 13"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkTurquoise
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal13.Visible = False
            'Limpa label do canal
            txtCanal_13.Text = ""
        End If
#End Region

#Region "Exibe série 14"
        If chkCanal_14.Checked Then
            'Exibe gráfico
            NlineCanal14.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 14"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DarkViolet
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal14.Visible = False
            'Limpa label do canal
            txtCanal_14.Text = ""
        End If
#End Region

#Region "Exibe série 15"
        If chkCanal_15.Checked Then
            'Exibe gráfico
            NlineCanal15.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 15"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.DeepPink
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal15.Visible = False
            'Limpa label do canal
            txtCanal_15.Text = ""
        End If
#End Region

#Region "Exibe série 16"
        If chkCanal_16.Checked Then
            'Exibe gráfico
            NlineCanal16.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            legendItem1.Text = "Canal 16"
            legendItem1.TextStyle.FontStyle = (New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular))
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            legendItem1.MarkLineStyle.Color = Drawing.Color.LightBlue
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineCanal16.Visible = False
            'Limpa label do canal
            txtCanal_16.Text = ""
        End If
#End Region

#Region "Exibe Temp_Amb"
        ' Ambient temperature follows the same show/hide rule, and when checked it is always the
        ' last legend entry.
        If chkTempAmb.Checked Then
            'Exibe gráfico
            NlineTempAmb.Visible = True
            'Exibe legenda
            Dim legendItem1 As New NLegendItemCellData
            ' No TextStyle is set for this entry, so its text keeps the default style rather than
            ' the 9-point Arial used by the channel entries.
            legendItem1.Text = "Temp Amb"
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            ' Magenta differs from all sixteen channel colours, so this swatch can be told apart
            ' from the channel swatches.
            legendItem1.MarkLineStyle.Color = Drawing.Color.Magenta
            legend.Data.Items.Add(legendItem1)
        Else
            'Esconde gráfico
            NlineTempAmb.Visible = False
            'Limpa label do canal
            txtTempAmb.Text = ""
        End If
#End Region

        ' Forces a redraw so the new visibility and legend appear at once.
        chartControl.Refresh()

    End Sub

    ''' <summary>
    ''' Faz o controle do tamanho da escala do gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Until the chart object exists there is no axis to page, so the call does nothing.
        If m_Chart Is Nothing Then
            Return
        End If

        ' The two Catch blocks swallow any exception raised from here on. That includes an empty
        ' table, where the last-row index becomes -1, and a call with no table, where pDT_Inicial
        ' is Nothing. In both cases the failure comes before anything is changed, so the axis,
        ' labels and pickers keep their old values.
        Try
            Dim intdataMaior As DateTime
            Dim intdatamenor As DateTime
            Dim difData As TimeSpan

            ' The rows are taken as ordered by Date_Time: the last row is treated as the newest
            ' sample and the first as the oldest. The window always ends at the last row's time.
            intdataMaior = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            intdatamenor = pDT_Inicial.Rows(0)("Date_Time")
            difData = intdataMaior - intdatamenor

            Dim paging As NDateTimeAxisPagingView
            Dim tsTempAmb As TimeSpan
            Dim dtInicial As Date

#Region "Configura escala por minuto"
            ' If neither the minutes option nor the hours option is checked, the day setting is
            ' used, so days is also the fallback when no option is selected.
            If optMinutos.Checked = True Then
                tsTempAmb = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                ' The paging view starts tsTempAmb before the newest sample and spans the same
                ' length, so it ends exactly at the newest sample. Example: with the newest sample
                ' at 14:45:00 and 30 minutes selected, the view runs from 14:15:00 to 14:45:00.
                paging = New NDateTimeAxisPagingView(intdataMaior - tsTempAmb, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
#End Region

#Region "Configura escala por hora"
            ElseIf optHoras.Checked = True Then
                tsTempAmb = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                ' Hours work the same way: with 2 hours selected and the newest sample at
                ' 08:00:00, the view starts at 06:00:00 and spans 2 hours.
                paging = New NDateTimeAxisPagingView(intdataMaior - tsTempAmb, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
#End Region

#Region "Configura escala por dia"
            Else
                ' The five-argument TimeSpan constructor takes days, hours, minutes, seconds and
                ' milliseconds, so only whole days are set here. For example, 3 days gives a
                ' 72-hour window ending at the newest sample.
                tsTempAmb = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                paging = New NDateTimeAxisPagingView(intdataMaior - tsTempAmb, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If
#End Region

            ' The view is enabled and then attached to the primary X axis, replacing any paging
            ' view from an earlier call. Each call therefore moves the window to end at the newest
            ' sample currently in the table.
            paging.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = paging

            ' add pan tool
            AddAxisScrollToolOnce(chartControl)

            ' fblnControlChart is True only while the labels and date pickers below are written
            ' from code, and it is cleared right after. Any handler that reads it during these
            ' assignments can tell that the changes come from this routine.
            fblnControlChart = True

            'Label indica valor inicial do gráfico
            lblTimeInicial.Text = Format((intdataMaior - tsTempAmb), "HH:mm:ss")
            ' The start time picker and start date picker both receive the same full DateTime. The
            ' labels use the 24-hour HH:mm:ss format, so in the 30-minute example the start label
            ' reads 14:15:00 and the end label reads 14:45:00.
            dtpTimeInicial.Value = intdataMaior - tsTempAmb
            dtpDataInicial.Value = intdataMaior - tsTempAmb
            ' dtInicial keeps the window start, so the duration passed to FunStrDuracao is the
            ' newest time minus the start. That equals the chosen span, for example a 30-minute
            ' TimeSpan.
            dtInicial = (intdataMaior - tsTempAmb)

            'Label indica valor final do gráfico
            lblTimeFinal.Text = Format(intdataMaior, "HH:mm:ss")
            dtpTimeFinal.Value = intdataMaior
            dtpDataFinal.Value = intdataMaior

            ' Any new write to these controls from code belongs between setting this flag and
            ' clearing it.
            fblnControlChart = False


            'Label indica o valor dos controles
            MaskedTextBox1.Text = FunStrDuracao(intdataMaior - dtInicial)

            ' Redraw so the new axis window is shown immediately.
            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
        Catch ex As System.Exception
        End Try
    End Sub

End Class
