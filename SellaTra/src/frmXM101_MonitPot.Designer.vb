<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM101_MonitPot
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim MeterNeedle3 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle()
        Dim MeterNeedle4 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle()
        Dim MeterNeedle5 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle()
        Dim MeterNeedle6 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle()
        Dim MeterNeedle7 As GraphicsServer.GSNet.Widgets.MeterNeedle = New GraphicsServer.GSNet.Widgets.MeterNeedle()
        Dim Meter1 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter()
        Dim WidgetBorderLabel1 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim WidgetBorderLabel2 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim Meter2 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter()
        Dim WidgetBorderLabel3 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim WidgetBorderLabel4 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim Meter3 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter()
        Dim WidgetBorderLabel5 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim WidgetBorderLabel6 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim Meter4 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter()
        Dim WidgetBorderLabel7 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim WidgetBorderLabel8 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim Meter5 As GraphicsServer.GSNet.Widgets.Meter = New GraphicsServer.GSNet.Widgets.Meter()
        Dim WidgetBorderLabel9 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Dim WidgetBorderLabel10 As GraphicsServer.GSNet.Widgets.WidgetBorderLabel = New GraphicsServer.GSNet.Widgets.WidgetBorderLabel()
        Me.cmdLiga = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.VbWidgetVac = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetIac = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetPAparente = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetPReativa = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetPAtiva = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdConfigEscala = New System.Windows.Forms.Button
        CType(Me.VbWidgetVac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetIac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetPAparente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetPReativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetPAtiva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdLiga
        '
        Me.cmdLiga.Location = New System.Drawing.Point(510, 86)
        Me.cmdLiga.Name = "cmdLiga"
        Me.cmdLiga.Size = New System.Drawing.Size(93, 23)
        Me.cmdLiga.TabIndex = 2
        Me.cmdLiga.Text = "Cíclico"
        Me.cmdLiga.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(510, 160)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(93, 23)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Sair"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'VbWidgetVac
        '
        Me.VbWidgetVac.EnableCopyButton = False
        Me.VbWidgetVac.Enabled = False
        Me.VbWidgetVac.EnableDesignTimeDragResize = False
        Me.VbWidgetVac.EnablePrintButton = False
        Me.VbWidgetVac.EnableSaveButton = False
        Me.VbWidgetVac.Location = New System.Drawing.Point(12, 12)
        Me.VbWidgetVac.Name = "VbWidgetVac"
        Me.VbWidgetVac.Size = New System.Drawing.Size(236, 171)
        Me.VbWidgetVac.TabIndex = 1
        Me.VbWidgetVac.Widget.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        Meter1.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter1.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        WidgetBorderLabel1.RelativeLocation = CType(10, GraphicsServer.GSNet.Charting.RelativeLocation)
        WidgetBorderLabel1.Text = "Vac"
        WidgetBorderLabel1.TextFormat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WidgetBorderLabel2.Name = "NeedleValue"
        WidgetBorderLabel2.Text = ",00 Volts"
        WidgetBorderLabel2.TextFormat.Color = System.Drawing.Color.Red
        Meter1.BorderLabelList.Add(WidgetBorderLabel1)
        Meter1.BorderLabelList.Add(WidgetBorderLabel2)
        Meter1.DeviceName = "Meter - Instrumentation"
        Meter1.Location = New System.Drawing.Point(4, 3)
        Meter1.MajorTicks = 7
        Meter1.MarginTop = 60
        Meter1.MinorTicks = 3
        MeterNeedle3.Background.Color = System.Drawing.Color.Red
        MeterNeedle3.BorderLabelName = "NeedleValue"
        MeterNeedle3.LabelFormatMask = "##.00 Volts"
        MeterNeedle3.MeterNeedleType = CType(20, GraphicsServer.GSNet.Widgets.MeterNeedleType)
        MeterNeedle3.NeedleName = "needle1"
        MeterNeedle3.WidthAtBase = 1
        Meter1.NeedleList.Add(MeterNeedle3)
        Meter1.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Meter1.ScaleOffsetDirection = CType(4, GraphicsServer.GSNet.Widgets.ScaleOffsetDirection)
        Meter1.ScaleValueMax = 300.0R
        Meter1.Size = New System.Drawing.Size(228, 164)
        Meter1.StartAngle = 200
        Meter1.SweepAngle = 140
        Meter1.TickDrawStyle = CType(2, GraphicsServer.GSNet.Charting.TickDrawStyle)
        Meter1.TickLineProperties.Thickness = 2.0!
        Me.VbWidgetVac.Widget.DeviceList.Add(Meter1)
        Me.VbWidgetVac.Widget.Size = New System.Drawing.Size(236, 171)
        '
        'VbWidgetIac
        '
        Me.VbWidgetIac.EnableCopyButton = False
        Me.VbWidgetIac.Enabled = False
        Me.VbWidgetIac.EnableDesignTimeDragResize = False
        Me.VbWidgetIac.EnablePrintButton = False
        Me.VbWidgetIac.EnableSaveButton = False
        Me.VbWidgetIac.Location = New System.Drawing.Point(263, 12)
        Me.VbWidgetIac.Name = "VbWidgetIac"
        Me.VbWidgetIac.Size = New System.Drawing.Size(231, 171)
        Me.VbWidgetIac.TabIndex = 0
        Me.VbWidgetIac.Widget.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        Meter2.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter2.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        WidgetBorderLabel3.RelativeLocation = CType(10, GraphicsServer.GSNet.Charting.RelativeLocation)
        WidgetBorderLabel3.Text = "Iac"
        WidgetBorderLabel3.TextFormat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WidgetBorderLabel4.Name = "NeedleValue"
        WidgetBorderLabel4.OffsetTopBottom = 3
        WidgetBorderLabel4.Text = ",00 A"
        WidgetBorderLabel4.TextFormat.Color = System.Drawing.Color.Red
        Meter2.BorderLabelList.Add(WidgetBorderLabel3)
        Meter2.BorderLabelList.Add(WidgetBorderLabel4)
        Meter2.DeviceName = "Meter - Instrumentation"
        Meter2.Location = New System.Drawing.Point(5, 5)
        Meter2.MajorTicks = 7
        Meter2.MarginTop = 60
        Meter2.MinorTicks = 3
        MeterNeedle4.Background.Color = System.Drawing.Color.Red
        MeterNeedle4.BorderLabelName = "NeedleValue"
        MeterNeedle4.LabelFormatMask = "##.00 A"
        MeterNeedle4.MeterNeedleType = CType(20, GraphicsServer.GSNet.Widgets.MeterNeedleType)
        MeterNeedle4.NeedleName = "needle1"
        MeterNeedle4.WidthAtBase = 1
        Meter2.NeedleList.Add(MeterNeedle4)
        Meter2.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Meter2.ScaleOffsetDirection = CType(4, GraphicsServer.GSNet.Widgets.ScaleOffsetDirection)
        Meter2.ScaleValueMax = 1.0R
        Meter2.Size = New System.Drawing.Size(219, 160)
        Meter2.StartAngle = 200
        Meter2.SweepAngle = 140
        Meter2.TickDrawStyle = CType(2, GraphicsServer.GSNet.Charting.TickDrawStyle)
        Meter2.TickLineProperties.Thickness = 2.0!
        Me.VbWidgetIac.Widget.DeviceList.Add(Meter2)
        Me.VbWidgetIac.Widget.Size = New System.Drawing.Size(231, 171)
        '
        'VbWidgetPAparente
        '
        Me.VbWidgetPAparente.EnableCopyButton = False
        Me.VbWidgetPAparente.Enabled = False
        Me.VbWidgetPAparente.EnableDesignTimeDragResize = False
        Me.VbWidgetPAparente.EnablePrintButton = False
        Me.VbWidgetPAparente.EnableSaveButton = False
        Me.VbWidgetPAparente.Location = New System.Drawing.Point(713, 12)
        Me.VbWidgetPAparente.Name = "VbWidgetPAparente"
        Me.VbWidgetPAparente.Size = New System.Drawing.Size(236, 171)
        Me.VbWidgetPAparente.TabIndex = 4
        Me.VbWidgetPAparente.Visible = False
        Me.VbWidgetPAparente.Widget.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        Meter3.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter3.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        WidgetBorderLabel5.RelativeLocation = CType(10, GraphicsServer.GSNet.Charting.RelativeLocation)
        WidgetBorderLabel5.Text = "Potência Aparente"
        WidgetBorderLabel5.TextFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WidgetBorderLabel6.Name = "NeedleValue"
        WidgetBorderLabel6.Text = ",00 VA"
        WidgetBorderLabel6.TextFormat.Color = System.Drawing.Color.Red
        Meter3.BorderLabelList.Add(WidgetBorderLabel5)
        Meter3.BorderLabelList.Add(WidgetBorderLabel6)
        Meter3.DeviceName = "Meter - Instrumentation"
        Meter3.Location = New System.Drawing.Point(4, 3)
        Meter3.MajorTicks = 7
        Meter3.MarginTop = 60
        Meter3.MinorTicks = 3
        MeterNeedle5.Background.Color = System.Drawing.Color.Red
        MeterNeedle5.BorderLabelName = "NeedleValue"
        MeterNeedle5.LabelFormatMask = "##.00 VA"
        MeterNeedle5.MeterNeedleType = CType(20, GraphicsServer.GSNet.Widgets.MeterNeedleType)
        MeterNeedle5.NeedleName = "needle1"
        MeterNeedle5.WidthAtBase = 1
        Meter3.NeedleList.Add(MeterNeedle5)
        Meter3.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Meter3.ScaleOffsetDirection = CType(4, GraphicsServer.GSNet.Widgets.ScaleOffsetDirection)
        Meter3.ScaleValueMax = 300.0R
        Meter3.Size = New System.Drawing.Size(228, 164)
        Meter3.StartAngle = 200
        Meter3.SweepAngle = 140
        Meter3.TickDrawStyle = CType(2, GraphicsServer.GSNet.Charting.TickDrawStyle)
        Meter3.TickLineProperties.Thickness = 2.0!
        Me.VbWidgetPAparente.Widget.DeviceList.Add(Meter3)
        Me.VbWidgetPAparente.Widget.Size = New System.Drawing.Size(236, 171)
        '
        'VbWidgetPReativa
        '
        Me.VbWidgetPReativa.EnableCopyButton = False
        Me.VbWidgetPReativa.Enabled = False
        Me.VbWidgetPReativa.EnableDesignTimeDragResize = False
        Me.VbWidgetPReativa.EnablePrintButton = False
        Me.VbWidgetPReativa.EnableSaveButton = False
        Me.VbWidgetPReativa.Location = New System.Drawing.Point(713, 189)
        Me.VbWidgetPReativa.Name = "VbWidgetPReativa"
        Me.VbWidgetPReativa.Size = New System.Drawing.Size(236, 171)
        Me.VbWidgetPReativa.TabIndex = 5
        Me.VbWidgetPReativa.Visible = False
        Me.VbWidgetPReativa.Widget.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        Meter4.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter4.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        WidgetBorderLabel7.RelativeLocation = CType(10, GraphicsServer.GSNet.Charting.RelativeLocation)
        WidgetBorderLabel7.Text = "Potência Reativa"
        WidgetBorderLabel7.TextFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WidgetBorderLabel8.Name = "NeedleValue"
        WidgetBorderLabel8.Text = ",00 VAr"
        WidgetBorderLabel8.TextFormat.Color = System.Drawing.Color.Red
        Meter4.BorderLabelList.Add(WidgetBorderLabel7)
        Meter4.BorderLabelList.Add(WidgetBorderLabel8)
        Meter4.DeviceName = "Meter - Instrumentation"
        Meter4.Location = New System.Drawing.Point(4, 3)
        Meter4.MajorTicks = 7
        Meter4.MarginTop = 60
        Meter4.MinorTicks = 3
        MeterNeedle6.Background.Color = System.Drawing.Color.Red
        MeterNeedle6.BorderLabelName = "NeedleValue"
        MeterNeedle6.LabelFormatMask = "##.00 VAr"
        MeterNeedle6.MeterNeedleType = CType(20, GraphicsServer.GSNet.Widgets.MeterNeedleType)
        MeterNeedle6.NeedleName = "needle1"
        MeterNeedle6.WidthAtBase = 1
        Meter4.NeedleList.Add(MeterNeedle6)
        Meter4.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Meter4.ScaleOffsetDirection = CType(4, GraphicsServer.GSNet.Widgets.ScaleOffsetDirection)
        Meter4.ScaleValueMax = 300.0R
        Meter4.Size = New System.Drawing.Size(228, 164)
        Meter4.StartAngle = 200
        Meter4.SweepAngle = 140
        Meter4.TickDrawStyle = CType(2, GraphicsServer.GSNet.Charting.TickDrawStyle)
        Meter4.TickLineProperties.Thickness = 2.0!
        Me.VbWidgetPReativa.Widget.DeviceList.Add(Meter4)
        Me.VbWidgetPReativa.Widget.Size = New System.Drawing.Size(236, 171)
        '
        'VbWidgetPAtiva
        '
        Me.VbWidgetPAtiva.EnableCopyButton = False
        Me.VbWidgetPAtiva.Enabled = False
        Me.VbWidgetPAtiva.EnableDesignTimeDragResize = False
        Me.VbWidgetPAtiva.EnablePrintButton = False
        Me.VbWidgetPAtiva.EnableSaveButton = False
        Me.VbWidgetPAtiva.Location = New System.Drawing.Point(713, 302)
        Me.VbWidgetPAtiva.Name = "VbWidgetPAtiva"
        Me.VbWidgetPAtiva.Size = New System.Drawing.Size(236, 171)
        Me.VbWidgetPAtiva.TabIndex = 6
        Me.VbWidgetPAtiva.Visible = False
        Me.VbWidgetPAtiva.Widget.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        Meter5.Background.Color = System.Drawing.Color.WhiteSmoke
        Meter5.Border.BorderType = CType(1, GraphicsServer.GSNet.Charting.BorderType)
        WidgetBorderLabel9.RelativeLocation = CType(10, GraphicsServer.GSNet.Charting.RelativeLocation)
        WidgetBorderLabel9.Text = "Potência Ativa"
        WidgetBorderLabel9.TextFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        WidgetBorderLabel10.Name = "NeedleValue"
        WidgetBorderLabel10.Text = ",0 watts"
        WidgetBorderLabel10.TextFormat.Color = System.Drawing.Color.Red
        Meter5.BorderLabelList.Add(WidgetBorderLabel9)
        Meter5.BorderLabelList.Add(WidgetBorderLabel10)
        Meter5.DeviceName = "Meter - Instrumentation"
        Meter5.Location = New System.Drawing.Point(4, 3)
        Meter5.MajorTicks = 7
        Meter5.MarginTop = 60
        Meter5.MinorTicks = 3
        MeterNeedle7.Background.Color = System.Drawing.Color.Red
        MeterNeedle7.BorderLabelName = "NeedleValue"
        MeterNeedle7.LabelFormatMask = "#.0 watts"
        MeterNeedle7.MeterNeedleType = CType(20, GraphicsServer.GSNet.Widgets.MeterNeedleType)
        MeterNeedle7.NeedleName = "needle1"
        MeterNeedle7.WidthAtBase = 1
        Meter5.NeedleList.Add(MeterNeedle7)
        Meter5.ScaleLabelProperties.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Meter5.ScaleOffsetDirection = CType(4, GraphicsServer.GSNet.Widgets.ScaleOffsetDirection)
        Meter5.ScaleValueMax = 300.0R
        Meter5.Size = New System.Drawing.Size(228, 164)
        Meter5.StartAngle = 200
        Meter5.SweepAngle = 140
        Meter5.TickDrawStyle = CType(2, GraphicsServer.GSNet.Charting.TickDrawStyle)
        Meter5.TickLineProperties.Thickness = 2.0!
        Me.VbWidgetPAtiva.Widget.DeviceList.Add(Meter5)
        Me.VbWidgetPAtiva.Widget.Size = New System.Drawing.Size(236, 171)
        '
        'cmdConfigEscala
        '
        Me.cmdConfigEscala.Location = New System.Drawing.Point(510, 12)
        Me.cmdConfigEscala.Name = "cmdConfigEscala"
        Me.cmdConfigEscala.Size = New System.Drawing.Size(93, 23)
        Me.cmdConfigEscala.TabIndex = 7
        Me.cmdConfigEscala.Text = "Ajuste Escala"
        Me.cmdConfigEscala.UseVisualStyleBackColor = True
        '
        'frmXM101_MonitPot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 200)
        Me.Controls.Add(Me.cmdConfigEscala)
        Me.Controls.Add(Me.VbWidgetPAtiva)
        Me.Controls.Add(Me.VbWidgetPReativa)
        Me.Controls.Add(Me.VbWidgetPAparente)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLiga)
        Me.Controls.Add(Me.VbWidgetVac)
        Me.Controls.Add(Me.VbWidgetIac)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmXM101_MonitPot"
        Me.Text = "XM101 - Monitoração"
        CType(Me.VbWidgetVac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetIac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetPAparente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetPReativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetPAtiva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdLiga As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents VbWidgetVac As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetIac As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetPAparente As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetPReativa As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWidgetPAtiva As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdConfigEscala As System.Windows.Forms.Button
End Class
