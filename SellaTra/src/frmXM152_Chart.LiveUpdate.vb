' Keeps the live trend chart of this form in step with the XM152 readings. ShowSeriesChart
' rebuilds the legend and series visibility from the channel check boxes, and UpdateAxis sets a
' minutes, hours or days paging window on the X axis that ends at the last row of a data table.
' FunblnUpdateChartXM152 appends one reading row to the XM152_grafico history table and then
' redraws the chart. Afterwards it passes at most one pending form-show request to
' frmMain.tmrFormShow. Closing the form clears the history file path and closes frmHistorico if it
' is open.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports DAO
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports Nevron.UI.WinForm.Controls
Partial Public Class frmXM152_Chart
    Inherits System.Windows.Forms.Form

#Region "Private member"
    ' Chart components

    'serie de dados

#End Region

#Region " My routines "
    ''' <summary>
    ''' Docks all six value axes in the FrontLeft zone and repaints. Any exception only shows a
    ''' generic message box.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Gray.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Brown.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Black.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            ' Refresh is needed so the new anchors take effect on screen at once.
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the legend by hand from the check boxes, so it lists only the visible series.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try
            ' series visibility
            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True
            ' In Manual mode the legend shows only the items added below, not entries generated
            ' from the series.
            legend.Mode = LegendMode.Manual
            ' Clearing first avoids duplicate entries when this runs again after a check box
            ' changes.
            legend.Data.Items.Clear()
            'Legenda
            Dim legendItem As NLegendItemCellData
            ' Each channel follows the same pattern. When checked, its line is shown and a 3-pixel
            ' legend mark in its colour is added. When unchecked, the line is hidden and its value
            ' box is blanked. Legend order is fixed: Canal0, Canal1, TAMB, Canal2, Canal3, Canal4.
            If (chkCanal0.Checked = True) Then
                NlineCanal0.Visible = True
                legendItem = New NLegendItemCellData
                legendItem.Text = "Canal0"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Red
                legend.Data.Items.Add(legendItem)
            Else
                NlineCanal0.Visible = False
                ' Blanking here matches FunblnUpdateChartXM152, which also leaves the box empty
                ' for unchecked channels.
                txtCanal0.Text = (String.Empty)
            End If
            If (chkCanal1.Checked = True) Then
                legendItem = New NLegendItemCellData
                legendItem.Text = "Canal1"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Green
                legend.Data.Items.Add(legendItem)
                NlineCanal1.Visible = True
            Else
                NlineCanal1.Visible = False
                txtCanal1.Text = (String.Empty)
            End If
            If (chkTemp.Checked = True) Then
                legendItem = New NLegendItemCellData
                legendItem.Text = "TAMB"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Blue
                legend.Data.Items.Add(legendItem)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = (String.Empty)
            End If
            If (chkCanal2.Checked = True) Then
                legendItem = New NLegendItemCellData
                legendItem.Text = "Canal2"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Gray
                legend.Data.Items.Add(legendItem)
                NlineCanal2.Visible = True
            Else
                NlineCanal2.Visible = False
                txtCanal2.Text = (String.Empty)
            End If
            If (ChkCanal3.Checked = True) Then
                legendItem = New NLegendItemCellData
                legendItem.Text = "Canal3"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Brown
                legend.Data.Items.Add(legendItem)
                NlineCanal3.Visible = True
            Else
                NlineCanal3.Visible = False
                txtCanal3.Text = (String.Empty)
            End If
            If (ChkCanal4.Checked = True) Then
                legendItem = New NLegendItemCellData
                legendItem.Text = "Canal4"
                legendItem.MarkShape = LegendMarkShape.Rectangle
                legendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItem.MarkLineStyle.Color = Color.Black
                legend.Data.Items.Add(legendItem)
                NlineCanal4.Visible = True
            Else
                NlineCanal4.Visible = False
                txtCanal4.Text = (String.Empty)
            End If

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The paging view ends at the Date_Time of the last row in pDT_Inicial, so rows must be in
    ''' ascending time order. If the table is omitted, the row access throws inside the Try. If it
    ''' is empty, Rows(-1) raises IndexOutOfRangeException. Both are caught without a message, and
    ''' the axis is left as it was.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Returns before reading the table when the chart has not been created yet.
        If m_Chart Is Nothing Then
            Exit Sub
        End If

        Try

            Dim dtmLastData As DateTime
            Dim dtmTimerFinal As TimeSpan
            Dim deltaData As TimeSpan
            Dim dtmFirstData As DateTime
            Dim dtInicio As DateTime
            Dim Pagging As NDateTimeAxisPagingView

            dtmLastData = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            dtmFirstData = pDT_Inicial.Rows(0).Item("Date_Time")

            deltaData = dtmLastData - dtmFirstData

            'Formatar para trabalhar com o organizer.
            If optMinutos.Checked = True Then
                ' Example: with 30 minutes and a last row at 10:45:00, dtInicio is 10:15:00 and
                ' the stride is 30 minutes. The view shows 10:15:00 to 10:45:00.
                dtmTimerFinal = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                dtInicio = dtmLastData - dtmTimerFinal
                Dim Stride As NDateTimeSpan =
                New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDMinutos.Value)), NDateTimeUnit.Minute)
                Pagging = New NDateTimeAxisPagingView(dtInicio, Stride)
            ElseIf optHoras.Checked = True Then
                dtmTimerFinal = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                dtInicio = dtmLastData - dtmTimerFinal
                Dim Stride As NDateTimeSpan =
                New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDHoras.Value)), NDateTimeUnit.Hour)
                Pagging = New NDateTimeAxisPagingView(dtInicio, Stride)
            Else
                ' This branch covers every case where neither the minutes nor the hours option is
                ' checked, so the days setting is the default.
                dtmTimerFinal = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                dtInicio = dtmLastData - dtmTimerFinal
                Dim Stride As NDateTimeSpan =
                New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDDias.Value)), NDateTimeUnit.Day)
                Pagging = New NDateTimeAxisPagingView(dtInicio, Stride)
            End If
            ' The paging view must be enabled before it is assigned, or the axis keeps showing its
            ' full range.
            Pagging.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = Pagging
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The helper's name says the scroll tool is added only once, so repeated calls do not
            ' stack tools on the control.
            AddAxisScrollToolOnce(chartControl)
            ' The flag is True only while the labels and date pickers below are assigned. If one
            ' of them throws, the catch does not reset it.
            fblnControlChart = True

            lblTimeInicial.Text = Format((dtmLastData - dtmTimerFinal), "HH:mm:ss")
            dtpTimeInicial.Value = (dtmLastData - dtmTimerFinal)
            dtpDataInicial.Value = (dtmLastData - dtmTimerFinal)
            ' The window start is recomputed here. The duration text therefore equals
            ' dtmTimerFinal, for example 00:30:00 for a 30-minute window.
            Dim dtmInicial As DateTime = (dtmLastData - dtmTimerFinal)

            lblTimeFinal.Text = Format(dtmLastData, "HH:mm:ss")
            dtpTimeFinal.Value = (dtmLastData)
            dtpDataFinal.Value = (dtmLastData)
            ' Whole days are counted into the hours part, so a 2-day window shows 48:00:00.
            MaskedTextBox1.Text = FunStrDuracao(dtmLastData - dtmInicial)

            fblnControlChart = False

            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Appends one sample row to XM152_grafico, in the file named by
    ''' gstructDadosTrend.strPathFileHistoricoTrend. It then redraws the chart and forwards at most
    ''' one pending form-show request. The Boolean result is never assigned in the shown code.
    ''' </summary>
    Public Function FunblnUpdateChartXM152(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim NewDB As Database
        Dim SQL As String = ""
        Dim lngIndiceSequencia As Integer = 0

        Dim vlngUltimoIndex As Integer

        Dim lngNrSequencial As Integer = 0
        Dim vsngTemp As Single = 0
        Dim RcTrend As Recordset

        ' Any runtime error jumps to L0, which closes the recordset and database and leaves
        ' without the Update or the chart refresh below.
        On Error GoTo L0

        '######## Atualiza Dados Históricos #########
        vlngUltimoIndex = 0
        NewDB = DAODBEngine_definst.OpenDatabase((gstructDadosTrend.strPathFileHistoricoTrend))

        SQL = "SELECT * FROM XM152_grafico ORDER BY IndexTotal ASC;"

        ' A dynaset is used because the recordset must accept AddNew and Update.
        RcTrend = NewDB.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not RcTrend.EOF Then
            ' With the ascending IndexTotal order, MoveLast reaches the row with the highest
            ' IndexTotal. The new row continues from its counters.
            RcTrend.MoveLast()


            vlngUltimoIndex = RcTrend.Fields("IndexTotal").Value
            lngIndiceSequencia = RcTrend.Fields("Index").Value
            lngNrSequencial = RcTrend.Fields("Sequencia").Value
            lngIndiceSequencia = lngIndiceSequencia + 1
            vlngUltimoIndex = vlngUltimoIndex + 1
        Else
            ' On an empty table, all three counters start at 1.
            vlngUltimoIndex = 1
            lngIndiceSequencia = 1
            lngNrSequencial = 1
        End If

        ' Index wraps at 32768 into a new Sequencia. Example: a last row with Index 32767 and
        ' Sequencia 4 gives a new row with Index 1 and Sequencia 5. IndexTotal keeps counting up
        ' without wrapping.
        If lngIndiceSequencia = 32768 Then
            lngNrSequencial = lngNrSequencial + 1
            lngIndiceSequencia = 1
        End If

        RcTrend.AddNew()

        RcTrend.Fields("Sequencia").Value = lngNrSequencial
        RcTrend.Fields("Index").Value = lngIndiceSequencia
        RcTrend.Fields("Varredura").Value = 1
        RcTrend.Fields("Tipo_Grafico").Value = 1
        RcTrend.Fields("IndexTotal").Value = vlngUltimoIndex

        'PEGO VALORES
        If pblnErrorLeitura = True Then
            RcTrend.Fields("EAI0").Value = 0
            RcTrend.Fields("EAI1").Value = 0
            RcTrend.Fields("EAI2").Value = 0
            RcTrend.Fields("EAI3").Value = 0
            RcTrend.Fields("EAI4").Value = 0
            RcTrend.Fields("TAMB").Value = 0

        Else
            'EAI0
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'EAI0' ;"
            ' Each channel is looked up by its Mnemonico in the XM152_Modbus table of Trab.mdb.
            ' The same value is stored in the row and shown only when the channel is checked.
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("EAI0").Value = vsngTemp
            If (chkCanal0.Checked = True) Then
                txtCanal0.Text = vsngTemp
            Else
                txtCanal0.Text = (String.Empty)
            End If
            'EAI1
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'EAI1' ;"
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("EAI1").Value = vsngTemp
            If (chkCanal1.Checked = True) Then
                txtCanal1.Text = vsngTemp
            Else
                txtCanal1.Text = (String.Empty)
            End If
            'EAI2
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'EAI2' ;"
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("EAI2").Value = vsngTemp
            If (chkCanal2.Checked = True) Then
                txtCanal2.Text = vsngTemp
            Else
                txtCanal2.Text = (String.Empty)
            End If
            'EAI3
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'EAI3' ;"
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("EAI3").Value = vsngTemp
            If (ChkCanal3.Checked = True) Then
                txtCanal3.Text = vsngTemp
            Else
                txtCanal3.Text = (String.Empty)
            End If
            'EAI4
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'EAI4' ;"
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("EAI4").Value = vsngTemp
            If (ChkCanal4.Checked = True) Then
                txtCanal4.Text = vsngTemp
            Else
                txtCanal4.Text = (String.Empty)
            End If
            'TAMB
            SQL = "SELECT * FROM [XM152_Modbus] WHERE Mnemonico = 'TAMB' ;"
            vsngTemp = MDBFunSng_GetValueFromConfig((gstrAppPathDB & "Trab.mdb"), SQL, "Mnemonico")
            RcTrend.Fields("TAMB").Value = vsngTemp
            If (chkTemp.Checked = True) Then
                txtTemp.Text = vsngTemp
            Else
                txtTemp.Text = (String.Empty)
            End If

        End If
        ' Now is read twice, so the two time columns can differ by the time between the calls.
        RcTrend.Fields("Date_Time").Value = Now
        RcTrend.Fields("date_Time_Text").Value = Now.ToString


        Dim mintIdEquip As Integer = 0
        Dim mstrNomeEquip As String = ""
        ' Only the equipment id is stored. The returned name is not used.
        Call Sub_GetIDandNomeEqui(mintIdEquip, mstrNomeEquip)
        RcTrend.Fields("Tipo_Equip").Value = mintIdEquip


        'Atualiza tabela
        RcTrend.Update()
        RcTrend.Close()
        NewDB.Close()

        ' At combo index 3 the scroll bar is shown and the chart is only repainted. Any other
        ' index hides the scroll bar and redraws through SubUpdateXM152Chart with the current
        ' Sequencia.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' Update the charts
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            Call SubUpdateXM152Chart(lngNrSequencial)
        End If
        ' The flags are checked in a fixed order. Only the first flag found set is cleared and
        ' passed on as a distinct timer Interval (1 to 8, 10, 11, 12 or 17). Any other set flags
        ' wait for later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If

        If gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If
        If gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If
        If gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If
        If gblnShowfrmMonitoraAlarmeXM152 = True Then
            gblnShowfrmMonitoraAlarmeXM152 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If

        If gblnShowfrmConfigXM152 = True Then
            gblnShowfrmConfigXM152 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If

        If gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

            Exit Function
        End If

        If gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

        End If
        ' Leaving here keeps the successful path out of the L0 cleanup, because the recordset and
        ' database were already closed above.
        Exit Function
L0:
        Sub_FechaDAO(RcTrend, NewDB)
    End Function

    ''' <summary>
    ''' Restores the chart menu and toolbar state in frmMain when the form closes.
    ''' </summary>
    Private Sub frmXM152_Chart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'grafico
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' After this, the history file path is empty until something assigns it again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        ' frmHistorico is closed only when the helper reports it open, which avoids touching a
        ' form that is not shown.
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
    End Sub

End Class
