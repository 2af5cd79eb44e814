' Keeps the chart form's display in step with its controls. One routine shows or hides sixteen
' channel series and an ambient-temperature series according to their checkboxes, and rebuilds the
' legend so it lists only the shown ones. The other routine sets the X axis to a paging window
' that ends at the last sample of a data table. The window length comes from whichever of the
' minutes, hours or days options is checked, and the same start and end times are written into the
' form's labels, date-time pickers and duration box. Both routines end by refreshing chartControl
' so the changes are redrawn.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks the channel checkboxes in a fixed order, then the ambient-temperature box. Each
    ''' checked box makes its series visible and appends a matching legend entry. Each unchecked box
    ''' hides its series and blanks its text box. Because the legend is emptied first, every call
    ''' rebuilds it from the current checkbox state, so repeated calls never duplicate entries.
    ''' </summary>
    Private Sub ShowSeriesChart()
        ' Uses the first legend of the chart control, so the control must already have at least
        ' one legend when this runs.
        Dim legend As NLegend = chartControl.Legends(0)
        legend.Visible = True
        ' In manual mode the legend does not build entries from the series on its own, so the
        ' items added below are the only ones it shows.
        legend.Mode = LegendMode.Manual
        legend.Data.Items.Clear()

        ' Every channel block follows this pattern. For example, if only channels 1 and 3 are
        ' checked, the legend ends with exactly two entries, "Canal 1" then "Canal 3", and
        ' txtCanal_2 and the other unchecked boxes are emptied.
        If chkCanal_1.Checked Then
            NlineCanal1.Visible = True
            Dim legendItem1 As New NLegendItemCellData()
            legendItem1.Text = "Canal 1"
            ' Each channel entry gets a 9-point regular Arial label.
            legendItem1.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            ' A line mark, 3 pixels wide, makes the legend swatch look like a plotted line rather
            ' than a box.
            legendItem1.MarkShape = LegendMarkShape.Line
            legendItem1.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            ' The legend swatch colour is set only here, independently of the series object, and
            ' each channel uses its own named colour.
            legendItem1.MarkLineStyle.Color = Drawing.Color.Brown
            legend.Data.Items.Add(legendItem1)
        Else
            NlineCanal1.Visible = False
            txtCanal_1.Text = ""
        End If
        If chkCanal_2.Checked Then
            NlineCanal2.Visible = True
            Dim legendItem2 As New NLegendItemCellData()
            legendItem2.Text = "Canal 2"
            legendItem2.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem2.MarkShape = LegendMarkShape.Line
            legendItem2.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem2.MarkLineStyle.Color = Drawing.Color.DarkBlue
            legend.Data.Items.Add(legendItem2)
        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If
        If chkCanal_3.Checked Then
            NlineCanal3.Visible = True
            Dim legendItem3 As New NLegendItemCellData()
            legendItem3.Text = "Canal 3"
            legendItem3.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem3.MarkShape = LegendMarkShape.Line
            legendItem3.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem3.MarkLineStyle.Color = Drawing.Color.DarkCyan
            legend.Data.Items.Add(legendItem3)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If
        If chkCanal_4.Checked Then
            NlineCanal4.Visible = True
            Dim legendItem4 As New NLegendItemCellData()
            legendItem4.Text = "Canal 4"
            legendItem4.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem4.MarkShape = LegendMarkShape.Line
            legendItem4.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem4.MarkLineStyle.Color = Drawing.Color.DarkGoldenrod
            legend.Data.Items.Add(legendItem4)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If
        If chkCanal_5.Checked Then
            NlineCanal5.Visible = True
            Dim legendItem5 As New NLegendItemCellData()
            legendItem5.Text = "Canal 5"
            legendItem5.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem5.MarkShape = LegendMarkShape.Line
            legendItem5.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem5.MarkLineStyle.Color = Drawing.Color.DarkGray
            legend.Data.Items.Add(legendItem5)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If
        If chkCanal_6.Checked Then
            NlineCanal6.Visible = True
            Dim legendItem6 As New NLegendItemCellData()
            legendItem6.Text = "Canal 6"
            legendItem6.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem6.MarkShape = LegendMarkShape.Line
            legendItem6.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem6.MarkLineStyle.Color = Drawing.Color.DarkGreen
            legend.Data.Items.Add(legendItem6)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If
        If chkCanal_7.Checked Then
            NlineCanal7.Visible = True
            Dim legendItem7 As New NLegendItemCellData()
            legendItem7.Text = "Canal 7"
            legendItem7.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem7.MarkShape = LegendMarkShape.Line
            legendItem7.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem7.MarkLineStyle.Color = Drawing.Color.DarkKhaki
            legend.Data.Items.Add(legendItem7)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If
        If chkCanal_8.Checked Then
            NlineCanal8.Visible = True
            Dim legendItem8 As New NLegendItemCellData()
            legendItem8.Text = "Canal 8"
            legendItem8.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem8.MarkShape = LegendMarkShape.Line
            legendItem8.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem8.MarkLineStyle.Color = Drawing.Color.DarkMagenta
            legend.Data.Items.Add(legendItem8)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If
        If chkCanal_9.Checked Then
            NlineCanal9.Visible = True
            Dim legendItem9 As New NLegendItemCellData()
            legendItem9.Text = "Canal 9"
            legendItem9.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem9.MarkShape = LegendMarkShape.Line
            legendItem9.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem9.MarkLineStyle.Color = Drawing.Color.DarkOrange
            legend.Data.Items.Add(legendItem9)
        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If
        If chkCanal_10.Checked Then
            NlineCanal10.Visible = True
            Dim legendItem10 As New NLegendItemCellData()
            legendItem10.Text = "Canal 10"
            legendItem10.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem10.MarkShape = LegendMarkShape.Line
            legendItem10.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem10.MarkLineStyle.Color = Drawing.Color.DarkRed
            legend.Data.Items.Add(legendItem10)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If
        If chkCanal_11.Checked Then
            NlineCanal11.Visible = True
            Dim legendItem11 As New NLegendItemCellData()
            legendItem11.Text = "Canal 11"
            legendItem11.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem11.MarkShape = LegendMarkShape.Line
            legendItem11.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem11.MarkLineStyle.Color = Drawing.Color.DarkSalmon
            legend.Data.Items.Add(legendItem11)
        Else
            NlineCanal11.Visible = False
            txtCanal_11.Text = ""
        End If
        If chkCanal_12.Checked Then
            NlineCanal12.Visible = True
            Dim legendItem12 As New NLegendItemCellData()
            legendItem12.Text = "Canal 12"
            legendItem12.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem12.MarkShape = LegendMarkShape.Line
            legendItem12.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem12.MarkLineStyle.Color = Drawing.Color.DarkSeaGreen
            legend.Data.Items.Add(legendItem12)
        Else
            NlineCanal12.Visible = False
            txtCanal_12.Text = ""
        End If
        If chkCanal_13.Checked Then
            NlineCanal13.Visible = True
            Dim legendItem13 As New NLegendItemCellData()
            legendItem13.Text = "Canal 13"
            legendItem13.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem13.MarkShape = LegendMarkShape.Line
            legendItem13.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem13.MarkLineStyle.Color = Drawing.Color.DarkTurquoise
            legend.Data.Items.Add(legendItem13)
        Else
            NlineCanal13.Visible = False
            txtCanal_13.Text = ""
        End If
        If chkCanal_14.Checked Then
            NlineCanal14.Visible = True
            Dim legendItem14 As New NLegendItemCellData()
            legendItem14.Text = "Canal 14"
            legendItem14.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem14.MarkShape = LegendMarkShape.Line
            legendItem14.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem14.MarkLineStyle.Color = Drawing.Color.DarkViolet
            legend.Data.Items.Add(legendItem14)
        Else
            NlineCanal14.Visible = False
            txtCanal_14.Text = ""
        End If
        If chkCanal_15.Checked Then
            NlineCanal15.Visible = True
            Dim legendItem15 As New NLegendItemCellData()
            legendItem15.Text = "Canal 15"
            legendItem15.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem15.MarkShape = LegendMarkShape.Line
            legendItem15.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem15.MarkLineStyle.Color = Drawing.Color.DeepPink
            legend.Data.Items.Add(legendItem15)
        Else
            NlineCanal15.Visible = False
            txtCanal_15.Text = ""
        End If
        If chkCanal_16.Checked Then
            NlineCanal16.Visible = True
            Dim legendItem16 As New NLegendItemCellData()
            legendItem16.Text = "Canal 16"
            legendItem16.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            legendItem16.MarkShape = LegendMarkShape.Line
            legendItem16.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem16.MarkLineStyle.Color = Drawing.Color.LightBlue
            legend.Data.Items.Add(legendItem16)
        Else
            NlineCanal16.Visible = False
            txtCanal_16.Text = ""
        End If
        ' The ambient-temperature entry sets no font style, so it keeps the legend item's default
        ' text style. It reuses the name legendItem16, which is allowed because each Dim inside an
        ' If block is scoped to that block.
        If chkTempAmb.Checked Then
            NlineTempAmb.Visible = True
            Dim legendItem16 As New NLegendItemCellData()
            legendItem16.Text = "Temp Amb"
            legendItem16.MarkShape = LegendMarkShape.Line
            legendItem16.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItem16.MarkLineStyle.Color = Drawing.Color.Magenta
            legend.Data.Items.Add(legendItem16)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If

        ' Redraws the chart so the visibility and legend changes appear at once.
        chartControl.Refresh()

    End Sub


    ''' <summary>
    ''' Points the primary X axis at a paging view covering the most recent window of the table,
    ''' then mirrors that window's start and end in the form's labels and pickers. The parameter is
    ''' only read, never reassigned, so passing it ByRef changes nothing for the caller. If it is
    ''' Nothing, the first row access throws and the catch below swallows the error.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        Dim pdataFinal As Date
        Dim pdataInicial As Date
        Dim RangeTimeSpan As TimeSpan
        Dim _TimeSpan As TimeSpan

        ' The time labels use a 24-hour hours:minutes:seconds layout.
        Const mstrTimeFormat As String = "HH:mm:ss"

        ' Without a chart there is no axis to page, so the method returns before touching the
        ' table or any control.
        If m_Chart Is Nothing Then
            Exit Sub
        End If

        ' Both catch branches are empty, so any failure stops the update silently. Axis and
        ' control changes made before the failing step stay in place.
        Try
            ' The table's rows must be ordered oldest first, because the last row is taken as the
            ' end of the data. An empty table makes this index -1, which raises
            ' IndexOutOfRangeException and ends the method through the catch.
            pdataFinal = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            pdataInicial = pDT_Inicial.Rows(0).Item("Date_Time")
            RangeTimeSpan = pdataFinal - pdataInicial

            Dim PagingView As NDateTimeAxisPagingView
            ' Minutes are checked first, then hours, and days are the fallback when neither of
            ' those options is checked.
            If optMinutos.Checked Then
                _TimeSpan = New TimeSpan(0, nUDMinutos.Value, 0)
                ' The page ends at the last sample and reaches back one window length. For
                ' example, a last sample at 14:00 with 30 minutes selected gives a page starting
                ' at 13:30 and spanning 30 minutes.
                Dim StartPage As Date = pdataFinal - _TimeSpan
                ' Fix truncates the numeric-up-down's decimal value toward zero before it becomes
                ' the span count in whole minutes.
                PagingView = New NDateTimeAxisPagingView(StartPage, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                _TimeSpan = New TimeSpan(nUDHoras.Value, 0, 0)
                Dim StartPage As Date = pdataFinal - _TimeSpan
                PagingView = New NDateTimeAxisPagingView(StartPage, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                _TimeSpan = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
                Dim StartPage As Date = pdataFinal - _TimeSpan
                ' For days the same start-minus-window rule applies. With 2 days and a last sample
                ' at 14:00, the page starts at 14:00 two days earlier.
                PagingView = New NDateTimeAxisPagingView(StartPage, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If


            ' The view is enabled before it is assigned, so the axis shows only the page range
            ' rather than the whole data range.
            PagingView.Enabled = True

            ' Assigning a new view each call replaces whatever paging view the axis had before.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = PagingView

            ' Lets the user scroll the paged axis through the rest of the data.
            AddAxisScrollToolOnce(chartControl)

            ' fblnControlChart is raised just before the labels and pickers are written and
            ' lowered right after, so it marks the span in which this method sets those controls.
            fblnControlChart = True
            lblTimeInicial.Text = Format(pdataFinal - _TimeSpan, mstrTimeFormat)
            ' Both initial pickers receive the full computed start date-time, and the final
            ' pickers below receive the full last-sample date-time.
            dtpTimeInicial.Value = pdataFinal - _TimeSpan
            dtpDataInicial.Value = pdataFinal - _TimeSpan
            ' This start value always equals pdataFinal minus the window, so the duration passed
            ' below equals the selected window length.
            Dim pdataInicial_Temp As Date = pdataFinal - _TimeSpan

            lblTimeFinal.Text = Format(pdataFinal, mstrTimeFormat)
            dtpTimeFinal.Value = pdataFinal
            dtpDataFinal.Value = pdataFinal
            fblnControlChart = False
            ' Whole days of the window are counted into the hours, so a 2-day window gives
            ' 48:00:00, while 90 minutes gives 01:30:00.
            MaskedTextBox1.Text = FunStrDuracao(pdataFinal - pdataInicial_Temp)
            ' A second refresh draws the chart with the new paging view and scroll tool in place.
            chartControl.Refresh()
        Catch ex As IndexOutOfRangeException
        Catch ex As Exception
        End Try

    End Sub

End Class
