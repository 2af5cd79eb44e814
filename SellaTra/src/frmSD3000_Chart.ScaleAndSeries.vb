' Keeps the chart's time window on the primary X axis and the form's date/time pickers, unit
' option buttons and numeric up-downs in step, in both directions. SubUpdateScalaTempoX,
' SubUpdateScalaTempoXFromDateTimePicker and UpdateAxis each build a new NDateTimeAxisPagingView,
' install it on the axis and then write the resulting range back to the pickers and labels.
' UpdatePreviewChart only reads the axis into the controls. The shared flag fblnControlChart is
' raised by UpdateAxis around its own picker writes, and the picker-driven method does nothing
' while it is set. ShowSeriesChart rebuilds the legend and series visibility from the channel
' check boxes, UpdateAxisAnchors docks the seven value axes, and FunblnUpdateWithZeroWhenStopEnd
' appends an all-zero record to the equipment's trend table.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility

Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the window currently shown on the primary X axis into the start and end pickers, the
    ''' duration box and the time labels, then selects the unit option and count that match it.
    ''' Nothing on the chart is changed.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Dim m_Axis As NDateTimeAxisPagingView
        Dim begin As DateTime
        Dim length As TimeSpan
        Dim difTime As TimeSpan
        Try

            ' IIf evaluates both branches. When the paging view is not a date-time view, m_Axis is
            ' Nothing and the next line throws. The empty Catch then swallows it before any
            ' control is touched.
            m_Axis = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            begin = m_Axis.Begin
            Me.dtpDataInicial.Value = m_Axis.Begin
            Me.dtpTimeInicial.Value = m_Axis.Begin
            ' Length is rebuilt as a TimeSpan from its ticks so it can be added to Begin, which
            ' gives the end of the window.
            length = New TimeSpan(m_Axis.Length.Ticks)
            Me.dtpDataFinal.Value = m_Axis.Begin + length
            Me.dtpTimeFinal.Value = m_Axis.Begin + length
            ' The text shows hours, minutes and seconds, whole days counted into the hours. A span
            ' of 1 day 2 hours shows as 26:00:00.
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            difTime = dtpTimeFinal.Value - dtpTimeInicial.Value
            ' Only the largest non-zero component is kept. For a span of 1 day 5 hours, optDias is
            ' checked and nUDDias gets 1, dropping the 5 hours. A span under one minute changes no
            ' option.
            If Abs(difTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = difTime.Days
            ElseIf Abs(difTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = difTime.Hours
            ElseIf Abs(difTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = difTime.Minutes
            End If
        Catch e As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X window from the unit option and its up-down value. The window is anchored at
    ''' the end picker, so the start picker is recomputed rather than read as a limit.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Dim begin As DateTime
        Dim m_Axis As Nevron.Chart.NDateTimeAxisPagingView
        Dim difTime As TimeSpan
        Dim dataFinal, dataInicial As DateTime

        Dim diferencia, dif As TimeSpan

        Try

            ' The day comes from the date picker and the clock time from the time picker.
            ' Milliseconds are left out, so every difference below is a whole number of seconds.
            dataFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dataInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            dif = dataFinal - dataInicial
            ' An end that is equal to or earlier than the start leaves the chart and controls
            ' unchanged, with no message.
            If dif.TotalSeconds <= 0 Then
                Exit Sub
            End If


            ' The window ends at dataFinal and reaches back the selected count of units. With the
            ' end at 10:00, optHoras checked and nUDHoras at 3, Begin is 07:00 and Length is 3
            ' hours. When no option is checked, the days branch is used.
            If optMinutos.Checked = True Then
                difTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                m_Axis = New NDateTimeAxisPagingView(dataFinal - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                m_Axis.Enabled = True

            ElseIf optHoras.Checked = True Then
                difTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                m_Axis = New NDateTimeAxisPagingView(dataFinal - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                m_Axis.Enabled = True
            Else
                difTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                m_Axis = New NDateTimeAxisPagingView(dataFinal - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                m_Axis.Enabled = True
            End If

            ' The new paging view replaces whatever view the axis had. The reset button on its
            ' scroll bar is shown after each replacement.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = m_Axis
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            begin = m_Axis.Begin


            ' The pickers are rewritten from the installed view so they show the window actually
            ' applied. In the 10:00 example, the start pickers move to 07:00 whatever they held
            ' before.
            Me.dtpDataInicial.Value = m_Axis.Begin
            Me.dtpTimeInicial.Value = m_Axis.Begin
            diferencia = New TimeSpan(m_Axis.Length.Ticks)
            Me.dtpDataFinal.Value = m_Axis.Begin + diferencia
            Me.dtpTimeFinal.Value = m_Axis.Begin + diferencia
            Me.MaskedTextBox1.Text = FunStrDuracao(dtpTimeFinal.Value - dtpTimeInicial.Value)
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            chartControl.Refresh()
        Catch ex As Exception
            ' Any failure is reported with a generic message, including a count large enough to
            ' push Begin before DateTime.MinValue. The axis may already have been replaced by
            ' then.
            MsgBox("Internal error!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X window from the start and end pickers and then syncs the duration text,
    ''' labels, unit option and up-down to that range.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim m_Axis As NDateTimeAxisPagingView
        Dim difTime As TimeSpan
        Dim dataFinal, dataInicial As DateTime

        Dim dif As TimeSpan

        Try
            ' UpdateAxis sets fblnControlChart while it writes the pickers, and fblnCameFromScroll
            ' is checked the same way. While either flag is set, this method changes nothing, so
            ' half-written picker values are never turned into a window.
            If fblnControlChart = True Or fblnCameFromScroll = True Then
                Exit Sub
            End If

            ' Both values are built without milliseconds, so dif is whole seconds. The zero test
            ' below is exact, and any positive dif is at least one second.
            dataFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            dataInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            dif = dataFinal - dataInicial
            ' An end earlier than the start shows the localized message at index 601 plus the
            ' language offset. An equal end and start exits silently.
            If dif.TotalDays < 0 Then
                MsgBox(GetStrings(601 + gintLanguage), vbExclamation)
                Exit Sub
            End If
            If dif.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The view starts at dataInicial and its length is the largest non-zero unit,
            ' truncated. A 2 day 5 hour range gives 2 days, 3 h 45 min gives 3 hours, and 40 s
            ' gives 40 seconds. The window shown can therefore be shorter than the range in the
            ' pickers.
            If dif.Days > 0 Then
                m_Axis = New NDateTimeAxisPagingView(dataInicial, New Nevron.NDateTimeSpan(Fix(dif.Days), NDateTimeUnit.Day))
                m_Axis.Enabled = True
            ElseIf dif.Hours > 0 Then
                m_Axis = New NDateTimeAxisPagingView(dataInicial, New Nevron.NDateTimeSpan(Fix(dif.Hours), NDateTimeUnit.Hour))
                m_Axis.Enabled = True
            ElseIf dif.Minutes > 0 Then
                m_Axis = New NDateTimeAxisPagingView(dataInicial, New Nevron.NDateTimeSpan(Fix(dif.Minutes), NDateTimeUnit.Minute))
                m_Axis.Enabled = True
            Else
                m_Axis = New NDateTimeAxisPagingView(dataInicial, New Nevron.NDateTimeSpan(Fix(dif.Seconds), NDateTimeUnit.Second))
                m_Axis.Enabled = True

            End If

            ' This method goes through chartControl.Charts(0), while SubUpdateScalaTempoX and
            ' UpdateAxis use m_Chart.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = m_Axis
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)

            ' The duration box and labels show the full picker range, not the truncated window
            ' length.
            MaskedTextBox1.Text = FunStrDuracao(dataFinal - dataInicial)
            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            ' The range is positive here, so the same largest-unit rule as UpdatePreviewChart
            ' applies. A range under a minute leaves the option buttons and up-downs as they were.
            difTime = dataFinal - dataInicial
            If Abs(difTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = difTime.Days
            ElseIf Abs(difTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = difTime.Hours
            ElseIf Abs(difTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = difTime.Minutes
            End If
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one record with all channel values at zero and the current time to the equipment's
    ''' "_grafico" table. The counters continue from the last record. Returns True on success and
    ''' the default False after any error.
    ''' </summary>
    Public Function FunblnUpdateWithZeroWhenStopEnd() As Boolean

        Dim pdataBase As DAO.Database
        Dim lngDiscrateValue As Int32 = 0 'Save - [aaaaabbbb]; show - [aaaaa.bbbb]; aaaaa is 1 until 32768; bbbb is 0 until 9999; len 31
        Dim lngTotalCount As Int32 = 0
        Dim lngSequenceCount As Int32 = 0
        Dim lngEquipCode As Int32 = 0
        Dim strQuery As String = ""
        Dim sngValor As Single = 0.0!
        Dim precordSet As DAO.Recordset
        Dim strNameEquip As String

        ' On any error, control jumps to L0, which closes the recordset and database and leaves
        ' the function returning False.
        On Error GoTo L0

        Call Sub_GetIDandNomeEqui(lngEquipCode, strNameEquip)

        ' CountIndexTotal is shared state, so it is reset here and holds the new record's
        ' IndexTotal once the function succeeds.
        gdataTabela.CountIndexTotal = 0

        'Reads Database Table
        pdataBase = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)

        ' Any "]" is removed from the equipment name so it cannot end the bracketed table name
        ' early.
        strQuery = "SELECT * FROM [" & Replace(strNameEquip, "]", "") & "_grafico] ORDER BY IndexTotal ASC;"


        'create the recordset
        precordSet = pdataBase.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The query is sorted by IndexTotal, so MoveLast reaches the record with the highest
        ' IndexTotal, and its counters are continued. An empty table starts all three counters at
        ' 1.
        If precordSet.EOF = False Then
            precordSet.MoveLast()
            gdataTabela.CountIndexTotal = precordSet.Fields("IndexTotal").Value
            lngTotalCount = precordSet.Fields("Index").Value
            lngSequenceCount = precordSet.Fields("Sequencia").Value
            lngTotalCount = lngTotalCount + 1
            gdataTabela.CountIndexTotal = gdataTabela.CountIndexTotal + 1
        Else
            gdataTabela.CountIndexTotal = 1
            lngTotalCount = 1
            lngSequenceCount = 1
        End If

        ' Index runs from 1 to 32767 within a Sequencia. If the last Index was 32767 with
        ' Sequencia 4, the new record gets Index 1 and Sequencia 5, while IndexTotal keeps
        ' growing.
        If lngTotalCount = 32768 Then
            lngSequenceCount = lngSequenceCount + 1
            lngTotalCount = 1
        End If

        'Write the data into DB
        precordSet.AddNew()
        precordSet.Fields("Sequencia").Value = lngSequenceCount
        precordSet.Fields("Index").Value = lngTotalCount
        precordSet.Fields("Varredura").Value = 1
        precordSet.Fields("Tipo_Grafico").Value = 1

        precordSet.Fields("IndexTotal").Value = gdataTabela.CountIndexTotal
        precordSet.Fields("CXSV").Value = 0
        precordSet.Fields("CXSL").Value = 0
        precordSet.Fields("CRSL").Value = 0
        precordSet.Fields("CM").Value = 0
        precordSet.Fields("CCOR").Value = 0
        precordSet.Fields("CRSV").Value = 0
        precordSet.Fields("TEMPI").Value = 0

        ' Both trend start and finish flags are cleared before Update. If Update then fails, they
        ' stay cleared.
        fblnIsStartingTrendSD3000 = False
        fblnIsFinishingTrendSD3000 = False

        Dim dtNow As Date = DateTime.Now
        precordSet.Fields("Date_Time").Value = dtNow
        precordSet.Fields("date_Time_Text").Value = dtNow.ToString()

        ' The OADate is taken from the value read back from the field, so it matches what the
        ' column holds. The date parts below come from dtNow.
        Dim thisDATE As Date = precordSet.Fields("Date_Time").Value
        Dim adoubleOADate As Double = thisDATE.ToOADate()

        precordSet.Fields("ToOADate").Value = adoubleOADate
        precordSet.Fields("Ano").Value = dtNow.Year
        precordSet.Fields("Mes").Value = dtNow.Month
        precordSet.Fields("Dia").Value = dtNow.Day
        precordSet.Fields("Hora").Value = dtNow.Hour
        precordSet.Fields("Minuto").Value = dtNow.Minute
        precordSet.Fields("Segundo").Value = dtNow.Second
        precordSet.Fields("Tipo_Equip").Value = lngEquipCode

        ' The record is saved only here. An error before this line leaves the table unchanged.
        precordSet.Update()

        'Close
        precordSet.Close()
        pdataBase.Close()

        FunblnUpdateWithZeroWhenStopEnd = True
        Exit Function
' Error exit. precordSet and pdataBase may still be Nothing if the failure happened before they
' were opened.
L0:
        Sub_FechaRecordset(precordSet)
        If Not pdataBase Is Nothing Then pdataBase.Close()

    End Function

    ''' <summary>
    ''' Docks all seven colored value axes into the same FrontLeft zone and then redraws the chart.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the legend and series visibility from the seven channel check boxes. Legend entries
    ''' appear in the order of the blocks below, not in the order of the check boxes on screen.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Dim pctlLegend As Nevron.Chart.NLegend
        Dim pObjItemXS As Nevron.Chart.NLegendItemCellData
        Dim pObjItemXSLin As Nevron.Chart.NLegendItemCellData
        Dim pObjItemRSLin As Nevron.Chart.NLegendItemCellData
        Dim pObjItemMETA As Nevron.Chart.NLegendItemCellData
        Dim pObjItemCanalCorrente As Nevron.Chart.NLegendItemCellData
        Dim pObjItemCanalRS As Nevron.Chart.NLegendItemCellData
        Dim pObjItemTAMB As Nevron.Chart.NLegendItemCellData
        Try
            'Legend
            pctlLegend = Me.chartControl.Legends(0)
            pctlLegend.Visible = True

            'Clear the items
            pctlLegend.Data.Items.Clear()
            pctlLegend.Mode = LegendMode.Manual

            'Add an item with colors instead of patterns

            'CANAL XS
            If chkCanalXS.Checked = True Then
                ' Each checked channel gets a legend item with a 3-pixel rectangle mark in the
                ' series color, and its line is shown. An unchecked channel has its line hidden
                ' and its value text box emptied.
                pObjItemXS = New NLegendItemCellData
                pObjItemXS.Text = GetStrings(584 + gintLanguage)
                pObjItemXS.MarkShape = LegendMarkShape.Rectangle
                pObjItemXS.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemXS.MarkLineStyle.Color = Color.Red
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemXS)
                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                txtCanalXS.Text = ""
            End If

            'Canal XS Lin
            If chkCanalXSLin.Checked = True Then
                pObjItemXSLin = New NLegendItemCellData
                pObjItemXSLin.Text = "Brix XS"
                pObjItemXSLin.MarkShape = LegendMarkShape.Rectangle
                pObjItemXSLin.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemXSLin.MarkLineStyle.Color = Color.Green
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemXSLin)
                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtXSLin.Text = ""
            End If

            'CANAL RS Lin
            If chkRSLin.Checked = True Then
                pObjItemRSLin = New NLegendItemCellData
                pObjItemRSLin.Text = "Brix RS"
                pObjItemRSLin.MarkShape = LegendMarkShape.Rectangle
                pObjItemRSLin.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemRSLin.MarkLineStyle.Color = Color.Blue
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemRSLin)
                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtRSLin.Text = ""
            End If

            'META
            If chkMeta.Checked = True Then
                pObjItemMETA = New NLegendItemCellData
                pObjItemMETA.Text = GetStrings(588 + gintLanguage)
                pObjItemMETA.MarkShape = LegendMarkShape.Rectangle
                pObjItemMETA.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemMETA.MarkLineStyle.Color = Color.DimGray
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemMETA)
                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtMeta.Text = ""
            End If

            'CANAL CORRENTE

            If chkCanalCorrente.Checked = True Then
                pObjItemCanalCorrente = New NLegendItemCellData
                pObjItemCanalCorrente.Text = GetStrings(492 + gintLanguage)
                pObjItemCanalCorrente.MarkShape = LegendMarkShape.Rectangle
                pObjItemCanalCorrente.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemCanalCorrente.MarkLineStyle.Color = Color.Black
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemCanalCorrente)
                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtCanalCorrente.Text = ""
            End If

            'CANAL RS
            If chkCanalRS.Checked = True Then
                pObjItemCanalRS = New NLegendItemCellData
                pObjItemCanalRS.Text = GetStrings(585 + gintLanguage)
                pObjItemCanalRS.MarkShape = LegendMarkShape.Rectangle
                pObjItemCanalRS.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemCanalRS.MarkLineStyle.Color = Color.Orange
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemCanalRS)
                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If

            'TEMP AMB
            If chkTAMB.Checked = True Then
                pObjItemTAMB = New NLegendItemCellData
                pObjItemTAMB.Text = "Temp Amb"
                pObjItemTAMB.MarkShape = LegendMarkShape.Rectangle
                pObjItemTAMB.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                pObjItemTAMB.MarkLineStyle.Color = Color.Turquoise
                'add item to the collection
                pctlLegend.Data.Items.Add(pObjItemTAMB)
                NlineTAMB.Visible = True
            Else
                NlineTAMB.Visible = False
                txtTAMB.Text = ""
            End If

            ' The chart is redrawn once, after all seven channels have been processed.
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the X window to end at the last row's Date_Time, with its length taken from the unit
    ''' option and its up-down. The rows must be in ascending time order, because the first and last
    ''' rows are used as start and end.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Without m_Chart there is no axis to set, so the method returns before reading the table.
        If m_Chart Is Nothing Then Return

        Try
            ' A table with no rows makes Rows(-1) throw IndexOutOfRangeException, which is caught
            ' silently. A missing table is caught by the general Catch, also silently.
            Dim endDate As DateTime = CType(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"), DateTime)
            Dim startDate As DateTime = CType(pDT_Inicial.Rows(0).Item("Date_Time"), DateTime)
            Dim hourDataRange As TimeSpan = endDate - startDate

            'Create a page view that shows the selected period up to the last record
            Dim difTime As TimeSpan
            Dim m_Axis As NDateTimeAxisPagingView
            ' When the last record is at 15:30 and optMinutos is checked with nUDMinutos at 20,
            ' the window starts at 15:10. When no option is checked, days are used.
            If optMinutos.Checked = True Then
                difTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                m_Axis = (New NDateTimeAxisPagingView(endDate - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)))
            ElseIf optHoras.Checked = True Then
                difTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                m_Axis = (New NDateTimeAxisPagingView(endDate - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour)))
            Else
                difTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                m_Axis = (New NDateTimeAxisPagingView(endDate - difTime, New Nevron.NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day)))
            End If
            m_Axis.Enabled = True

            'Set the PagingView of the axis to m_Axis 
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = m_Axis
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            AddAxisScrollToolOnce(chartControl)
            ' The flag stays set while all six pickers are written, so
            ' SubUpdateScalaTempoXFromDateTimePicker changes nothing until the start and end
            ' pickers are consistent.
            fblnControlChart = True
            lblTimeInicial.Text = Format(endDate - difTime, "HH:mm:ss")
            dtpTimeInicial.Value = endDate - difTime
            dtpDataInicial.Value = endDate - difTime
            Dim m_Date As Date = CType(endDate - difTime, Date)

            lblTimeFinal.Text = Format(CType(endDate, Date), "HH:mm:ss")
            dtpTimeFinal.Value = endDate
            dtpDataFinal.Value = endDate
            ' endDate minus m_Date equals difTime, so the text repeats the selected window length,
            ' whole days counted into the hours.
            MaskedTextBox1.Text = FunStrDuracao(endDate - m_Date)
            ' Lowering the flag here lets later picker changes rebuild the window again.
            fblnControlChart = False
            chartControl.Refresh()
        Catch ex As IndexOutOfRangeException
            'Mesmo se der erro o gráfico será montado
        Catch ex As Exception
            'Internal error
        End Try
    End Sub
End Class
