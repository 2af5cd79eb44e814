Partial Class frmScreen
    Inherits System.Windows.Forms.Form

    'Instrument list at left, widget window at right (instruments as in frmScreenRef); the code keys
    'on the device names and on five bands of 11 devices in DeviceList (see ImageListBoxControl1_DoubleClick).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuObjectPropriety = New ToolStripMenuItem With {.Name = "MnuObjectPropriety", .Text = "Propriedades do objeto"}
        Me.MnuDeletar = New ToolStripMenuItem With {.Name = "MnuDeletar", .Text = "Deletar"}
        Me.MnuMovable = New ToolStripMenuItem With {.Name = "MnuMovable", .Text = "Mover objetos"}
        Me.MnuAjusteObjeto = New ToolStripMenuItem With {.Name = "MnuAjusteObjeto", .Text = "Ajustar tamanho"}
        Me.MnuScreen_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuScreen_Animation.Name = "MnuScreen_Animation"
        Me.MnuScreen_Animation.Items.AddRange(New ToolStripItem() {Me.MnuObjectPropriety, Me.MnuDeletar, Me.MnuMovable, Me.MnuAjusteObjeto})
        Me.ImageListBoxControl1 = New DevExpress.XtraEditors.ImageListBoxControl With {.Name = "ImageListBoxControl1", .Dock = DockStyle.Fill, .TabIndex = 0}
        'Item order = band order in DeviceList: Meter_S_, Meter_I_, Termo_, Gauge_V_, Stop_.
        Me.ImageListBoxControl1.Items.Add("Medidor S")
        Me.ImageListBoxControl1.Items.Add("Medidor I")
        Me.ImageListBoxControl1.Items.Add("Termômetro")
        Me.ImageListBoxControl1.Items.Add("Barra vertical")
        Me.ImageListBoxControl1.Items.Add("Semáforo")
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin With {.Name = "VbWidgetWin1", .BorderStyle = BorderStyle.FixedSingle, .Dock = DockStyle.Fill, .TabIndex = 1}
        Dim lDevice As Object = Nothing
        For lintTipo As Integer = 1 To 5
            For lintInst As Integer = 1 To 11
                Select Case lintTipo
                    Case 1, 2
                        Dim lMeter As New GraphicsServer.GSNet.Widgets.Meter With {.DeviceName = IIf(lintTipo = 1, "Meter_S_", "Meter_I_") & lintInst, .Size = New Size(232, 170)}
                        lMeter.NeedleList.Add(New GraphicsServer.GSNet.Widgets.MeterNeedle With {.NeedleName = "needle1"})
                        'Medidor S: a fill zone and a coloured zone over its scale (frmScreenMenu sets both to the limits).
                        If lintTipo = 1 Then lMeter.MeterZoneList.AddRange({New GraphicsServer.GSNet.Widgets.MeterZone With {.Name = "Fill", .ValueStart = 100}, New GraphicsServer.GSNet.Widgets.MeterZone With {.Name = "Zone 1", .ValueEnd = 100}})
                        lDevice = lMeter
                    Case 3
                        lDevice = New GraphicsServer.GSNet.Widgets.Thermometer With {.DeviceName = "Termo_" & lintInst, .Size = New Size(143, 264)}
                    Case 4
                        Dim lGauge As New GraphicsServer.GSNet.Widgets.Gauge With {.DeviceName = "Gauge_V_" & lintInst, .Size = New Size(160, 302)}
                        lGauge.NeedleList.Add(New GraphicsServer.GSNet.Widgets.LinearNeedle With {.NeedleName = "Needle 1"})
                        lGauge.NeedleList.Add(New GraphicsServer.GSNet.Widgets.LinearNeedle With {.NeedleName = "Needle 2"})
                        lDevice = lGauge
                    Case 5
                        Dim lStop As New GraphicsServer.GSNet.Widgets.StopLight With {.DeviceName = "Stop_" & lintInst, .Size = New Size(84, 152)}
                        lStop.BulbList.Add(New GraphicsServer.GSNet.Widgets.Bulb With {.BulbName = "Stop"})
                        lStop.BulbList.Add(New GraphicsServer.GSNet.Widgets.Bulb With {.BulbName = "Caution"})
                        lStop.BulbList.Add(New GraphicsServer.GSNet.Widgets.Bulb With {.BulbName = "Go"})
                        lDevice = lStop
                End Select
                lDevice.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel With {.Text = "Var"})
                lDevice.Location = New Point(10 + 20 * (lintInst - 1), 10 + 20 * (lintInst - 1))
                lDevice.IsVisible = False
                Me.VbWidgetWin1.Widget.DeviceList.Add(lDevice)
            Next
        Next
        Me.SplitContainer1 = New SplitContainer With {.Name = "SplitContainer1", .Dock = DockStyle.Fill, .TabIndex = 0}
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        Me.SplitContainer1.Panel1.Controls.Add(Me.ImageListBoxControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.VbWidgetWin1)
        Me.SplitContainer1.Size = New Size(792, 566)
        Me.SplitContainer1.SplitterDistance = 140
        'frmScreen
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New Size(792, 566)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmScreen"
        Me.Text = "Tela"
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
