' Implements the chart window's setup, cursor and tool handling, time-scale option handlers, image
' export and printing, all working on the Nevron chart in chartControl. On load, Sub_LoadControls
' fills the combo boxes, stores the first chart in m_Chart and creates the two axis cursors.
' Setting the default selections there fires the change handlers, which call
' UpdateCursorFromControls. That method attaches the cursors to the chosen axes and records them
' in primaryXAxis and primaryYAxis. The tool handler and the later cursor updates read and clear
' those two fields, so they rely on that first cursor update having run.
Imports System.Windows.Forms
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.View
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO  'StreamReader, StreamWriter
Imports System.Globalization 'CultureInfo
Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' fblnControlChart is held True while the pickers and combo boxes are set up, and reset to
    ''' False just before the chart update call.
    ''' </summary>
    Private Sub frmSD3000_Chart_Log_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now

        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' All four pickers were just set to Now, so each of the four stored date and time fields
        ' ends up holding the same moment.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeFinal.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeInicial.Value

        Call Sub_LoadControls()

        fblnControlChart = False

        Call SubUpdateSD3000Chart()

        Me.Text = gstrFilePathLOG
    End Sub

    ''' <summary>
    ''' Adds the text column Date_Time_Text to the equipment's "_Log" table when it is missing, and
    ''' fills it from Date_Time for every row in Index order. A table that already has the column is
    ''' left untouched. Errors are swallowed after the recordset and database are closed and the
    ''' wait cursor is cleared.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim myDB As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            Dim intIDEqui As Integer
            Dim strNomeEquipamento As String = ""

            intIDEqui = 0
            Sub_GetIDandNomeEqui(intIDEqui, strNomeEquipamento)

            Windows.Forms.Application.UseWaitCursor = True

            ' The database path comes from the shared trend settings, not from the equipment
            ' lookup.
            myDB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If Not MOD_FunBool_CampoExistente(myDB, strNomeEquipamento & "_Log", "Date_Time_Text") Then
                Mod_SubAdicionaCampo(myDB, strNomeEquipamento & "_Log", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                'Recorre a Tabela e Grava data e Hora no campo texto Date_Time_Text
                ' Any "]" in the equipment name is doubled so the name cannot close the bracketed
                ' table name early.
                rs = myDB.OpenRecordset("SELECT * FROM [" & Replace(strNomeEquipamento, "]", "]]") & "_Log] ORDER BY [Index] ASC;", DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the copy loop, but the new column stays added.
                If Not rs.EOF Then
                    Do While (Not (rs.EOF))
                        rs.Edit()
                        ' Each row's Date_Time value is written into the text column one row at a
                        ' time through Edit/Update on the dynaset.
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()
                    Loop
                    rs.MoveLast()
                End If
                rs.Close()
            End If
            myDB.Close()

            Windows.Forms.Application.UseWaitCursor = False
        Catch objException As Exception
            ' Cleanup repeats here because an exception skips the normal Close calls and the
            ' wait-cursor reset above.
            Sub_FechaRecordset(rs)
            If myDB IsNot Nothing Then myDB.Close()
            Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

#Region " Load Controls "
    ''' <summary>
    ''' Builds the choice lists, creates both axis cursors and picks the defaults. The item order in
    ''' the pen and snap-mode lists is read by index in UpdateCursorFromControls, so a reordered
    ''' list changes which axis or mode is used.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' fill cursor pen combobox
        ' (pen for every axis of the chart)
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        ' Indexes 0 and 1 use localized strings, offset by gintLanguage. Indexes 2 to 6 are fixed
        ' labels that match the cases in UpdateCursorFromControls.
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix Mel")
        CursorPen.Items.Add("Brix Massa")
        CursorPen.Items.Add("Pol")
        CursorPen.Items.Add("Pureza")
        CursorPen.Items.Add("Temp Amb")

        ' fill interactivity combobox
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' fill axis value snap mode comboboxes
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' get the chart
        m_Chart = chartControl.Charts(0)

        ' initialize the markers
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor
        ' The cursor placed on the X axis spans the primary Y axis, and the cursor placed on the Y
        ' axis spans the primary X axis.
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY
        ' Both cursors share one ValueChanged handler.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' show the synchronization on mouse move
        Me.MouseMoveCheckBox.Checked = True

        ' select some default control items
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        'SeleciOna o objeto no chartControl
        Dim cht As Nevron.Chart.NChart
        cht = chartControl.Charts(0)
        ' Makes the chart the controller's only selected object.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(cht)
    End Sub
#End Region

#Region " uberhaupt"
    ''' <summary>
    ''' Rebuilds the cursor and range-selection setup from the current control values. Every
    ''' snap-mode, pen and mouse-action handler calls it, so each change rebuilds the whole setup.
    ''' Any exception shows a generic error box.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            ' set the snap mode of the two markers
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

            ' add the two markers to the axis, using the snap mode of the markers
            ' clear the cursors of the two axis so that we can add the markers
            ' The Y axis of the pen chosen before gives its cursor up, so the cursor sits on one
            ' axis only.
            If Me.primaryYAxis IsNot Nothing Then Me.primaryYAxis.Cursors.Clear()

            ' The X axis is always PrimaryX. Only the Y axis changes with the pen, for example
            ' index 3 selects the axis whose id is in m_BlueAxis. An index of -1, such as during
            ' the first load before a pen is chosen, matches no case and leaves the cursors
            ' detached.
            Select Case CursorPen.SelectedIndex
                Case 0
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(Me.m_OrangeAxis.AxisId)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2 'Brix Mel
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3 'Brix Massa
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(Me.m_BlueAxis.AxisId)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4 'Pol
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(Me.m_VioletAxis.AxisId)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5 'Pureza
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(Me.m_BrownAxis.AxisId)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 6 'Temp Ambiente
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(Me.m_TurquoiseAxis.AxisId)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' The flags start from zero and each checked box ORs in its action. Down and Move
            ' checked gives Down Or Move, and no boxes checked gives zero.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            ' which actions would synchronize the markers
            If (Me.MouseDownCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If
            If (Me.MouseUpCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If
            If (Me.MouseMoveCheckBox.Checked) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' clear any range selections
            Dim cart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            cart.RangeSelections.Clear()

            ' add a range selection of the specified type between the two axis
            Dim sel As NRangeSelection = New NRangeSelection
            ' The range selection always uses the primary X and Y axes, whichever pen the cursors
            ' follow.
            sel.HorizontalAxisId = StandardAxis.PrimaryX
            sel.VerticalAxisId = StandardAxis.PrimaryY
            sel.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            sel.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            cart.RangeSelections.Add(sel)
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region " NumericUpDown "
    ''' <summary>
    ''' CheckedChanged fires both when this option is checked and when it is cleared, so the ElseIf
    ''' branches enable the box of whichever option took over. The time scale is rebuilt afterwards.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked = True Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked = True Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If

        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
#End Region

#Region " chkShowScale "
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' The scale is shown or hidden only while cmdIniciar is enabled. Otherwise the check box
        ' change has no effect on the chart.
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub
#End Region

#Region " chkScroll "
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled = True Then
            ' Paging is turned on for both primary axes only while cmdIniciar is enabled. The
            ' check state is not read.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub
#End Region

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Both cursors are set to snap to minor ticks.
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' Replaces the controller's tool with the one chosen in the list. The cases read primaryXAxis
    ''' and primaryYAxis, so if no pen cursor has been attached yet, an exception ends in the error
    ''' box. Only one tool is active once the method finishes.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            ' create the new tool
            Dim tool As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New NAxisScrollTool

                    ' Every choice except Data Cursor takes the cursors off the current axes, so
                    ' they only show while that tool is active.
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Exit Select
                Case 1
                    Dim axisScroll As New NAxisScrollTool
                    Me.chartControl.Controller.Tools.Add(axisScroll)

                    Dim cht As Nevron.Chart.NChart
                    cht = chartControl.Charts(0)

                    tool = m_DataZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Exit Select
                Case 2
                    ' The cursors are re-attached to the axes last chosen by the pen list. Pen or
                    ' snap changes rebuild them through UpdateCursorFromControls.
                    tool = m_DataCursorTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Exit Select
                Case 3
                    ' The mask test is true only when every bit of gcstOLTrendState is set in
                    ' gintOnLineStatus. A warning is then shown, but the scroll tool is still
                    ' applied.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If

                    tool = New NAxisScrollTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    ' Paging and the X scroll bar are turned on only while cmdIniciar is enabled.
                    ' Otherwise the scroll bar is hidden, although the scroll tool is still
                    ' installed.
                    If (cmdIniciar.Enabled = True) Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If

                    Exit Select
                Case 4
                    tool = New NZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Exit Select
                Case 5
                    tool = New NOffsetTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Exit Select
            End Select

            ' Hides the X scroll bar for every choice other than Scroll Bar, so leaving that tool
            ' removes it.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' reset the controller tools to the selected type
            Me.chartControl.Controller.Tools.Clear()
            Me.chartControl.Controller.Tools.Add(tool)
            Me.chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        ' The history load runs under the application wait cursor, which is cleared when it
        ' returns.
        Windows.Forms.Application.UseWaitCursor = True
        Call SubHistoricoSD3000Chart()
        Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#Region " Save Image File "
    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution to the chosen file, then also
    ''' copies a JPEG image of it to the clipboard. Any failure shows a localized message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using lannetor As New SaveFileDialog
            Try
                lannetor.InitialDirectory = gstrAppPath & "Working"
                lannetor.Filter = "(*.jpg)|*.jpg"
                lannetor.Title = GetStrings(605 + gintLanguage)

                If lannetor.ShowDialog(Me) = DialogResult.OK Then
                    Dim PrintFileName As String = lannetor.FileName

                    ' The export size is fixed and does not follow the control's on-screen size.
                    chartControl.ImageExporter.SaveToFile(PrintFileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())

                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())

                End If
            Catch ex As Exception
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub
#End Region

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Each numeric box is enabled exactly when its matching option is checked, so only one of
        ' the three is editable.
        nUDMinutos.Enabled = optMinutos.Checked
        nUDHoras.Enabled = optHoras.Checked
        nUDDias.Enabled = optDias.Checked
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        nUDMinutos.Enabled = optMinutos.Checked
        nUDHoras.Enabled = optHoras.Checked
        nUDDias.Enabled = optDias.Checked
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged
    End Sub

    ''' <summary>
    ''' Lays out one printed page inside the margins, with the header at the top, the footer at the
    ''' bottom and the chart in the space left between them.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim pageMarginBoundsF As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        Const strHeader As String = "Custom Header"
        Const strFooter As String = "Custom Footer"

        ' Define the font
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)
        Dim headerSizeF As SizeF
        Dim footerSizeF As SizeF
        Dim headerRectangleF As RectangleF
        Dim footerRectangleF As RectangleF

        ' Measure the header and footer
        headerSizeF = ev.Graphics.MeasureString(strHeader, font)
        footerSizeF = ev.Graphics.MeasureString(strFooter, font)

        ' Draw the header
        headerRectangleF = New RectangleF(pageMarginBoundsF.Left, pageMarginBoundsF.Top, pageMarginBoundsF.Width, headerSizeF.Height)
        ev.Graphics.DrawString(strHeader, font, brush, headerRectangleF)

        ' Draw the chart
        Dim chartRectangleF As New NRectangleF(pageMarginBoundsF.Left, headerRectangleF.Bottom, pageMarginBoundsF.Width, pageMarginBoundsF.Height - headerSizeF.Height - footerSizeF.Height)
        Dim chartView As New NChartPrintView(Me.chartControl.Document, ev.Graphics)
        chartView.Print(chartRectangleF)
        ' The print view is disposed right after printing, and the font and brush are disposed at
        ' the end of the page.
        chartView.Dispose()

        ' Draw the footer
        footerRectangleF = New RectangleF(pageMarginBoundsF.Left, pageMarginBoundsF.Bottom - footerSizeF.Height, pageMarginBoundsF.Width, footerSizeF.Height)
        ev.Graphics.DrawString(strFooter, font, brush, footerRectangleF)

        ' Cleanup
        font.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Shows page setup for m_PrintDocument, then a print preview of it. Cancelling page setup
    ''' returns at once, and the Using block disposes the dialog. Any exception is shown with its
    ''' own message.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Try
            ' show the page setup dialog
            Using pageSetupLannetor As New PageSetupDialog
            'Associa as propriedades
            pageSetupLannetor.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupLannetor.PageSettings = m_PrintDocument.DefaultPageSettings

            If pageSetupLannetor.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            ' update the printer settings according to the page setup dialog
            m_PrintDocument.PrinterSettings = pageSetupLannetor.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageSetupLannetor.PageSettings

            ' show the print preview dialog
            Using previewLannetor As New PrintPreviewDialog
            'Associa o documento
            previewLannetor.Document = m_PrintDocument
            previewLannetor.ShowDialog()
            End Using
            End Using

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try


    End Sub
End Class
