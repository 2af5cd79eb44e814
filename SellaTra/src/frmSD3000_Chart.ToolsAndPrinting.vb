' Drives the chart form's toolbar, saving and printing, and reads equipment timers. The
' interactivity combo box replaces the single active Nevron controller tool and sets the axis
' cursors and the paging scrollbar to match. The time-unit option buttons and spinners enable only
' the spinner for the chosen unit, then rescale the X axis. Save writes a 500 by 400 JPEG to a
' file and to the clipboard. Print runs page setup and then a preview of m_PrintDocument, while
' OnPrintPage lays a header, the chart and a footer inside the page margins. For model code 34,
' three timer values are read from the equipment's Modbus table in gdbTrab and shown.
Imports System.Runtime.InteropServices
Imports DAO

Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Imports Nevron.Chart.View
Imports System.Drawing.Printing

Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case picks one tool, and after the Select the controller's list is cleared and only
    ''' that tool is added, so a new selection replaces whatever was active. Case 2 is the only one
    ''' that attaches the horizontal and vertical axis cursors; every other case clears them. Any
    ''' exception shows a generic error box and leaves the earlier tool in place, because the swap
    ''' happens at the end.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim selectedTool As NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    selectedTool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1
                    Dim newTool As New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(newTool)

                    Dim chart As NChart = chartControl.Charts(0)

                    selectedTool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2
                    selectedTool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' When the trend bit is set in gintOnLineStatus, a localized warning is shown
                    ' (string 604 offset by gintLanguage), but paging mode is still set up
                    ' afterwards.
                    If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
                        MsgBox(GetStrings(604 + gintLanguage), vbExclamation)
                    End If
                    selectedTool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' Whether cmdIniciar is enabled decides whether the paging views, the X
                    ' scrollbar and its reset button are turned on. When it is disabled, only the
                    ' scrollbar and reset button are hidden, and the paging views keep their
                    ' earlier state.
                    If cmdIniciar.Enabled Then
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
                Case 4
                    selectedTool = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    selectedTool = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select
            'Remove pagging para as outras alternativas
            If Not InteractivityToolComboBox.SelectedIndex = 3 Then
                ' Every index except 3 hides the X scrollbar and its reset button, so paging
                ' controls left by an earlier paging selection do not stay on screen.
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(selectedTool)
            chartControl.Refresh()
        Catch
            MsgBox("Error Internal!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the five below it all call UpdateCursorFromControls. A change to the cursor
    ''' pen, either snap mode or any mouse-event checkbox therefore reapplies the whole cursor setup
    ''' from the current control values.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reloads the history data first, then clears both axis cursors, turns off Y paging and fixes
    ''' the Y range to fdbdMinValueXS through fdbdMaxValueXS. The wait cursor covers the whole
    ''' reload.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        System.Windows.Forms.Application.UseWaitCursor = True

        'funa call para refresh
        SubHistoricoSD3000Chart()
        ' This local is named primaryXAxis but holds the PrimaryY axis and hides the field of the
        ' same name, which is why the next two lines use Me. to reach the form's axis fields.
        Dim primaryXAxis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        Me.primaryXAxis.Cursors.Clear()
        Me.primaryYAxis.Cursors.Clear()
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        ' The range view is applied through the local, so it sets the Y axis, not the X axis.
        primaryXAxis.View = New NRangeAxisView(New NRange1DD(Me.fdbdMinValueXS, Me.fdbdMaxValueXS), True, True)
        chartControl.Refresh()
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Dim fstr As String
        Using SFd As New SaveFileDialog
            Try
                SFd.InitialDirectory = gstrAppPath & "Working"
                SFd.Filter = "(*.jpg)|*.jpg"
                SFd.Title = GetStrings(605 + gintLanguage)

                If SFd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    fstr = SFd.FileName

                    ' The image is always written at a fixed 500 by 400 size at screen resolution,
                    ' whatever the control's size on screen. The same JPEG format is then copied
                    ' to the clipboard.
                    chartControl.ImageExporter.SaveToFile(fstr, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If

                ' Returning inside the Using block still disposes the dialog. A cancelled dialog
                ' also ends here without writing anything.
                Return
            Catch ex As Exception
                ' Any failure while exporting or copying to the clipboard shows the localized
                ' message 606 instead of raising an error.
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Minutes wins over hours, and days is the fallback when neither minutes nor hours is checked.
    ''' Only the spinner for the active unit stays enabled, and SubUpdateScalaTempoX then rescales
    ''' the time axis.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        If optMinutos.Checked Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True
        End If
        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Same enabling rule as the days spinner handler, run whenever the hours option changes.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        If optMinutos.Checked Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True
        End If
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Same enabling rule, run whenever the days option changes, so every route ends in a rescale.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        If optMinutos.Checked Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True
        End If
        Call SubUpdateScalaTempoX()
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Lays out one printed page inside MarginBounds in three bands: a header at the top, the chart
    ''' in the middle and a footer pinned to the bottom. All drawing uses the page's Graphics.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Define a rectangle that will be the client area 
        ' when measuring, clear the background, setup the 
        ' view and print. 
        ' 
        ' 1. Define client area rectangle 
        Dim clientAreaRect As RectangleF = New RectangleF( _
            ev.MarginBounds.Left, _
            ev.MarginBounds.Top, _
            ev.MarginBounds.Width, _
            ev.MarginBounds.Height)

        ' Define some header and footer 
        ' 
        ' 2. Define a header and a footer 
        Dim headerText As String = "Custom Header"
        Dim footerText As String = "Custom Footer"
        ' The font and brush are created anew for each page and disposed at the end of this
        ' handler.
        Dim headerFooterFont As Font = New Font("Arial", 15)
        Dim headerFooterBrush As Brush = New SolidBrush(Color.Black)
        ' Measuring with the print Graphics gives sizes in the same units the page is drawn in, so
        ' the chart band's height subtracts correctly.
        Dim headerSize As SizeF = ev.Graphics.MeasureString(headerText, headerFooterFont)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerText, headerFooterFont)

        ' Adjust clientRect to not include header/footer 
        ' 
        ' 3. Handle header/footer completely by yourself 
        Dim headerRect As RectangleF = New RectangleF( _
            clientAreaRect.Left, _
            clientAreaRect.Top, _
            clientAreaRect.Width, _
            headerSize.Height)

        ev.Graphics.DrawString(headerText, headerFooterFont, headerFooterBrush, headerRect)

        ' The chart band starts just below the header and gets the height left after both text
        ' bands. For example, a margin height of 900 with a header and footer of 24 each gives a
        ' chart 852 high.
        Dim chartRect As NRectangleF = New NRectangleF( _
            clientAreaRect.Left, _
            headerRect.Bottom, _
            clientAreaRect.Width, _
            clientAreaRect.Height - headerSize.Height - footerSize.Height)

        ' The print view renders the control's chart document onto the printer Graphics and is
        ' disposed after each page.
        Dim printView As NChartPrintView = New NChartPrintView(chartControl.Document, ev.Graphics)
        printView.Print(chartRect)
        printView.Dispose()

        ' The footer's top is the margin bottom minus its own height, so it sits flush with the
        ' bottom margin.
        Dim footerRect As RectangleF = New RectangleF( _
            clientAreaRect.Left, _
            clientAreaRect.Bottom - footerSize.Height, _
            clientAreaRect.Width, _
            footerSize.Height)

        ev.Graphics.DrawString(footerText, headerFooterFont, headerFooterBrush, footerRect)
        headerFooterFont.Dispose()
        headerFooterBrush.Dispose()
    End Sub

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Try
            Using pageSetupDialog As New PageSetupDialog()
            ' set lannetor defaults to doc settings: 
            pageSetupDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            ' Loading the document's current settings into the dialog means each run starts from
            ' the previous choices.
            pageSetupDialog.PageSettings = m_PrintDocument.DefaultPageSettings
            '  display lannetor; update doc settings if user doesn't cancel: 
            If pageSetupDialog.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                ' Accepted settings are copied back to m_PrintDocument, so the preview below uses
                ' them. Cancel returns before any preview is shown.
                m_PrintDocument.PrinterSettings = pageSetupDialog.PrinterSettings
                m_PrintDocument.DefaultPageSettings = pageSetupDialog.PageSettings
            Else
                Return
            End If

            ' The preview drives printing through m_PrintDocument.
            Using ppvw As New PrintPreviewDialog()
            ppvw.Document = m_PrintDocument
            ppvw.ShowDialog()
            End Using
            End Using
        Catch exc As Exception
            ' Any error from page setup or preview is shown as its raw message.
            MessageBox.Show(exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears both axis cursors, turns off Y paging and sets a fixed range of 0 to 18000. The local
    ''' named primaryXAxis holds the PrimaryY axis, so that range goes to Y.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.primaryXAxis.Cursors.Clear()
        Me.primaryYAxis.Cursors.Clear()
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        Dim primaryXAxis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.View = New NRangeAxisView(New NRange1DD(0, 18000), True, True)

        Dim indexA As Integer = primaryXAxis.ViewRange.Begin
        Dim indexB As Integer = primaryXAxis.ViewRange.End

        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Toggles only while the trend bit is set; otherwise the click does nothing. The button's Tag
    ''' holds the current state and its Text mirrors it. For example, Tag "Pausar" changes to
    ''' "Continuar" and sets fblnIsPauseTrendSD3000 to True, and the next click reverses that.
    ''' </summary>
    Private Sub cmdPausarTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPausarTrend.Click
        If (gintOnLineStatus And gcstOLTrendState) = gcstOLTrendState Then
            If cmdPausarTrend.Tag = "Pausar" Then

                cmdPausarTrend.Tag = "Continuar"
                cmdPausarTrend.Text = "Continuar"
                fblnIsPauseTrendSD3000 = True
            Else
                cmdPausarTrend.Tag = "Pausar"
                cmdPausarTrend.Text = "Pausar"
                fblnIsPauseTrendSD3000 = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Model code 34 shows the nine timer controls and fills the three text boxes, returning True
    ''' only when the read succeeds. Code 19 hides them and returns False. Any other code leaves the
    ''' controls as they are and returns the default False.
    ''' </summary>
    Public Function funblnUpdateStatusTimer() As Boolean

        Dim lngmodelcode As Integer
        Dim lngTagName As String = ""
        Call Sub_GetIDandNomeEqui(lngmodelcode, lngTagName)
        If lngmodelcode = 34 Then

            txtTempIntervalo.Visible = True
            txtTempInj.Visible = True
            txtTempDesc.Visible = True
            lbTempIntervalo.Visible = True
            lbTempInj.Visible = True
            lbTempDesc.Visible = True
            Label14.Visible = True
            Label15.Visible = True
            Label16.Visible = True
            ' These zero defaults are shown for any timer whose mnemonic row is missing from the
            ' table.
            Dim timerInterval As Double = 0
            Dim timerInjection As Integer = 0
            Dim timerUnfreeze As Integer = 0

            Try
                If funbln_GetStatusTimer(timerInterval, timerInjection, timerUnfreeze) Then
                    txtTempIntervalo.Text = CStr(timerInterval)
                    txtTempInj.Text = CStr(timerInjection)
                    txtTempDesc.Text = CStr(timerUnfreeze)
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try

        ElseIf lngmodelcode = 19 Then
            txtTempIntervalo.Visible = False
            txtTempInj.Visible = False
            txtTempDesc.Visible = False
            lbTempIntervalo.Visible = False
            lbTempInj.Visible = False
            lbTempDesc.Visible = False
            Label14.Visible = False
            Label15.Visible = False
            Label16.Visible = False

            Return False
        End If

    End Function
    ''' <summary>
    ''' Reads the CA, INJT and DESCT rows from the current equipment's Modbus table and returns them
    ''' through the ByRef arguments.
    ''' </summary>
    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean

        Try
            Dim strQuery As String = ""

            Dim lngmodelcode As Integer = 0
            Dim lngTagName As String = ""
            Call Sub_GetIDandNomeEqui(lngmodelcode, lngTagName)
            ' The table name is the tag name plus "_Modbus", with any ']' removed so the name
            ' cannot close the bracketed identifier. For example, tag Cam1 queries [Cam1_Modbus].
            strQuery = "SELECT * FROM [" & Replace(lngTagName, "]", "") & "_Modbus] Where Mnemonico = 'CA' or Mnemonico = 'INJT' or Mnemonico = 'DESCT' ; "

            Dim Req_Modbus As Recordset = gdbTrab.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)

            ' With no matching rows, the function returns False before reaching Close, and the
            ' arguments keep their incoming values.
            If Req_Modbus.EOF = False Then

                Do While Req_Modbus.EOF = False
                    ' Each row sets the output that matches its mnemonic. If a mnemonic appears
                    ' more than once, the last row read wins. A Valor that cannot be converted to
                    ' the argument type lands in the Catch and gives False.
                    Select Case Req_Modbus.Fields("Mnemonico").Value
                        Case "CA"

                            timerInterval = Req_Modbus.Fields("Valor").Value

                        Case "INJT"
                            timerInjection = Req_Modbus.Fields("Valor").Value
                        Case "DESCT"
                            timerUnfreeze = Req_Modbus.Fields("Valor").Value
                    End Select
                    Req_Modbus.MoveNext()
                Loop
            Else
                funbln_GetStatusTimer = False
                Exit Function
            End If
            Req_Modbus.Close()
            ' True means at least one row was read, even if some of the three mnemonics were
            ' absent.
            funbln_GetStatusTimer = True
        Catch ex As Exception
            funbln_GetStatusTimer = False

        End Try
    End Function

End Class
