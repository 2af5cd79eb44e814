' Configures how one selected screen widget is animated. The constructor fills a combobox with
' Modbus addresses and mnemonics from an equipment-specific table. It then loads the
' TelaControleDef row that matches gstrucSelectedControl (screen, control type, instance) into the
' controls. On OK, the edited values go back to that row, and if animation is enabled, the
' matching widget on the open screen form gets its label, scale limits and reset values. The
' shared gdbTrab database and gstrucSelectedControl link everything, and the combobox must be
' filled before the row is read so the stored variable can be shown.
Imports DAO
Imports GSNWidgets = GraphicsServer.GSNet.Widgets

Public Class frmScreenMenu

    Private Sub cmdEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub cmdDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub frmScreenMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub


    ''' <summary>
    ''' Builds a two-column DataTable (Endereco, Mnemonico) from the Modbus table of the current
    ''' equipment and binds it to cmbGetVariable, then fills the other controls from the saved
    ''' definition.
    ''' </summary>
    Private Sub Sub_LoadCombobox()
        Dim tblVariables As DataTable
        Dim drwVariables As DataRow
        Dim strSql As String
        Dim rs As Recordset
        Dim strName As String
        Dim intID As Integer

        strName = ""
        intID = 0

        ' The name returned here becomes the table prefix in the query below.
        Sub_GetIDandNomeEqui(intID, strName)

        tblVariables = New DataTable("Modbus")
        tblVariables.Columns.Add("Endereco", Type.GetType("System.String"))
        tblVariables.Columns.Add("Mnemonico", Type.GetType("System.String"))

        ' For an equipment name X this reads [X_Modbus], ordered by ascending Modbus_End; the
        ' brackets let names with spaces form a valid table name.
        strSql = "SELECT * " & _
               "FROM [" & strName & "_Modbus] " & _
                "ORDER BY [Modbus_End] ASC ; "

        rs = gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)
        ' If the table is empty, no rows are added and the combobox is bound to an empty table.
        If rs.EOF = False Then
            Do While rs.EOF = False
                drwVariables = tblVariables.NewRow()
                drwVariables.Item("Endereco") = rs.Fields("Modbus_End").Value
                drwVariables.Item("Mnemonico") = rs.Fields("Mnemonico").Value
                tblVariables.Rows.Add(drwVariables)
                rs.MoveNext()
            Loop
        End If
        rs.Close()

        ' Clears the selection and any previous items before switching the combobox to DataTable
        ' loading.
        cmbGetVariable.SelectedIndex = -1
        cmbGetVariable.Items.Clear()

        cmbGetVariable.LoadingType = MTGCComboBox.CaricamentoCombo.LoadFromDataTable
        ' Column order here sets the combobox columns; cmdOk_Click stores SelectedItem.Col1 into
        ' Var1.
        cmbGetVariable.SourceDataString = New String() {"Endereco", "Mnemonico"}
        cmbGetVariable.SourceDataTable = tblVariables

        tblVariables.Dispose()

        ' Must run after binding, because it selects the saved variable by text inside the
        ' combobox.
        Call Sub_AtualizaControls()

    End Sub

    ''' <summary>
    ''' Reads the definition row for the selected control and copies it into the form. If no row
    ''' matches, the controls keep their designer values. Any error is swallowed.
    ''' </summary>
    Private Sub Sub_AtualizaControls()
        Dim rs As Recordset
        Dim strSql As String
        Dim ex As Exception

        Try
            ' The key is screen index, control type and instance, all taken from
            ' gstrucSelectedControl and joined into the SQL text.
            strSql = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & gstrucSelectedControl.Tela & " AND Tipo = " & gstrucSelectedControl.sintTipoControl & " AND Instancia = " & gstrucSelectedControl.sintInstancia & "; "
            rs = gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then
                If CBool(rs.Fields("Habilitado").Value) = True Then
                    gbEditar.Enabled = True
                    chkAnimate.Checked = True
                    ' Type 5 is handled as a stop light, which has no scale, so the limit boxes
                    ' stay disabled.
                    If gstrucSelectedControl.sintTipoControl = 5 Then
                        txtLimMax.Enabled = False
                        txtLimMin.Enabled = False
                    Else
                        txtLimMax.Enabled = True
                        txtLimMin.Enabled = True
                    End If
                Else
                    gbEditar.Enabled = False
                    chkAnimate.Checked = False
                End If

                If IsDBNull(rs.Fields("Var1").Value) = False Then
                    ' Shows the stored variable by setting the combobox text rather than choosing
                    ' an item index.
                    cmbGetVariable.SelectedText = CStr(rs.Fields("Var1").Value)
                End If

                ' Null limits fall back to 0 and 100, and a null label falls back to "Var".
                ' cmdOk_Click uses the same defaults.
                If IsDBNull(rs.Fields("Min").Value) = False Then
                    txtLimMin.Text = CStr(rs.Fields("Min").Value)
                Else
                    txtLimMin.Text = CStr(0)
                End If

                If IsDBNull(rs.Fields("Max").Value) = False Then
                    txtLimMax.Text = CStr(rs.Fields("Max").Value)
                Else
                    txtLimMax.Text = CStr(100)
                End If

                If IsDBNull(rs.Fields("NVar").Value) = False Then
                    txtTexto.Text = CStr(rs.Fields("NVar").Value)
                Else
                    txtTexto.Text = "Var"
                End If

            End If
        Catch ex

        Finally
            ' If OpenRecordset threw, rs is still Nothing, so the check avoids a second error in
            ' Finally.
            If Not rs Is Nothing Then rs.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The combobox is filled, and the saved values applied, before the texts are translated.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Sub_LoadCombobox()

        ' traduz a tela
        sub_UpdateLanguage_frmScreenMenu()
    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings with its base index offset by gintLanguage. If a lookup
    ''' fails, the remaining captions keep their designer text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmScreenMenu()
        Dim ex As Exception

        Try

            Me.Text = GetStrings(619 + gintLanguage)
            Me.chkAnimate.Text = GetStrings(620 + gintLanguage)
            Me.lblVar.Text = GetStrings(621 + gintLanguage)
            Me.lblLimMin.Text = GetStrings(622 + gintLanguage)
            Me.lblLimMax.Text = GetStrings(623 + gintLanguage)
            Me.lblTexto.Text = GetStrings(624 + gintLanguage)

        Catch ex

        End Try
    End Sub


    ''' <summary>
    ''' Saves the form back to the definition row and updates the live widget, then always closes
    ''' the form, even after an error.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim rs As Recordset
        Dim strSql As String
        Dim x As Object
        Dim ddlWidget As GSNWidgets.VBWidgetWin
        Dim Firstwin As Form
        Dim CtrlWin As Object
        Dim CtrlFound As Object
        Dim wdlBoderLabel As GSNWidgets.WidgetBorderLabel
        Dim strControlName As String
        Dim isMen As Object
        Dim ex As Exception

        Try
            strSql = "SELECT * FROM TelaControleDef WHERE IndiceTela = " & gstrucSelectedControl.Tela & " AND Tipo = " & gstrucSelectedControl.sintTipoControl & " AND Instancia = " & gstrucSelectedControl.sintInstancia & "; "
            rs = gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then
                ' Edit opens the current row for changes; nothing is written until Update.
                rs.Edit()

                If chkAnimate.Checked = True Then
                    rs.Fields("Habilitado").Value = True

                    If IsNothing(cmbGetVariable.SelectedItem) = False Then
                        rs.Fields("Var1").Value = cmbGetVariable.SelectedItem.Col1
                    Else
                        ' With nothing selected and no stored variable, the first combobox item is
                        ' forced. If the combobox is empty, SelectedItem is Nothing, the outer
                        ' Catch takes over, and the row is never updated.
                        If IsDBNull(rs.Fields("Var1").Value) = True Then
                            MsgBox("É necessário selecionar um registro!", MsgBoxStyle.Critical)
                            cmbGetVariable.SelectedIndex = 0
                            rs.Fields("Var1").Value = cmbGetVariable.SelectedItem.Col1
                        End If
                    End If

                    ' Invalid entries are replaced, not rejected. For example, "abc" as minimum is
                    ' stored as 0, and a bad maximum is stored as 100.
                    If IsNumeric(txtLimMin.Text) = True Then
                        rs.Fields("Min").Value = txtLimMin.Text
                    Else
                        MsgBox("O campo Limite Mínimo contém valor errado.", MsgBoxStyle.Critical)
                        txtLimMin.Text = CStr(0)
                        rs.Fields("Min").Value = txtLimMin.Text
                    End If

                    If IsNumeric(txtLimMax.Text) = True Then
                        rs.Fields("Max").Value = txtLimMax.Text
                    Else
                        MsgBox("O campo Limite Máximo contém valor errado.", MsgBoxStyle.Critical)
                        txtLimMax.Text = CStr(100)
                        rs.Fields("Max").Value = txtLimMax.Text
                    End If

                    ' An empty label text is stored as "Var".
                    If txtTexto.Text.Length > 0 Then
                        rs.Fields("NVar").Value = txtTexto.Text
                    Else
                        MsgBox("O campo Variável contém valor errado.", MsgBoxStyle.Critical)
                        txtTexto.Text = "Var"
                        rs.Fields("NVar").Value = txtTexto.Text
                    End If

                    ' The row is committed and released before the widget is touched, so a later
                    ' failure in the widget code does not undo the save.
                    rs.Update()
                    rs.Close()
                    rs = Nothing

                    ' Screen forms are found by name, so screen 3 is looked up as "Tela_3". If
                    ' that form is not open, Firstwin stays Nothing and the Find below raises into
                    ' the outer Catch.
                    If IsNothing(MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela)) = False Then

                        Firstwin = MGE_GetFormOpened("Tela_" & gstrucSelectedControl.Tela)

                    End If

                    ' Searches child controls recursively and takes the first control named
                    ' VBWidgetWin1 as the drawing host.
                    CtrlFound = Firstwin.Controls.Find("VBWidgetWin1", True)
                    CtrlWin = CtrlFound(0)
                    ddlWidget = CtrlWin

                    ' Control types 1 to 5 map to the device-name prefixes below. Any other type
                    ' skips the widget update and only refreshes the form.
                    If gstrucSelectedControl.sintTipoControl = 1 Or gstrucSelectedControl.sintTipoControl = 2 Or gstrucSelectedControl.sintTipoControl = 3 Or gstrucSelectedControl.sintTipoControl = 4 Or gstrucSelectedControl.sintTipoControl = 5 Then
                        strControlName = ""
                        If gstrucSelectedControl.sintTipoControl = 1 Then
                            strControlName = "Meter_S_"
                            x = CType(x, GSNWidgets.Meter)
                        Else
                            If gstrucSelectedControl.sintTipoControl = 2 Then
                                strControlName = "Meter_I_"
                                x = CType(x, GSNWidgets.Meter)
                            Else
                                If gstrucSelectedControl.sintTipoControl = 3 Then
                                    strControlName = "Termo_"
                                    x = CType(x, GSNWidgets.Thermometer)
                                Else
                                    If gstrucSelectedControl.sintTipoControl = 4 Then
                                        strControlName = "Gauge_V_"
                                        x = CType(x, GSNWidgets.Gauge)
                                    Else
                                        If gstrucSelectedControl.sintTipoControl = 5 Then
                                            strControlName = "Stop_"
                                            x = CType(x, GSNWidgets.StopLight)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        Try
                            ' The device name is the prefix followed by the instance, so type 4
                            ' instance 2 looks for "Gauge_V_2". If nothing matches, x stays
                            ' Nothing and the next line raises into the outer Catch.
                            For Each isMen In (ddlWidget.Widget.DeviceList)
                                If isMen.devicename = strControlName & gstrucSelectedControl.sintInstancia Then
                                    x = isMen
                                    Exit For
                                End If
                            Next
                        Catch ex

                        End Try

                        ' The first border label of the device shows the text from txtTexto.
                        wdlBoderLabel = x.BorderLabelList.Item(0)
                        wdlBoderLabel.Text = txtTexto.Text

                        If gstrucSelectedControl.sintTipoControl = 1 Or gstrucSelectedControl.sintTipoControl = 2 Then
                            Dim needl As GSNWidgets.NeedleBase
                            Dim meterzone1, meterzone2 As GSNWidgets.MeterZone

                            ' Meters reset their first needle to 0 so the display starts at rest.
                            needl = x.NeedleList.Item(0)
                            needl.Value = 0

                            If gstrucSelectedControl.sintTipoControl = 1 Then
                                meterzone1 = x.MeterZoneList(0)
                                meterzone2 = x.MeterZoneList(1)

                                ' Both zones span the same limits with their ends swapped. With
                                ' min 0 and max 100, zone 1 runs from 100 to 0 and zone 2 from 0
                                ' to 100.
                                meterzone1.ValueEnd = CDbl(txtLimMin.Text)
                                meterzone1.ValueStart = CDbl(txtLimMax.Text)

                                meterzone2.ValueEnd = CDbl(txtLimMax.Text)
                                meterzone2.ValueStart = CDbl(txtLimMin.Text)
                            End If

                            ' The limit texts are assigned through late binding and are converted
                            ' to the property's type at run time.
                            x.ScaleValueMax() = txtLimMax.Text
                            x.ScaleValueMin() = txtLimMin.Text
                        End If

                        If gstrucSelectedControl.sintTipoControl = 3 Then
                            x.ScaleValueMax() = txtLimMax.Text
                            x.ScaleValueMin() = txtLimMin.Text
                            ' The thermometer's reading is reset to 0 after its scale changes.
                            x.value = 0
                        End If

                        If gstrucSelectedControl.sintTipoControl = 4 Then
                            Dim needl1, needl2 As GSNWidgets.NeedleBase

                            ' Gauges reset their first two needles, so they need at least two in
                            ' NeedleList.
                            needl1 = x.NeedleList.Item(0)
                            needl2 = x.NeedleList.Item(1)

                            needl1.Value = 0
                            needl2.Value = 0

                            x.ScaleValueMax() = txtLimMax.Text
                            x.ScaleValueMin() = txtLimMin.Text
                        End If

                        If gstrucSelectedControl.sintTipoControl = 5 Then
                            Dim bulb As GSNWidgets.Bulb

                            ' A stop light has no scale, so only its first bulb is switched off.
                            bulb = x.BulbList(0)
                            bulb.IsActive = False

                        End If

                    End If
                    ' Redraws the screen so the new label, scale and reset values appear at once.
                    Firstwin.Refresh()
                Else
                    ' When animation is disabled, only Habilitado is cleared; the stored variable,
                    ' limits and text stay as they were.
                    rs.Fields("Habilitado").Value = False
                    rs.Update()
                    rs.Close()
                    rs = Nothing
                End If
            End If
        Catch ex

        Finally
            ' The normal paths set rs to Nothing after closing it, so this line only closes a
            ' recordset left open by an exception.
            If Not rs Is Nothing Then rs.Close()
        End Try

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Follows the same enabling rules used when the form loads. Unchecking only disables the group
    ''' and leaves the limit boxes as they were.
    ''' </summary>
    Private Sub chkAnimate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnimate.CheckedChanged
        If chkAnimate.Checked = True Then
            gbEditar.Enabled = True
            If gstrucSelectedControl.sintTipoControl = 5 Then
                txtLimMax.Enabled = False
                txtLimMin.Enabled = False
            Else
                txtLimMax.Enabled = True
                txtLimMin.Enabled = True
            End If
        Else
            gbEditar.Enabled = False
        End If
    End Sub

End Class
