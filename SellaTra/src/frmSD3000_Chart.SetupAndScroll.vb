' Sets up a Nevron trend chart with seven coloured line series and their vertical axes, translates
' the form's captions, and reacts to the chart's horizontal scroll bar. Initialize builds the
' chart, series and axes, and hooks the ValueChanged and Reset events of the primary X axis scroll
' bar to the two handlers below. It also prepares a PrintDocument. Each scroll redraws the series
' and preview through shared form routines while fblnCameFromScroll is raised. In interactivity
' mode 3 it also reads, from a DAO database, the historical row for the scrolled-to second and
' fills the per-channel text boxes.
Option Explicit On

Imports DAO
Imports DevExpress.XtraEditors

Imports Nevron.Chart
Imports Nevron.Chart.Styles
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.WinForm.HitTesting
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reapplies every caption on the form from the string table. Each index is a fixed base plus
    ''' gintLanguage, so one base number serves all languages. Any exception ends the method at that
    ''' control, and the controls after it keep their previous text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmSD3000_Chart()
        Try

            optMinutos.Text = GetStrings(572 + gintLanguage) ' "Minutos"
            optHoras.Text = GetStrings(573 + gintLanguage)  '"Horas"
            optDias.Text = GetStrings(574 + gintLanguage)   ' "Dias"
            lblEixoX.Text = GetStrings(575 + gintLanguage)  '"Eixo X :"
            lblEixoY.Text = GetStrings(576 + gintLanguage)  '"Eixo Y :"
            cmdSaveChart.Text = GetStrings(577 + gintLanguage)  '"Guardar"
            cmdImprimir.Text = GetStrings(578 + gintLanguage)   ' "Imprimir"
            lblDuracao.Text = GetStrings(579 + gintLanguage) '"Duração :"
            cmdIniciar.Text = GetStrings(580 + gintLanguage)    '"Iniciar"
            cmdParar.Text = GetStrings(581 + gintLanguage)  '"Parar"
            cmdHistorico.Text = GetStrings(582 + gintLanguage)  '"Historico"
            gbPenas.Text = GetStrings(583 + gintLanguage)   '"Canais"
            chkCanalXS.Text = GetStrings(584 + gintLanguage)   '"XS"
            chkCanalRS.Text = GetStrings(585 + gintLanguage)   '"RS"
            chkCanalXSLin.Text = GetStrings(586 + gintLanguage)   '"XS Lin"
            chkRSLin.Text = GetStrings(587 + gintLanguage)   '"RS Lin"
            chkMeta.Text = GetStrings(588 + gintLanguage)   '"META"
            chkCanalCorrente.Text = GetStrings(589 + gintLanguage)   '"Canal Corrente"
            chkTAMB.Text = GetStrings(591 + gintLanguage)   '"TAMB"

            lblEixoXPen.Text = GetStrings(592 + gintLanguage)  '"Eixo X  :"
            gbTools.Text = GetStrings(593 + gintLanguage)   '"Histórico"
            chkShowScale.Text = GetStrings(594 + gintLanguage)   '"Escala"
            ResetAxesButton.Text = GetStrings(595 + gintLanguage)   '"Reset"
            lblInteratividade.Text = GetStrings(596 + gintLanguage)   '"Modo Histórico :"

            lblSelecPen.Text = GetStrings(597 + gintLanguage)  '"Seleccionar Canais :"
            lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)  '"Modo de Alteração :"
            lblModoEixoVert.Text = GetStrings(599 + gintLanguage)  '"Modo de Alteração :"
            gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)  '"Sincronização"

            ' These three captions use bases from a later block of the string table and have no
            ' inline text hint.
            lbTempIntervalo.Text = GetStrings(635 + gintLanguage)

            lbTempInj.Text = GetStrings(636 + gintLanguage)

            lbTempDesc.Text = GetStrings(646 + gintLanguage)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds the chart once: styling, the header, the eight Y axes (two standard and five custom,
    ''' plus the standard X axis used for scrolling), the seven series, and the event wiring.
    ''' Calling it again would add five more custom axes and a second set of scroll and print
    ''' handlers.
    ''' </summary>
    Public Sub Initialize()
        ' Set the render device to GDI+
        ChartControl.Settings.RenderDevice = RenderDevice.Gdi
        ' Set default background fill style to a nice gradient
        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
                GradientVariant.Variant2, _
                Color.White, _
                Color.FromArgb(234, 234, 244))
        ' Add a header label
        With ChartControl.Labels.AddHeader("Trend")
            ' With XML text format, the header text is parsed as formatted markup rather than
            ' shown literally.
            .TextStyle.TextFormat = TextFormat.XML
            .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
            .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
            .TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
            .TextStyle.ShadowStyle.Type = ShadowType.Solid
            .TextStyle.ShadowStyle.Color = Color.White
            ' Make it anchored (docked) in the bottom right corner
            .ContentAlignment = ContentAlignment.BottomRight
            ' Keep at a distance of 2% the chart region's width and height 
            .Location = New NPointL( _
                New NLength(2, NRelativeUnit.ParentPercentage), _
                New NLength(2, NRelativeUnit.ParentPercentage))
        End With
        ' Set up the main chart and place it at 5% / 15% of the chart region's dimensions
        m_Chart = ChartControl.Charts(0)
        ' Stretch makes the plot fill the area given by its location instead of keeping a fixed
        ' aspect ratio.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL( _
            New NLength(5, NRelativeUnit.ParentPercentage), _
            New NLength(15, NRelativeUnit.ParentPercentage))
        ' Set up the axes 
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Only the red primary Y axis starts visible. The green secondary axis and the five custom
        ' axes below are created hidden.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False

        ' All five custom axes share the FrontLeft dock zone. Their positions within that zone are
        ' set later by UpdateAxisAnchors.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False
        ' Set up series
        ' 
        'create a series to display the measurements from the first sensor
        NlineCanalXS = CreateLineSeries(Color.Red, Color.Red)
        ' Every series is switched off on both standard Y axes here. The code below only sets the
        ' custom axis binding to False, for the series that have one.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)
        ' The "#0.##" format keeps at most two decimals and drops trailing zeros. For example,
        ' 3.14159 shows as "3.14", 5 shows as "5" and 0.5 shows as "0.5".
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        'create a series to display the measurements from the second sensor
        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.Green)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Unlike the series around it, this name is a literal, so it does not change with
        ' gintLanguage.
        NlineCanalXSLin.Name = "Brix XS"

        'create a series to display the measurements from the third sensor
        NlineRSLin = CreateLineSeries(Color.Blue, Color.Blue)
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' The third series is tied to the blue custom axis by id, and that binding is also set to
        ' False here.
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineRSLin.Name = "Brix RS"





        'create a series to display the measurements from the fourth sensor
        NlineMETA = CreateLineSeries(Color.DimGray, Color.DimGray)
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, False)
        NlineMETA.Name = GetStrings(588 + gintLanguage)

        'create a series to display the measurements from the fifth sensor
        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, False)
        ' The series name comes from string index 238 plus the language offset, not from the 589
        ' base used by the matching checkbox caption.
        NlineCanalCorrente.Name = GetStrings(238 + gintLanguage)

        'create a series to display the measurements from the sixth sensor
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.Orange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, False)
        ' Named from string index 456 plus the language offset, while the matching checkbox uses
        ' the 585 base.
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        'create a series to display the measurements from the seventh sensor
        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.Turquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, False)
        NlineTAMB.Name = "Temp Amb"

        'format the sensor 1 axis
        Dim primaryYScaleConfigurator As New NLinearScaleConfigurator()
        ' Each Y axis gets its own linear scale configurator. The ruler, tick marks and labels are
        ' coloured to match the series of the same colour, so a reader can tell which scale
        ' belongs to which line.
        m_RedAxis.ScaleConfigurator = primaryYScaleConfigurator

        'the axis ruler 
        primaryYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Red)
        primaryYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red

        'he axis tick marks style
        primaryYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        primaryYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red

        ' Major grid lines for this scale are drawn on the left and back chart walls.
        primaryYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}

        'te axis labels style
        With primaryYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Red)
        End With
        ' Axis labels use the same "#0.##" format as the series labels, so a tick at 12.5 reads
        ' "12.5" on both.
        primaryYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        'format the sensor 2 axis
        Dim secondaryYScaleConfigurator As New NLinearScaleConfigurator()
        ' Styling applies to the green axis even though that axis starts hidden. The styles take
        ' effect once something makes the axis visible.
        m_GreenAxis.ScaleConfigurator = secondaryYScaleConfigurator
        '
        'the axis ruler 
        secondaryYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Green)
        secondaryYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        '
        'the axis tick marks style
        secondaryYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        secondaryYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        '
        'the axis labels style
        With secondaryYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Green)
        End With

        secondaryYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        secondaryYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        Dim thirdYScaleConfigurator As New NLinearScaleConfigurator()
        ' The blue, dim gray, brown, orange and turquoise blocks repeat the red pattern for each
        ' hidden custom axis.
        m_BlueAxis.ScaleConfigurator = thirdYScaleConfigurator
        '
        'the axis ruler 
        thirdYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Blue)
        thirdYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        '
        'the axis tick marks style
        thirdYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        thirdYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        '
        'the axis labels style
        With thirdYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Blue)
        End With

        thirdYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        thirdYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        Dim fourthYScaleConfigurator As New NLinearScaleConfigurator()
        ' The dim gray axis is stored in m_VioletAxis, and NlineMETA uses the same colour.
        m_VioletAxis.ScaleConfigurator = fourthYScaleConfigurator
        '
        'the axis ruler 
        fourthYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.DimGray)
        fourthYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DimGray
        '
        'the axis tick marks style
        fourthYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DimGray
        fourthYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DimGray
        '
        'the axis labels style
        With fourthYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.DimGray)
        End With
        fourthYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        fourthYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        Dim fifthYScaleConfigurator As New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = fifthYScaleConfigurator
        '
        'the axis ruler 
        fifthYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Brown)
        fifthYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        '
        'the axis tick marks style

        fifthYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        fifthYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        '
        'the axis labels style
        With fifthYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Brown)
        End With
        fifthYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        fifthYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        Dim sixthYScaleConfigurator As New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = sixthYScaleConfigurator
        '
        'the axis ruler 
        sixthYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Orange)
        sixthYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange
        '
        'the axis tick marks style


        sixthYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        sixthYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        '
        'the axis labels style
        With sixthYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Orange)
        End With
        sixthYScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        sixthYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        '
        Dim seventhYScaleConfigurator As New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = seventhYScaleConfigurator
        '
        'the axis ruler 
        seventhYScaleConfigurator.RulerStyle.FillStyle = _
            New NColorFillStyle(Color.Turquoise)
        seventhYScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        '
        'the axis tick marks style
        seventhYScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        seventhYScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        '
        'the axis labels style
        With seventhYScaleConfigurator.LabelStyle.TextStyle
            .FillStyle = New NColorFillStyle(Color.Turquoise)
        End With
        ' Unlike the other six configurators, this one gets no major grid wall setting.
        seventhYScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Update the axis anchors of the custom axes
        UpdateAxisAnchors()

        ' Redraw the chart
        ChartControl.Refresh()

        ' Hook up to the scroll bar events  
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' The X axis is kept in the field axis, because ScrollBar_ValueChanged later reads
        ' axis.ScrollBar.Value from it.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' The print document is created once here. Its PrintPage event goes to OnPrintPage.
        m_PrintDocument = New PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub
 
    ''' <summary>
    ''' Shows the wait cursor across the whole application while SubHistoricoSD3000Chart reloads the
    ''' history chart, then restores the normal cursor.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Application.UseWaitCursor = True
        SubHistoricoSD3000Chart()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Runs on every scroll bar move. It redraws the chart and preview, fills the per-channel value
    ''' boxes when the fourth interactivity mode is selected, and copies both cursor positions into
    ''' the X and Y text boxes.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataBase As Database = Nothing
        Dim recordSet As Recordset = Nothing
        Dim sql As Object
        Try
            Dim intId As Integer = 0
            Dim strNomeEquipamento As String = ""
            ' The two locals are passed in and then used, so the equipment name must be filled by
            ' this call. That name prefixes the "_grafico" table queried below.
            Sub_GetIDandNomeEqui(intId, strNomeEquipamento)

            ' The flag stays True only while ShowSeriesChart and UpdatePreviewChart run. It is
            ' cleared again on both the normal path and the exception path.
            fblnCameFromScroll = True
            ShowSeriesChart()
            UpdatePreviewChart()

            ' Only the fourth entry of the interactivity combo box (index 3) triggers the database
            ' lookup. For the other modes only the cursor text boxes are refreshed.
            If InteractivityToolComboBox.SelectedIndex = 3 Then

                ' The scroll value is an OLE Automation date: whole days plus a day fraction. For
                ' example, a fractional part of 0.75 gives 18:00:00 on that day.
                Dim data As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)
                dataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

                ' The query matches the stored year, month, day, hour, minute and second exactly,
                ' so only a row logged in that very second is found. The history sequence number
                ' narrows the match further.
                sql = "SELECT * FROM " & strNomeEquipamento & _
                    "_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Ano = " & data.Year & " AND MES = " & data.Month & _
                    " AND DIA = " & data.Day & _
                    " AND HORA = " & data.Hour & " And Minuto = " & data.Minute & _
                    " And Segundo = " & data.Second & ";"
                recordSet = dataBase.OpenRecordset(sql, RecordsetTypeEnum.dbOpenDynaset)
                ' Only the first matching row is read. When nothing matches, the value boxes and
                ' txtAxisX keep whatever they showed before.
                If Not recordSet.EOF Then

                    ' Each channel follows the same rule: a checked box copies its field into the
                    ' text box, and an unchecked box clears it. This keeps hidden channels from
                    ' showing stale readings.
                    If chkCanalXS.Checked = True Then
                        txtCanalXS.Text = recordSet.Fields("CXSV").Value
                    Else
                        txtCanalXS.Text = String.Empty
                    End If

                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = recordSet.Fields("CRSV").Value
                    Else
                        txtCanalRS.Text = String.Empty
                    End If

                    If chkCanalXSLin.Checked = True Then
                        txtXSLin.Text = recordSet.Fields("CXSL").Value
                    Else
                        txtXSLin.Text = String.Empty
                    End If

                    If chkRSLin.Checked = True Then
                        txtRSLin.Text = recordSet.Fields("CRSL").Value
                    Else
                        txtRSLin.Text = String.Empty
                    End If

                    If chkMeta.Checked = True Then
                        txtMeta.Text = recordSet.Fields("CM").Value
                    Else
                        txtMeta.Text = String.Empty
                    End If

                    If chkCanalCorrente.Checked = True Then
                        txtCanalCorrente.Text = recordSet.Fields("CCOR").Value
                    Else
                        txtCanalCorrente.Text = String.Empty
                    End If

                    If chkTAMB.Checked = True Then
                        ' Ambient temperature is read from the TEMPI column.
                        txtTAMB.Text = recordSet.Fields("TEMPI").Value
                    Else
                        txtTAMB.Text = String.Empty
                    End If

                    txtAxisX.Text = data.ToString

                End If
                'Fecha o objecto recor set
                recordSet.Close()
                ' Setting the objects to Nothing right after closing them means the Catch block
                ' below will not try to close them a second time.
                recordSet = Nothing
                'Fecha o objecto conexao
                dataBase.Close()
                dataBase = Nothing

            End If

            ' The horizontal cursor value uses the same OLE Automation date encoding as the scroll
            ' bar, so it is converted back to a date for display.
            XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))

            ' The vertical cursor reading is rounded to three decimals. For example, 12.34567 is
            ' shown as 12.346.
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False
        Catch ex As Exception
            Dim StrError As String = 0
            ' On an error, the flag is cleared, and whichever DAO objects were opened are closed
            ' so the database is released.
            fblnCameFromScroll = False
            If recordSet IsNot Nothing Then recordSet.Close()
            If dataBase IsNot Nothing Then dataBase.Close()
        End Try

    End Sub

End Class
