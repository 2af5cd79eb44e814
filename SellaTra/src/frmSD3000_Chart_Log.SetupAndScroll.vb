' Sets up a Nevron chart that plots logged process channels against up to seven vertical axes, and
' keeps the form's date pickers, readouts and text boxes in step with the X axis scroll bar.
' Initialize must run before any scrolling: it fills m_Chart, the seven axis fields, the line
' series and the axis field, then hooks the scroll bar's ValueChanged and Reset events and the
' print handler. On a scroll, ScrollBar_ValueChanged redraws the series through ShowSeriesChart,
' copies the visible window into the pickers through UpdatePreviewChart, and, in one interactivity
' mode, reads the matching log row from a DAO database into the channel text boxes. A reset
' reloads the history through SubHistoricoSD3000Chart. fblnCameFromScroll is True only while a
' scroll is being handled.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Dom

Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    ' Componentes do Chart Carrega
    'Axis 1
    'Axis 2
    'Axis 3
    'Axis 4
    'Axis 5
    'Axis 6
    'Axis 7

    ' line com marcador

    'Cursores

    'Declare the PrintDocument object.

    Sub Initialize()
        ' The render device is set first, before any fill or text styles are assigned to the
        ' control.
        chartControl.Settings.RenderDevice = RenderDevice.GDIPlus

        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
            Color.White, Color.FromArgb(234, 234, 244))

        ' define header text
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        ' position the header near the top right corner of the chart
        header.ContentAlignment = ContentAlignment.BottomRight
        ' Both coordinates are ParentPercentage lengths, so the header stays 2% of the control's
        ' width and height from the edge when the form is resized.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        'Get the display chart, which is added by default in the Charts collection of the chart control
        m_Chart = chartControl.Charts(0)

        ' With Stretch, the plot area takes the shape of its bounds instead of a fixed aspect
        ' ratio; the 15% top offset keeps it below the header.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Get a reference to the default created red axis
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)

        ' Get a reference to the default created green axis
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' Only the red primary Y axis starts visible; the green axis and the five custom axes
        ' below are all created hidden.
        m_GreenAxis.Visible = False

        ' Add a custom blue axis
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        ' Add a custom violet axis
        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        ' Add a custom brown axis
        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        ' Add a custom orange axis
        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        ' Add a custom turquoise axis
        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False

        '
        ' Create some line series
        '
        'Canal XS
        NlineCanalXS = CreateLineSeries(Color.Red, Color.DarkRed)
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' The name is looked up in the string table at 584 plus the language index, so it follows
        ' gintLanguage, while the fixed names given to most other series do not.
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)
        ' "#0.##" prints at least one integer digit and at most two decimals without trailing
        ' zeros, e.g. 3.14159 gives "3.14", 0.5 gives "0.5" and 7 gives "7".
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'Brix Mel
        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalXSLin.Name = "Brix Mel"

        'BlueAxis
        NlineRSLin = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineRSLin.Name = "Brix Massa"

        'VioletAxis
        NlineMETA = CreateLineSeries(Color.Violet, Color.DarkViolet)
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, False)
        NlineMETA.Name = "Pol"

        'BrownAxis
        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, False)
        NlineCanalCorrente.Name = "Pureza"

        'OrangeAxis
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, False)
        ' Like the XS series, this name comes from the string table (entry 456 plus the language
        ' index).
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        'TurquoiseAxis
        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.DarkTurquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, False)
        NlineTAMB.Name = "Temp Amb"


        'Apply a different scale configurator to the red axis of the chart
        Dim scaleConfigurator2 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' Each of the seven axes gets its own linear configurator; ruler, ticks and labels repeat
        ' the colour of the series on that axis, so an axis can be matched to its line by colour.
        m_RedAxis.ScaleConfigurator = scaleConfigurator2

        ' Apply custom properties for the ruler
        scaleConfigurator2.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator2.RulerStyle.BorderStyle.Color = Color.Red

        ' Apply custom properties for the major ticks
        scaleConfigurator2.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator2.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Major grid lines are drawn on the back and left chart walls for this axis.
        scaleConfigurator2.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        ' Apply custom label style
        scaleConfigurator2.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        ' Axis labels use the same "#0.##" format as the XS series values, so tick values and data
        ' labels round alike.
        scaleConfigurator2.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator3 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scaleConfigurator3

        scaleConfigurator3.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator3.RulerStyle.BorderStyle.Color = Color.Green

        ' Apply custom properties for the major ticks
        scaleConfigurator3.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator3.OuterMajorTickStyle.LineStyle.Color = Color.Green

        ' Apply custom label style
        scaleConfigurator3.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        scaleConfigurator3.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        scaleConfigurator3.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator4 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = scaleConfigurator4

        ' Apply custom properties for the ruler
        scaleConfigurator4.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator4.RulerStyle.BorderStyle.Color = Color.Blue

        ' Apply custom properties for the major ticks
        scaleConfigurator4.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator4.OuterMajorTickStyle.LineStyle.Color = Color.Blue

        ' Apply custom label style
        scaleConfigurator4.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        scaleConfigurator4.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        scaleConfigurator4.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator5 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = scaleConfigurator5

        ' Apply custom properties for the ruler
        scaleConfigurator5.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator5.RulerStyle.BorderStyle.Color = Color.Violet

        ' Apply custom properties for the major ticks
        scaleConfigurator5.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        scaleConfigurator5.OuterMajorTickStyle.LineStyle.Color = Color.Violet

        ' Apply custom label style
        scaleConfigurator5.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)

        scaleConfigurator5.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        scaleConfigurator5.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator6 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = scaleConfigurator6

        ' Apply custom properties for the ruler
        scaleConfigurator6.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator6.RulerStyle.BorderStyle.Color = Color.Brown

        ' Apply custom properties for the major ticks
        scaleConfigurator6.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator6.OuterMajorTickStyle.LineStyle.Color = Color.Brown

        ' Apply custom label style
        scaleConfigurator6.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        scaleConfigurator6.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        scaleConfigurator6.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator7 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = scaleConfigurator7

        ' Apply custom properties for the ruler
        scaleConfigurator7.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator7.RulerStyle.BorderStyle.Color = Color.Orange

        ' Apply custom properties for the major ticks
        scaleConfigurator7.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        scaleConfigurator7.OuterMajorTickStyle.LineStyle.Color = Color.Orange

        ' Apply custom label style
        scaleConfigurator7.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)

        scaleConfigurator7.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        scaleConfigurator7.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim scaleConfigurator8 As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = scaleConfigurator8

        ' Apply custom properties for the ruler
        scaleConfigurator8.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator8.RulerStyle.BorderStyle.Color = Color.Turquoise

        ' Apply custom properties for the major ticks
        scaleConfigurator8.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator8.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise

        ' Apply custom label style
        scaleConfigurator8.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)

        ' Unlike the other six configurators, the turquoise one sets no
        ' MajorGridStyle.ShowAtWalls, so it keeps the configurator's default grid walls.
        scaleConfigurator8.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Cursores
        UpdateAxisAnchors()

        ' Redraws once after all axes, series and scales exist, before the scroll and print
        ' handlers are attached.
        chartControl.Refresh()

        'Bloco Estado do Scroll.
        ' Get a reference to the primary X axis of the chart
        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        ' Add ValueChanged and Reset event handlers to track ScrollBar events
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        ' ValueChanged and Reset both read the axis field, so it has to be assigned above before
        ' either event can be raised.
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' One PrintDocument is created for the form's lifetime; its pages are drawn by
        ' OnPrintPage.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument

        'Add handler named "OnPrintPage()" for the PrintPage event.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    'Bloco Estado do Scroll
    'Action when the scrollBar is changed
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)

        ' UseWaitCursor applies to every open form of the application while the history is
        ' reloaded.
        Application.UseWaitCursor = True
        SubHistoricoSD3000Chart()
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Runs on every X scroll bar move: redraws the series, refreshes the preview range and cursor
    ''' readouts and, in interactivity mode 3, shows the logged channel values at the scroll
    ''' position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim intequi As Integer
        Dim strnameeq As String
        Dim m_DBD As DAO.Database = Nothing
        Dim rset As DAO.Recordset = Nothing

        Try


            ' Both values are reset before the call; strnameeq is used below as the prefix of the
            ' log table name.
            intequi = 0
            strnameeq = ""

            Mod_Comm.Sub_GetIDandNomeEqui(intequi, strnameeq)


            ' Raised before ShowSeriesChart and UpdatePreviewChart run, and cleared again at the
            ' end of the Try and in the Catch.
            fblnCameFromScroll = True
            ShowSeriesChart()

            UpdatePreviewChart()

            Dim struct As DateTime

            ' The scroll bar value is an OLE Automation date, a count of days as a Double, so its
            ' fractional part is the time of day (.5 is noon).
            struct = DateTime.FromOADate(axis.ScrollBar.Value)


            ' The database is opened and queried only when the interactivity combo is on index 3;
            ' in every other mode just the series, preview range and cursor readouts are updated.
            If InteractivityToolComboBox.SelectedIndex = 3 Then

            m_DBD = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' date_Time_Text is compared as text with struct.ToString, which uses the current
            ' culture's format, so a row matches only when it was stored in that same text form.
            Dim strSql As String = "SELECT * FROM " & strnameeq & "_Log WHERE Sequencia = " & gstrFilePathLOG & " AND date_Time_Text = '" & struct.ToString & "';"

            ' Fields of the first matching row are read; the recordset is not moved further.
            rset = m_DBD.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' EOF is False only when the query returned at least one row; with no match, every
                ' text box, including txtAxisX, keeps its previous value.
                If rset.EOF = False Then

                    ' Each channel shows its value only while its check box is checked; an
                    ' unchecked channel has its box cleared rather than left stale.
                    If chkCanalXS.Checked = True Then
                        Me.txtCanalXS.Text = rset.Fields("XS").Value
                    Else
                        Me.txtCanalXS.Text = String.Empty
                    End If

                    If chkCanalRS.Checked = True Then
                        Me.txtCanalRS.Text = rset.Fields("RS").Value
                    Else
                        Me.txtCanalRS.Text = String.Empty
                    End If

                    If chkBrixMel.Checked = True Then
                        Me.txtBrixMel.Text = rset.Fields("BrixMel").Value
                    Else
                        Me.txtBrixMel.Text = String.Empty
                    End If

                    If chkBrixMassa.Checked = True Then
                        Me.txtBrixMassa.Text = rset.Fields("BrixMassa").Value
                    Else
                        Me.txtBrixMassa.Text = String.Empty
                    End If

                    If chkPol.Checked = True Then
                        Me.txtPol.Text = rset.Fields("Pol").Value
                    Else
                        Me.txtPol.Text = String.Empty
                    End If


                    If chkPureza.Checked = True Then
                        Me.txtPureza.Text = rset.Fields("Pureza").Value
                    Else
                        Me.txtPureza.Text = String.Empty
                    End If

                    If chkTAMB.Checked = True Then
                        ' The ambient temperature box is filled from the TempInterna column.
                        Me.txtTAMB.Text = rset.Fields("TempInterna").Value
                    Else
                        Me.txtTAMB.Text = String.Empty
                    End If
                    Me.txtAxisX.Text = struct.ToString
                End If

                ' Recordset and database are closed only inside this branch because they are
                ' opened only here; on an exception the Catch closes them instead.
                rset.Close()
                m_DBD.Close()
                m_DBD = Nothing

            End If

            ' Cursor readouts are refreshed on every scroll: the X cursor value is shown as a
            ' date, the Y value rounded to three decimals, e.g. 12.34567 gives "12.346".
            Me.XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
            Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
            fblnCameFromScroll = False

        Catch ex As Exception
            ' The exception is swallowed; the handler clears the flag and releases whatever DAO
            ' objects were opened, so the next scroll starts clean.
            fblnCameFromScroll = False
            Sub_FechaRecordset(rset)
            If m_DBD IsNot Nothing Then m_DBD.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Copies the visible X window of the paging view into the start and end pickers, the duration
    ''' box and the unit option buttons.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        ' If the X paging view is not an NDateTimeAxisPagingView, view is Nothing, the first
        ' access to view.Begin throws, and the empty Catch leaves every control unchanged.
        Try

            ' get the primary X NDateTimeAxisPagingView of the chart
            Dim view As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            ' update the preview chart interval
            Dim begin As DateTime = view.Begin
            ' The same DateTime goes to both the date picker and the time picker, so each shows
            ' its own part of the window start.
            dtpDataInicial.Value = view.Begin
            dtpTimeInicial.Value = view.Begin

            Dim duration As TimeSpan
            ' The paging length is taken as ticks, so the window end is begin plus the length,
            ' e.g. a begin of 08:00 and a length of two hours give 10:00.
            duration = New TimeSpan(view.Length.Ticks)

            dtpDataFinal.Value = view.Begin + duration
            dtpTimeFinal.Value = view.Begin + duration

            ' Whole days of the span are counted into the hours, so a window of 1 day 2 h shows
            ' as 26:00:00.
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)

            ' The labels show only the time of day; the date part stays in the date pickers.
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The span is recomputed from the pickers just set, so it equals the paging length.
            Dim valor As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' Only the largest non-zero unit is chosen and lower units are dropped, e.g. 1 day 5 h
            ' selects optDias with 1, while 45 minutes selects optMinutos with 45; a span under
            ' one minute changes no option.
            If Math.Abs(valor.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = valor.Days
            ElseIf Math.Abs(valor.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = valor.Hours
            ElseIf Math.Abs(valor.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = valor.Minutes
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
