' Appends one sample row per call to the equipment's "_grafico" table in the trend history
' database, then redraws the live chart from the rows of the current sequence.
' FunblnUpdateChartSD3000 writes the row, using zeros on a read error or at trend start or finish
' and otherwise values read from the "_Modbus" table in Trab.mdb. It then either shows the X
' scroll bar or calls SubUpdateSD3000Chart, which reloads that sequence through OleDb and binds
' each series to its column and axis. ShowScale toggles the custom axes and moves the series on or
' off the primary Y axis. Sub_RemoveAllSeries detaches the series and custom axes from the first
' chart, and the state shared among these methods is form fields plus globals such as
' gstructDadosTrend and the gblnShow flags.
Imports System.Resources
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls
Imports System.Runtime.InteropServices
Imports Nevron.GraphicsCore
Imports System.Data.OleDb
Imports DAO

Partial Public Class frmSD3000_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row per call and continues the Index, Sequencia and IndexTotal counters from the
    ''' last stored row. Any runtime error jumps to Err_Function, which closes whatever recordset
    ''' and database are still open.
    ''' </summary>
    Public Function FunblnUpdateChartSD3000(ByVal pblnErrorLeitura As Boolean) As Boolean
        On Error GoTo Err_Function

        Dim intIndexSeq As Integer
        Dim intIndex As Integer
        Dim vdblDate_Time As Date
        Dim vblnUpdateChart As Boolean
        Dim vdblDateOA As Double
        Dim vdbdDateNow As Date
        Dim m_mdbDatabase As DAO.Database
        Dim vintIndexTotal As Integer
        Dim stbdEquip As Integer
        Dim strEquipName As String
        Dim prDAOmdbRecordSetGraf As DAO.Recordset
        Dim strSQL As String = ""
        Dim fsnValue As Single = 0
        Dim pintCountX As Integer = 0
        Dim GlIintCountX As Integer
        Dim vintComp As Integer

        'Get structure database links
        Call Sub_GetIDandNomeEqui(stbdEquip, strEquipName)
        'Add Data to Database
        vintIndexTotal = 0

        ' The path is the one that SubUpdateSD3000Chart also reads and that the FormClosed handler
        ' clears, so this call relies on the form still being open.
        m_mdbDatabase = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Ascending IndexTotal order makes MoveLast land on the row with the highest IndexTotal,
        ' whose counters are continued below.
        strSQL = "SELECT * FROM " + strEquipName + "_grafico ORDER BY IndexTotal ASC;"

        prDAOmdbRecordSetGraf = m_mdbDatabase.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' Worked example: if the last row has IndexTotal 500, Index 41 and Sequencia 2, the new
        ' row gets IndexTotal 501, Index 42 and Sequencia 2.
        If prDAOmdbRecordSetGraf.EOF <> True Then
            prDAOmdbRecordSetGraf.MoveLast()
            vintIndexTotal = prDAOmdbRecordSetGraf.Fields("IndexTotal").Value
            pintCountX = prDAOmdbRecordSetGraf.Fields("Index").Value
            intIndexSeq = prDAOmdbRecordSetGraf.Fields("Sequencia").Value
            pintCountX = pintCountX + 1
            vintIndexTotal = vintIndexTotal + 1
        Else
            ' An empty table starts all three counters at 1.
            vintIndexTotal = 1
            pintCountX = 1
            intIndexSeq = 1
        End If

        ' Index rolls over at 32768, one past the Int16 maximum, by starting a new sequence. For
        ' example, last Index 32767 with Sequencia 3 gives Sequencia 4 and Index 1. The chart only
        ' loads the current Sequencia, so a rollover starts a fresh plot while IndexTotal keeps
        ' counting.
        If pintCountX = 32768 Then
            intIndexSeq = intIndexSeq + 1
            pintCountX = 1
        End If

        ' Field values below stay pending until Update commits the row.
        prDAOmdbRecordSetGraf.AddNew()

        prDAOmdbRecordSetGraf.Fields("Sequencia").Value = intIndexSeq
        prDAOmdbRecordSetGraf.Fields("Index").Value = pintCountX
        ' The scan value comes from the Tag of the default form instance, which is not necessarily
        ' Me.
        prDAOmdbRecordSetGraf.Fields("Varredura").Value = My.Forms.frmSD3000_Chart.Tag
        prDAOmdbRecordSetGraf.Fields("Tipo_Grafico").Value = 1

        prDAOmdbRecordSetGraf.Fields("IndexTotal").Value = vintIndexTotal

        ' A failed read or the start or end of a trend stores a row of zeros. The start and finish
        ' flags are cleared here, so each of those events yields only one zero row.
        If pblnErrorLeitura = True Or fblnIsStartingTrendSD3000 = True Or fblnIsFinishingTrendSD3000 = True Then

            prDAOmdbRecordSetGraf.Fields("CXSV").Value = 0
            prDAOmdbRecordSetGraf.Fields("CXSL").Value = 0
            prDAOmdbRecordSetGraf.Fields("CRSL").Value = 0
            prDAOmdbRecordSetGraf.Fields("CM").Value = 0
            prDAOmdbRecordSetGraf.Fields("CCOR").Value = 0
            prDAOmdbRecordSetGraf.Fields("CRSV").Value = 0
            prDAOmdbRecordSetGraf.Fields("TEMPI").Value = 0

            fblnIsStartingTrendSD3000 = False
            fblnIsFinishingTrendSD3000 = False

        Else

            Dim strMnemonico As String = ""

            ' Each pass maps the loop index to a mnemonic. That mnemonic is both the key of the
            ' "_Modbus" row and the name of the matching column in "_grafico".
            For intJ As Byte = 1 To 7 ' 01 to 07

                Select Case intJ
                    Case 1
                        strMnemonico = "CXSV"
                    Case 2
                        strMnemonico = "CXSL"
                    Case 3
                        strMnemonico = "CRSL"
                    Case 4
                        strMnemonico = "CM"
                    Case 5
                        strMnemonico = "CCOR"
                    Case 6
                        strMnemonico = "CRSV"
                End Select

                ' The SQL is built by concatenating the equipment name and the mnemonic.
                strSQL = "SELECT * FROM [" & strEquipName & "_Modbus] WHERE Mnemonico = '" & strMnemonico & "' ;"

                fsnValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                ' The mnemonic string doubles as the field name, so "_grafico" needs a column
                ' named exactly like each mnemonic.
                prDAOmdbRecordSetGraf.Fields(strMnemonico).Value = fsnValue

                ' Mirrors the value just stored into the text box for that channel.
                Select Case intJ
                    Case 1
                        txtCanalXS.Text = fsnValue
                    Case 2
                        txtXSLin.Text = fsnValue
                    Case 3
                        txtRSLin.Text = fsnValue
                    Case 4
                        txtMeta.Text = fsnValue
                    Case 5
                        txtCanalCorrente.Text = fsnValue
                    Case 6
                        txtCanalRS.Text = fsnValue
                End Select

            Next

            'Fevereiro/2013
            strSQL = "SELECT * FROM [" & strEquipName & "_Modbus] WHERE Mnemonico = 'TEMPI' ;"

            ' TEMPI is read after the loop with the same lookup and is stored and shown the same
            ' way.
            fsnValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            prDAOmdbRecordSetGraf.Fields("TEMPI").Value = fsnValue
            txtTAMB.Text = fsnValue

        End If

        ' to get actual date
        vdbdDateNow = Date.Now
        prDAOmdbRecordSetGraf.Fields("Date_Time").Value = vdbdDateNow
        prDAOmdbRecordSetGraf.Fields("date_Time_Text").Value = vdbdDateNow.ToString

        ' Reads the time back from the field, so the OADate and date-part columns are derived from
        ' the value as stored in the row.
        vdblDate_Time = prDAOmdbRecordSetGraf.Fields("Date_Time").Value

        ' An OADate is days since 30 Dec 1899 as a Double, with the time of day as the fraction.
        ' For example, 1 Jan 1900 at 12:00 becomes 2.5.
        vdblDateOA = vdblDate_Time.ToOADate()

        prDAOmdbRecordSetGraf.Fields("ToOADate").Value = vdblDateOA

        ' Splits the same timestamp into year, month, day, hour, minute and second columns.
        prDAOmdbRecordSetGraf.Fields("Ano").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Year
        prDAOmdbRecordSetGraf.Fields("Mes").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Month

        prDAOmdbRecordSetGraf.Fields("Dia").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Day
        prDAOmdbRecordSetGraf.Fields("Hora").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Hour

        prDAOmdbRecordSetGraf.Fields("Minuto").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Minute
        prDAOmdbRecordSetGraf.Fields("Segundo").Value = CDate(prDAOmdbRecordSetGraf.Fields("Date_Time").Value).Second

        prDAOmdbRecordSetGraf.Fields("Tipo_Equip").Value = stbdEquip

        prDAOmdbRecordSetGraf.Update(1, False)

        ' Both the recordset and the database are closed before the chart reload, which opens the
        ' same file again through OleDb.
        prDAOmdbRecordSetGraf.Close()
        m_mdbDatabase.Close()
        m_mdbDatabase = Nothing

        ' When combo item 3 is selected, only the scroll bar is shown and the chart is refreshed.
        ' New rows are still saved, but the series are not reloaded until another item is chosen.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            Call SubUpdateSD3000Chart(intIndexSeq)
        End If

        ' The flags are checked in this fixed order. The first flag found set is cleared,
        ' frmMain.tmrFormShow is started with that flag's Interval, and the function returns. So
        ' at most one flag is handled per call, and the rest wait for later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigDM310 = True Then
            gblnShowfrmConfigDM310 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmPSM750 = True Then
            gblnShowfrmPSM750 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigXM210 = True Then
            gblnShowfrmConfigXM210 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmXM210_Dwl_Up = True Then
            gblnShowfrmXM210_Dwl_Up = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarmeSD3000 = True Then
            gblnShowfrmMonitoraAlarmeSD3000 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigSD3000 = True Then
            gblnShowfrmConfigSD3000 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigXM101 = True Then
            gblnShowfrmConfigXM101 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        ' Unlike the blocks above, this last block has no Exit, but control reaches Exit Function
        ' right after it anyway.
        If gblnShowfrmSD3000_DataLog = True Then
            gblnShowfrmSD3000_DataLog = False
            'Start Display Again
            frmMain.tmrFormShow.Interval = 18
            frmMain.tmrFormShow.Enabled = True
        End If

        Exit Function

' This point is reached only through On Error, so partially opened objects are closed here.
Err_Function:
        Sub_FechaRecordset(prDAOmdbRecordSetGraf)
        ' The database may be Nothing if the error came before OpenDatabase, or after it was
        ' closed and cleared above.
        If Not m_mdbDatabase Is Nothing Then m_mdbDatabase.Close()

    End Function

    ''' <summary>
    ''' Restores the menu and toolbar state through frmMain, clears the shared history path, and
    ''' closes frmHistorico if it is open.
    ''' </summary>
    Private Sub frmSD3000_Chart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed


        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, _
                                     False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds every series from the rows of one Sequencia. It does nothing while the trend is
    ''' paused, and any exception shows a generic message.
    ''' </summary>
    Public Sub SubUpdateSD3000Chart(ByVal pintSequence As Integer)
        Try

            If fblnIsPauseTrendSD3000 = True Then
                Exit Sub
            End If

            ' Check if field Date_Time_Text exist
            Call Sub_CheckFieldDate_Time_Text()

            ' Runs before the query so that the columns read below exist in the table.
            Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

            Dim mdbDBConn As New OleDbConnection
            Dim cmdText As New OleDbCommand
            Dim adpText As New OleDbDataAdapter
            Dim datText As DataTable
            Dim fintEqu As Integer
            Dim fstrEqu As String

            Dim m_mdbDatabase As DAO.Database


            Call Sub_GetIDandNomeEqui(fintEqu, fstrEqu)

            ' Opens the same history file through Jet OLEDB. The adapter's Fill opens and closes
            ' the connection itself.
            mdbDBConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            cmdText.Connection = mdbDBConn
            ' Ordering by IndexTotal keeps the X values in the order the rows were written.
            cmdText.CommandText = "Select * FROM " & fstrEqu & "_Grafico WHERE Sequencia = " & pintSequence & _
                            " ORDER BY IndexTotal ASC ;"
            adpText.SelectCommand = cmdText

            datText = New DataTable


            adpText.Fill(datText)


            ' Each series is cleared and refilled from one column. Y and X values pair up by row
            ' position, and X always comes from Date_Time.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(datText, "CXSV")

            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(datText, "Date_Time")


            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(datText, "CXSL")

            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(datText, "Date_Time")


            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(datText, "CRSL")

            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(datText, "Date_Time")


            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(datText, "CM")

            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(datText, "Date_Time")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(datText, "CCOR")

            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(datText, "Date_Time")


            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(datText, "CRSV")

            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(datText, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(datText, "TEMPI")

            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(datText, "Date_Time")


            ' update axis
            AjusteScalaEixos()

            ' prepare date configurator for the X axes
            Dim dateTimeScaleCfg As New NDateTimeScaleConfigurator()
            ' With unit-sensitive formatting and tick rounding off, every label uses the fixed
            ' format, such as 05/03/13 14:07:09, and the axis ends at the data's first and last
            ' times.
            dateTimeScaleCfg.EnableUnitSensitiveFormatting = False
            dateTimeScaleCfg.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScaleCfg.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            dateTimeScaleCfg.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            dateTimeScaleCfg.RoundToTickMax = False
            dateTimeScaleCfg.RoundToTickMin = False
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleCfg


            ' XS is plotted on the primary Y axis, XS Lin on the secondary Y axis, and the other
            ' series each on their own custom axis.
            Call MostrarMarcador_Valor(NlineCanalXS, False, False)

            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)

            ' The localized name is found by adding gintLanguage as an offset to a base string
            ' index.
            NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Call MostrarMarcador_Valor(NlineCanalXSLin, False, False)

            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)

            NlineCanalXSLin.Name = "Brix XS"
            NlineCanalXSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            Call MostrarMarcador_Valor(NlineRSLin, False, False)

            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)

            NlineRSLin.Name = "Brix RS"
            NlineRSLin.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Call MostrarMarcador_Valor(NlineMETA, False, False)

            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)

            NlineMETA.Name = GetStrings(588 + gintLanguage)
            NlineMETA.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            Call MostrarMarcador_Valor(NlineCanalCorrente, False, False)

            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)

            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            NlineCanalCorrente.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Call MostrarMarcador_Valor(NlineCanalRS, False, False)

            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)

            NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            NlineCanalRS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            Call MostrarMarcador_Valor(NlineTAMB, False, False)

            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)

            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")


            ' Called before datText is disposed, because the table is passed in.
            Call UpdateAxis(datText)

            Call ShowSeriesChart()

            ' Runs after the DisplayOnAxis calls above, so an unchecked scale box puts the series
            ' back on the primary Y axis.
            Call ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            mdbDBConn.Dispose()
            cmdText.Dispose()
            adpText.Dispose()
            datText.Dispose()

            chartControl.Refresh()

            ' FindMaxValue and FindMinValue return positions, which are used to index into the XS
            ' values.
            fdbdMaxValueXS = NlineCanalXS.Values(NlineCanalXS.Values.FindMaxValue)
            fdbdMinValueXS = NlineCanalXS.Values(NlineCanalXS.Values.FindMinValue)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the six custom axes. It also moves every series except XS onto or off the
    ''' primary Y axis; XS is not changed here, and the red axis keeps its visibility.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Try

            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_VioletAxis.Visible = pblnShow
            m_BrownAxis.Visible = pblnShow
            m_OrangeAxis.Visible = pblnShow
            m_TurquoiseAxis.Visible = pblnShow

            ' With the scales shown, each series is drawn only against its own axis. With them
            ' hidden, the series are also attached to the shared primary Y axis.
            If pblnShow = True Then

                NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)

                NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)

            Else

                NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)

                NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)

                NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, True)

                NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, True)

                NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)

                NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)

            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the first chart, stretches it, and places it at 5% and 15% of its parent. It then
    ''' removes the seven series and the seven custom axes, including the red one.
    ''' </summary>
    Public Sub Sub_RemoveAllSeries()

        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        m_Chart.Series.Remove(NlineCanalXS)
        m_Chart.Series.Remove(NlineCanalXSLin)
        m_Chart.Series.Remove(NlineRSLin)
        m_Chart.Series.Remove(NlineMETA)
        m_Chart.Series.Remove(NlineCanalCorrente)
        m_Chart.Series.Remove(NlineCanalRS)
        m_Chart.Series.Remove(NlineTAMB)

        m_Chart.Axes.RemoveCustomAxis(m_RedAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_GreenAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_BlueAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_VioletAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_BrownAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_OrangeAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_TurquoiseAxis.Id)

        chartControl.Refresh()

    End Sub


End Class
