' Adds main-form code that updates gauge widgets on open screen forms from Modbus values kept in
' the working database, rewrites a date column in a trend history table, opens the gateway form
' and runs two DL200 background workers. The animation routine walks the TelasDef screens, then
' each screen's enabled controls, and reads one value per control from the equipment's Modbus
' table before pushing it to the matching widget device. Each DL200 worker reports progress 0
' before its communication routine and 1 after it. Those reports drive the status-bar lights or
' the progress bar on the UI thread. The status worker's completion handler then acts on the
' result code.
Option Explicit On

Imports System.Windows.Forms
Imports DAO
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports System.IO.File
Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variaveis Documento DAO"

    '-------------------------------
    'VARIAVEIS GLOBAIS
    '--------------------------------
    Public Structure flstTabFieldList
        ''' <summary>
        ''' Describes one schema change: the target table and field, the field's type and size,
        ''' which kind of change from fenmChangesTypes, index details and the equipment it belongs
        ''' to.
        ''' </summary>
        Dim TabName As String
        Dim FieldName As String
        Dim Type As Object
        Dim SIZE As Integer
        Dim TypeOfChange As fenmChangesTypes
        Dim HasIndex As Boolean
        Dim IndexName As String
        Dim EquipId As Integer
    End Structure
    ''' <summary>
    ''' Kinds of schema change that a flstTabFieldList can carry, numbered from 1 to 5.
    ''' </summary>
    Public Enum fenmChangesTypes As Integer
        chgFieldSize = 1
        chgAddNewField = 2
        chgAddUpDateField = 3
        chgAddNewTable = 4
        chgAlterarValorDAsSD3000 = 5
    End Enum
#End Region

#Region "Criação de Menu da SD3000"
    ''' <summary>
    ''' Pushes current values into the widgets of every open screen form and returns Nothing. Any
    ''' exception in the walk is caught and discarded, so the remaining screens are then left
    ''' without an update.
    ''' </summary>
    Private Function funBln_ScreenAnimation()
        Dim aa As Form

        Dim str_SQL As String
        Dim rs As Recordset
        Dim Rs_Ctrl As Recordset

        Dim intContaValue As Integer = 0
        Dim strNomeEquipamento As String = ""
        ' Fills in the equipment name that picks the <name>_Modbus table read for each control.
        Call Sub_GetIDandNomeEqui(intContaValue, strNomeEquipamento)
        Dim intCount As Short = 0

        Try
            ' Run = -1 selects the screens flagged true, since DAO stores a Yes/No true as -1.
            str_SQL = "SELECT * FROM TelasDef WHERE Run = -1 ;"
            ' A failed open is swallowed here, so reading rs.EOF below throws and the outer Catch
            ' ends the routine.
            Try
                rs = gdbTrab.OpenRecordset(str_SQL, RecordsetTypeEnum.dbOpenDynaset)
            Catch ex As Exception

            End Try

            If rs.EOF = False Then
                While rs.EOF = False
                    ' Screens whose form is not open are skipped; for example, Indice 4 needs an
                    ' open form named Tela_4.
                    If MGE_CheckIsFormOpened("Tela_" & rs.Fields("Indice").Value) Then
                        ' Habilitado = -1 keeps only the enabled controls of this screen.
                        str_SQL = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & rs.Fields("Indice").Value & " AND Habilitado = -1 ;"
                        Rs_Ctrl = gdbTrab.OpenRecordset(str_SQL, RecordsetTypeEnum.dbOpenDynaset)

                        If (IsNothing(MGE_GetFormOpened("Tela_" & rs.Fields("Indice").Value)) = False) Then
                            aa = MGE_GetFormOpened("Tela_" & rs.Fields("Indice").Value)
                        End If

                        If (Rs_Ctrl.EOF = False) Then
                            While Rs_Ctrl.EOF = False
                                ' Var1 holds the Modbus address, and the value stored at that
                                ' address in the equipment's Modbus table is read back as a
                                ' Single.
                                str_SQL = "SELECT * FROM [" & strNomeEquipamento & "_Modbus]" & " WHERE [Modbus_End] = " & Rs_Ctrl.Fields("Var1").Value & ";"
                                Dim blt_Get_Value As Single = Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", str_SQL, "[Modbus_End]")

                                ' A return of -1 is displayed as 0.
                                If blt_Get_Value = -1 Then blt_Get_Value = 0
                                Dim ve As Object
                                ' Find with True also searches nested child controls, and the
                                ' first control named VBWidgetWin1 is taken as the widget host.
                                ve = aa.Controls.Find("VBWidgetWin1", True)
                                Dim obj As Object = ve(0)

                                ' Obtain a reference to the wrapper.
                                Dim pWidget As GraphicsServer.GSNet.Widgets.VBWidgetWin = CType(obj, GraphicsServer.GSNet.Widgets.VBWidgetWin)
                                Dim pDevice As Object
                                pDevice = Nothing

                                Dim StrCtrlGauName As String = ""
                                ' Any Tipo outside 1 to 5 leaves the prefix empty, so the device
                                ' name searched for is just the Instancia value.
                                If (Rs_Ctrl.Fields("Tipo").Value = 1) Then
                                    StrCtrlGauName = "Meter_S_"
                                ElseIf (Rs_Ctrl.Fields("Tipo").Value = 2) Then
                                    StrCtrlGauName = "Meter_I_"
                                ElseIf (Rs_Ctrl.Fields("Tipo").Value = 3) Then
                                    StrCtrlGauName = "Termo_"
                                ElseIf (Rs_Ctrl.Fields("Tipo").Value = 4) Then
                                    StrCtrlGauName = "Gauge_V_"
                                ElseIf (Rs_Ctrl.Fields("Tipo").Value = 5) Then
                                    StrCtrlGauName = "Stop_"
                                End If

                                Try
                                    ' Searches linearly for the device named prefix plus
                                    ' Instancia; for example, Tipo 2 with Instancia 3 looks for
                                    ' Meter_I_3. The GoTo leaves at the first match, and an
                                    ' exception during enumeration leaves pDevice as Nothing.
                                    For Each wid In pWidget.Widget.DeviceList
                                        If (wid.devicename = StrCtrlGauName & Rs_Ctrl.Fields("Instancia").Value) Then
                                            pDevice = wid
                                            GoTo FindedDevice
                                        End If
                                    Next
                                Catch ex As Exception

                                End Try
FindedDevice:

                                ' Controls with no matching device are skipped, but the recordset
                                ' still advances below.
                                If (IsNothing(pDevice) = False) Then

                                    ' Single-needle meters put the value on their first needle and
                                    ' take the scale range from the control's Max and Min columns.
                                    If (Rs_Ctrl.Fields("Tipo").Value = 1) Or (Rs_Ctrl.Fields("Tipo").Value = 2) Then
                                        Dim Needle1 As GraphicsServer.GSNet.Widgets.NeedleBase

                                        Needle1 = pDevice.NeedleList.Item(0)

                                        Needle1.Value = blt_Get_Value

                                        pDevice.ScaleValueMax = Rs_Ctrl.Fields("Max").Value
                                        pDevice.ScaleValueMin = Rs_Ctrl.Fields("Min").Value

                                    ElseIf (Rs_Ctrl.Fields("Tipo").Value = 3) Then
                                        pDevice.value = blt_Get_Value
                                        pDevice.ScaleValueMax = Rs_Ctrl.Fields("Max").Value
                                        pDevice.ScaleValueMin = Rs_Ctrl.Fields("Min").Value


                                    ElseIf (Rs_Ctrl.Fields("Tipo").Value = 4) Then
                                        ' The Gauge_V_ type drives two needles with the same
                                        ' value, so its NeedleList must hold at least two entries.
                                        Dim Needle1 As GraphicsServer.GSNet.Widgets.NeedleBase
                                        Dim Needle2 As GraphicsServer.GSNet.Widgets.NeedleBase

                                        Needle1 = pDevice.NeedleList.Item(0)
                                        Needle2 = pDevice.NeedleList.Item(1)

                                        Needle1.Value = blt_Get_Value
                                        Needle2.Value = blt_Get_Value

                                        pDevice.ScaleValueMax = Rs_Ctrl.Fields("Max").Value
                                        pDevice.ScaleValueMin = Rs_Ctrl.Fields("Min").Value


                                    ElseIf (Rs_Ctrl.Fields("Tipo").Value = 5) Then
                                        ' Stop_ devices light their first bulb for any nonzero
                                        ' value: 0.5 lights it, while 0, or a -1 read shown as 0,
                                        ' turns it off.
                                        Dim leds As GraphicsServer.GSNet.Widgets.Bulb = pDevice.BulbList(0)

                                        If (blt_Get_Value <> 0&) Then
                                            leds.IsActive = True
                                        Else
                                            leds.IsActive = False
                                        End If
                                    End If
                                End If


                                ' Advancing before the refresh means the form is redrawn once for
                                ' each control processed.
                                Rs_Ctrl.MoveNext()
                                aa.Refresh()
                            End While
                        End If
                        Rs_Ctrl.Close()
                    End If
                    rs.MoveNext()

                End While
                rs.Close()
            Else
                rs.Close()
            End If
        Catch ex As Exception

            Dim strMsg As String = ""
        End Try
        ' Callers get Nothing whatever the outcome, so the function carries no success flag.
        Return Nothing
    End Function
#End Region

    Private Sub WskLANNETOR_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WskLANNETOR.DockChanged

    End Sub

    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

        ' Copies Date_Time into FromOADate for every row of KM710_grafico in the trend history
        ' database, walking the rows in IndexTotal order.
        Dim DBReleases As Database
        Dim rs As Recordset
        Dim Strsql As Object
        ' Open a database and a recordset.
        DBReleases = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The database is opened before the Try, so a failure to open it propagates without
        ' reaching the Finally block.
        Try
        Strsql = "SELECT * FROM KM710_grafico ORDER BY IndexTotal ASC;"
        rs = DBReleases.OpenRecordset(Strsql, RecordsetTypeEnum.dbOpenDynaset)

        If (rs.EOF = False) Then
            While Not rs.EOF = True

                ' Edit followed by Update writes each row back in place before MoveNext.
                rs.Edit()
                rs.Fields("FromOADate").Value = rs.Fields("Date_Time").Value
                rs.Update(UpdateCriteria:=1)


                rs.MoveNext()
            End While
            rs.MoveLast()
        End If
        Finally
            ' Closes the recordset if it was opened, then the database, whether or not the loop
            ' threw.
            If rs IsNot Nothing Then rs.Close()
            DBReleases.Close()
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button both show the same frmLME200 form.
    ''' </summary>
    Private Sub MnuGateway_Click(sender As System.Object, e As System.EventArgs) Handles MnuGateway.Click
        frmLME200.Show()

    End Sub
    Private Sub _tbToolBar_Gateway_Click(sender As System.Object, e As System.EventArgs) Handles _tbToolBar_Gateway.Click

        frmLME200.Show()
    End Sub

#Region "Codigo de Monitora Status DL200"
    ''' <summary>
    ''' Runs on a worker thread, and ReportProgress 0 and 1 bracket the status routine so the lights
    ''' change before and after it.
    ''' </summary>
    Private Sub bgwThread_Comm_Status_DL200_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Status_DL200.DoWork
        Dim intNumEquip As Integer = 0
        Dim blnError As Boolean

        bgwThread_Comm_Status_DL200.ReportProgress(0)
        blnError = FunBln_DL200_MonitStatus()
        ' e.Result is set to 0 only when FunBln_DL200_MonitStatus returns False; otherwise it is
        ' left unset.
        If (blnError = False) Then
            e.Result = intNumEquip
        End If
        bgwThread_Comm_Status_DL200.ReportProgress(1)
    End Sub

    Private Sub bgwThread_Comm_Status_DL200_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Status_DL200.ProgressChanged


        ' Progress 1 marks the end of the routine, with the Rx light off and the Tx light on; any
        ' other value, here the 0 sent at the start, shows the opposite.
        If (e.ProgressPercentage = 1) Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
        End If
    End Sub

    Private Sub bgwThread_Comm_Status_DL200_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Status_DL200.RunWorkerCompleted
        Dim blnError As Boolean = False
        Dim intContaValue As Integer = 0
        Dim strNomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(intContaValue, strNomeEquipamento)

        ' Result 0 is what DoWork sets when the status routine returns False.
        If e.Result = 0 Then
            blnError = True
            ' The LEDs are refreshed only when every bit of gcstOLUpdateStatusAlarm is set in
            ' gintOnLineStatus, and only on those DL200 forms that are open.
            If (gintOnLineStatus And gcstOLUpdateStatusAlarm) = gcstOLUpdateStatusAlarm Then
                If (MGE_CheckIsFormOpened("frmDL200_MonitoraStatus")) Then frmDL200_MonitoraStatus.DL200_AtualizaLeds()
                If (MGE_CheckIsFormOpened("frmDL200_Comm")) Then frmDL200_Comm.DL200_AtualizaLeds()
            End If

        Else
            blnError = False
            Select Case e.Result
                Case 1
                    ' String ids are offset by gintLanguage, so 409 + gintLanguage picks message
                    ' 409 in the current language.
                    Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                ' Result 2 is accepted with no action.
                Case 2
            End Select
        End If
    End Sub
#End Region

#Region "Codigo de Upload e Download dos Dados Recebidos DL200"
    ''' <summary>
    ''' Uses the same 0 and 1 progress bracket as the status worker, wrapped around the DL200 upload
    ''' routine.
    ''' </summary>
    Private Sub bgwThread_Comm_Upload_DL200_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Upload_DL200.DoWork
        Dim intNumEquip As Integer = 0
        Dim blnError As Boolean

        bgwThread_Comm_Upload_DL200.ReportProgress(0)
        blnError = FunBlnDL200GetUploadFile()
        If (blnError = False) Then
            e.Result = intNumEquip
        End If
        bgwThread_Comm_Upload_DL200.ReportProgress(1)
    End Sub

    Private Sub bgwThread_Comm_Upload_DL200_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Upload_DL200.ProgressChanged

        ' The progress values 0 and 1 go straight to the progress bar and to the status bar panel.
        sub_UpdatePrgBar(e.ProgressPercentage, False)
        sbStatusBar_Panel3.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Nothing is done when the upload worker finishes.
    ''' </summary>
    Private Sub bgwThread_Comm_Upload_DL200_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Upload_DL200.RunWorkerCompleted
    End Sub
#End Region

#Region "Codigo de Comunicacao do Descritivos em Rede SD3000"
    '------------------
    'Gravacao do arquivo de Descritivos da SD3000
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Hands the save of the descriptive file to cmdFileSave.
        cmdFileSave()
    End Sub

    Private Sub ToolStripTextBox1_Click_3(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

End Class
