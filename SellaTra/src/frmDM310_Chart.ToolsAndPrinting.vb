' Chart interaction, export and printing handlers for the form's Nevron chart. The tool combo box
' installs exactly one controller tool at a time and sets the axis cursors and the Y scroll bar to
' match. Cursor and snap-mode controls all defer to UpdateCursorFromControls. The reset button
' returns to the first tool before reloading through SubHistoricoDM310Chart. Saving writes a JPEG
' and copies it to the clipboard, and printing goes through a page setup dialog, then a preview of
' m_PrintDocument.
Imports System.Drawing
Imports System.Windows
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

    Private Sub InteractivityToolComboBox_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try
            Dim tool As NTool = Nothing
            Dim m_ChartCharts As NChart

            ' Indexes follow the combo box item order: 0 scroll, 1 data zoom, 2 data cursor, 3
            ' scroll with paging while the trend is paused, 4 zoom, 5 offset.
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0

                    tool = New NAxisScrollTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                Case 1
                    Dim toolScroll As New NAxisScrollTool
                    Me.chartControl.Controller.Tools.Add(toolScroll)

                    m_ChartCharts = Me.chartControl.Charts(0)

                    tool = m_DataZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                Case 2

                    ' Only the data cursor choice attaches the two axis cursors; every other
                    ' branch clears them so stale crosshairs do not stay on screen.
                    tool = m_DataCursorTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3

                    ' The bitwise test is true only when every bit of gcstOLTrendState is set in
                    ' gintOnLineStatus. In that case the user is warned that chart updating stops
                    ' while logging carries on.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then

                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)

                    End If

                    tool = New NAxisScrollTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    ' The scroll bar and paging view are shown only when cmdIniciar is enabled, so
                    ' the user can page through data only while acquisition is not running.
                    If Me.cmdIniciar.Enabled = True Then

                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.ResetButton.Visible = False

                        Me.chartControl.Refresh()

                    Else

                        m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.ResetButton.Visible = False

                        Me.chartControl.Refresh()

                    End If

                Case 4

                    tool = New NZoomTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                Case 5

                    tool = New NOffsetTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

            End Select

            ' Hides the Y scroll bar for every choice except 3. The scroll bar can therefore be
            ' visible only under choice 3 with cmdIniciar enabled.
            If Me.InteractivityToolComboBox.SelectedIndex <> 3 Then

                m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryY).ScrollBar.ResetButton.Visible = False

            End If

            ' Clearing before adding leaves the controller holding only the tool chosen above, so
            ' tools from earlier selections stop reacting to the mouse.
            Me.chartControl.Controller.Tools.Clear()
            Me.chartControl.Controller.Tools.Add(tool)

            Me.chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' This handler and the five below all route to UpdateCursorFromControls, so cursor settings
    ''' are rebuilt from the current state of every control, whichever one changed.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub ResetAxesButton_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Dim chart As NChart = Me.chartControl.Charts(0)

        ' Each of the three passes turns off both paging views and selects the scroll tool. When
        ' the index actually changes, that selection raises the combo box handler above, which
        ' clears the cursors and hides the scroll bar.
        For i As Byte = 0 To 2
            chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
            chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False

            Me.InteractivityToolComboBox.SelectedIndex = 0

            Me.chartControl.Refresh()
        Next

        ' The wait cursor is shown application-wide only while SubHistoricoDM310Chart runs, and is
        ' then switched back off.
        System.Windows.Forms.Application.UseWaitCursor = True

        SubHistoricoDM310Chart()

        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub
    Private Sub cmdSaveChart_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Dim diaSave As New SaveFileDialog
        Dim Nome_Arquivo As String

        Try

            ' gstrAppPath is joined directly to "Working" with no separator added.
            diaSave.InitialDirectory = gstrAppPath & "Working"
            diaSave.Filter = "(*.jpg)|*.jpg"
            diaSave.Title = "Salvar gráfico."

            If diaSave.ShowDialog(Me) = DialogResult.OK Then
                Nome_Arquivo = diaSave.FileName
                ' The image is always rendered at 500 by 400 at screen resolution, whatever the
                ' on-screen chart size. The same chart is then also copied to the clipboard as
                ' JPEG.
                Me.chartControl.ImageExporter.SaveToFile(Nome_Arquivo, New Nevron.GraphicsCore.NSize(500, 400), NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat)
                Me.chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat)
            End If

        Catch ex As Exception
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        Finally
            ' Disposing in Finally releases the dialog whether the save succeeds, fails or is
            ' cancelled.
            diaSave.Dispose()
        End Try

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

        ' Any change to the day count rescales the time axis through SubUpdateScalaTempoX.
        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        ' Hours and days share the minutes handler and pass their own sender along, so all three
        ' unit options go through one code path.
        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged


    End Sub

    ''' <summary>
    ''' Lays out one page from the margin rectangle: the header at the top, the footer at the
    ''' bottom, and the chart filling the height between them.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        ' Determine generic print options from event args
        Dim marginBounds As Rectangle = ev.MarginBounds

        ' Compute header and footer layout
        Dim headerStr As String = "Custom Header"

        Dim footerStr As String = "Custom Footer"
        Dim prnFont As Font = New Font("Arial", 15)
        Dim prnBrush As Brush = New SolidBrush(Color.Black)
        Dim headerSize As SizeF = ev.Graphics.MeasureString(headerStr, prnFont)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerStr, prnFont)

        ' The header band is the full margin width and exactly one measured text line high.
        Dim headerBounds As New RectangleF(marginBounds.Left, marginBounds.Top, marginBounds.Width, headerSize.Height)

        'Draw header
        ev.Graphics.DrawString(headerStr, prnFont, prnBrush, headerBounds)

        'Compute chart layout
        Dim chartBounds As New NRectangleF(marginBounds.Left, headerBounds.Bottom, marginBounds.Width, marginBounds.Height - headerSize.Height - footerSize.Height)

        'Print chart
        Dim printView As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)
        ' The chart is drawn from the control's document straight onto the printer Graphics, so
        ' the page gets a fresh rendering instead of a screen bitmap.
        printView.Print(chartBounds)
        printView.Dispose()

        'Draw footer
        Dim footerBounds As New RectangleF(marginBounds.Left, marginBounds.Bottom - footerSize.Height, marginBounds.Width, footerSize.Height)
        ' The footer band is anchored to the bottom margin, so it stays in place whatever height
        ' the chart takes.
        ev.Graphics.DrawString(footerStr, prnFont, prnBrush, footerBounds)

        'free resources
        prnFont.Dispose()
        ' The font and brush are created for each page, so they are disposed at the end of each
        ' call.
        prnBrush.Dispose()

    End Sub

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            ' The Using block disposes the dialog on every exit path, including the early cancel
            ' return.
            Using psd As New PageSetupDialog

            ' Initialize dialog
            psd.PrinterSettings = m_PrintDocument.PrinterSettings
            psd.PageSettings = m_PrintDocument.DefaultPageSettings

            ' Show dialog
            If psd.ShowDialog = DialogResult.Cancel Then
                ' On cancel, m_PrintDocument keeps its previous settings and no preview is shown.
                Exit Sub
            End If

            ' Change print document settings
            m_PrintDocument.PrinterSettings = psd.PrinterSettings
            ' Accepted printer and page settings are copied back so the preview, and any later
            ' print, uses them.
            m_PrintDocument.DefaultPageSettings = psd.PageSettings

            ' Preview print document
            Using ppd As New PrintPreviewDialog
            ppd.Document = m_PrintDocument
            ppd.ShowDialog()
            End Using
            End Using

        Catch ex As Exception
            ' Any failure while setting up or previewing is reported with its own message, and no
            ' further action is taken.
            MessageBox.Show(ex.Message)

        End Try

    End Sub
End Class
