<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKM710_MonitoraStatus
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
Dim Bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
Me.gbStatusEntradaDigital = New System.Windows.Forms.GroupBox
Me.lblStatusEnDig = New System.Windows.Forms.Label
Me.gbEntradaDigital = New System.Windows.Forms.GroupBox
Me.VbWidgetSEnDig = New GraphicsServer.GSNet.Widgets.VBWidgetWin
Me.gdbStatusAlarm = New System.Windows.Forms.GroupBox
Me.lblStatusAlarme = New System.Windows.Forms.Label
Me.GroupBox2 = New System.Windows.Forms.GroupBox
Me.VbWidgetSAlarme = New GraphicsServer.GSNet.Widgets.VBWidgetWin
Me.gbStatusModoAutoManual = New System.Windows.Forms.GroupBox
Me.lblStatusAutoManual = New System.Windows.Forms.Label
Me.GroupBox4 = New System.Windows.Forms.GroupBox
Me.Label1 = New System.Windows.Forms.Label
Me.VbWidgetSAutoManual = New GraphicsServer.GSNet.Widgets.VBWidgetWin
Me.cmdClose = New System.Windows.Forms.Button
Me.gbResetRele = New System.Windows.Forms.GroupBox
Me.lblSetReset = New System.Windows.Forms.Label
Me.GroupBox1 = New System.Windows.Forms.GroupBox
Me.VbWidgetSetReset = New GraphicsServer.GSNet.Widgets.VBWidgetWin
Me.cmdResetRele = New System.Windows.Forms.Button
Me.cmdSetRele = New System.Windows.Forms.Button
Me.gbStatusEntradaDigital.SuspendLayout()
Me.gbEntradaDigital.SuspendLayout()
CType(Me.VbWidgetSEnDig, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gdbStatusAlarm.SuspendLayout()
Me.GroupBox2.SuspendLayout()
CType(Me.VbWidgetSAlarme, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gbStatusModoAutoManual.SuspendLayout()
Me.GroupBox4.SuspendLayout()
CType(Me.VbWidgetSAutoManual, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gbResetRele.SuspendLayout()
Me.GroupBox1.SuspendLayout()
CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'gbStatusEntradaDigital
'
Me.gbStatusEntradaDigital.Controls.Add(Me.lblStatusEnDig)
Me.gbStatusEntradaDigital.Controls.Add(Me.gbEntradaDigital)
Me.gbStatusEntradaDigital.Location = New System.Drawing.Point(12, 12)
Me.gbStatusEntradaDigital.Name = "gbStatusEntradaDigital"
Me.gbStatusEntradaDigital.Size = New System.Drawing.Size(135, 134)
Me.gbStatusEntradaDigital.TabIndex = 1
Me.gbStatusEntradaDigital.TabStop = False
Me.gbStatusEntradaDigital.Text = "Status Entrada Digital"
'
'lblStatusEnDig
'
Me.lblStatusEnDig.AutoSize = True
Me.lblStatusEnDig.Location = New System.Drawing.Point(36, 106)
Me.lblStatusEnDig.Name = "lblStatusEnDig"
Me.lblStatusEnDig.Size = New System.Drawing.Size(76, 13)
Me.lblStatusEnDig.TabIndex = 7
Me.lblStatusEnDig.Text = "lblStatusEnDig"
'
'gbEntradaDigital
'
Me.gbEntradaDigital.Controls.Add(Me.VbWidgetSEnDig)
Me.gbEntradaDigital.Location = New System.Drawing.Point(33, 28)
Me.gbEntradaDigital.Name = "gbEntradaDigital"
Me.gbEntradaDigital.Size = New System.Drawing.Size(60, 62)
Me.gbEntradaDigital.TabIndex = 5
Me.gbEntradaDigital.TabStop = False
'
'VbWidgetSEnDig
'
Me.VbWidgetSEnDig.Anchor = System.Windows.Forms.AnchorStyles.None
Me.VbWidgetSEnDig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.VbWidgetSEnDig.EnableCopyButton = False
Me.VbWidgetSEnDig.Enabled = False
Me.VbWidgetSEnDig.EnableDesignTimeDragResize = False
Me.VbWidgetSEnDig.EnablePrintButton = False
Me.VbWidgetSEnDig.EnableSaveButton = False
Me.VbWidgetSEnDig.Location = New System.Drawing.Point(6, 13)
Me.VbWidgetSEnDig.LockWidgetObjects = True
Me.VbWidgetSEnDig.Name = "VbWidgetSEnDig"
Me.VbWidgetSEnDig.Size = New System.Drawing.Size(46, 43)
Me.VbWidgetSEnDig.TabIndex = 2
Me.VbWidgetSEnDig.Widget.Background.Transparency = CType(100, Short)
StopLight1.Background.Color = System.Drawing.Color.Transparent
StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
StopLight1.Background.Transparency = CType(100, Short)
Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb1.ActiveFill.Color = System.Drawing.Color.Red
Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
Bulb1.BulbName = "Stop"
Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
StopLight1.BulbList.Add(Bulb1)
StopLight1.DeviceName = "StopLight "
StopLight1.Location = New System.Drawing.Point(-18, -18)
StopLight1.MarginBottom = 20
StopLight1.MarginLeft = 20
StopLight1.MarginRight = 20
StopLight1.MarginTop = 20
StopLight1.Size = New System.Drawing.Size(79, 77)
Me.VbWidgetSEnDig.Widget.DeviceList.Add(StopLight1)
Me.VbWidgetSEnDig.Widget.Size = New System.Drawing.Size(100, 100)
'
'gdbStatusAlarm
'
Me.gdbStatusAlarm.Controls.Add(Me.lblStatusAlarme)
Me.gdbStatusAlarm.Controls.Add(Me.GroupBox2)
Me.gdbStatusAlarm.Location = New System.Drawing.Point(153, 12)
Me.gdbStatusAlarm.Name = "gdbStatusAlarm"
Me.gdbStatusAlarm.Size = New System.Drawing.Size(135, 134)
Me.gdbStatusAlarm.TabIndex = 6
Me.gdbStatusAlarm.TabStop = False
Me.gdbStatusAlarm.Text = "Status Alarme Canal 1"
'
'lblStatusAlarme
'
Me.lblStatusAlarme.AutoSize = True
Me.lblStatusAlarme.Location = New System.Drawing.Point(36, 106)
Me.lblStatusAlarme.Name = "lblStatusAlarme"
Me.lblStatusAlarme.Size = New System.Drawing.Size(79, 13)
Me.lblStatusAlarme.TabIndex = 7
Me.lblStatusAlarme.Text = "lblStatusAlarme"
'
'GroupBox2
'
Me.GroupBox2.Controls.Add(Me.VbWidgetSAlarme)
Me.GroupBox2.Location = New System.Drawing.Point(33, 28)
Me.GroupBox2.Name = "GroupBox2"
Me.GroupBox2.Size = New System.Drawing.Size(60, 62)
Me.GroupBox2.TabIndex = 5
Me.GroupBox2.TabStop = False
'
'VbWidgetSAlarme
'
Me.VbWidgetSAlarme.Anchor = System.Windows.Forms.AnchorStyles.None
Me.VbWidgetSAlarme.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.VbWidgetSAlarme.EnableCopyButton = False
Me.VbWidgetSAlarme.Enabled = False
Me.VbWidgetSAlarme.EnableDesignTimeDragResize = False
Me.VbWidgetSAlarme.EnablePrintButton = False
Me.VbWidgetSAlarme.EnableSaveButton = False
Me.VbWidgetSAlarme.Location = New System.Drawing.Point(6, 13)
Me.VbWidgetSAlarme.LockWidgetObjects = True
Me.VbWidgetSAlarme.Name = "VbWidgetSAlarme"
Me.VbWidgetSAlarme.Size = New System.Drawing.Size(46, 43)
Me.VbWidgetSAlarme.TabIndex = 2
Me.VbWidgetSAlarme.Widget.Background.Transparency = CType(100, Short)
StopLight2.Background.Color = System.Drawing.Color.Transparent
StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
StopLight2.Background.Transparency = CType(100, Short)
Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb2.ActiveFill.Color = System.Drawing.Color.Red
Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
Bulb2.BulbName = "Stop"
Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
StopLight2.BulbList.Add(Bulb2)
StopLight2.DeviceName = "StopLight "
StopLight2.Location = New System.Drawing.Point(-18, -18)
StopLight2.MarginBottom = 20
StopLight2.MarginLeft = 20
StopLight2.MarginRight = 20
StopLight2.MarginTop = 20
StopLight2.Size = New System.Drawing.Size(79, 77)
Me.VbWidgetSAlarme.Widget.DeviceList.Add(StopLight2)
Me.VbWidgetSAlarme.Widget.Size = New System.Drawing.Size(100, 100)
'
'gbStatusModoAutoManual
'
Me.gbStatusModoAutoManual.Controls.Add(Me.lblStatusAutoManual)
Me.gbStatusModoAutoManual.Controls.Add(Me.GroupBox4)
Me.gbStatusModoAutoManual.Location = New System.Drawing.Point(294, 12)
Me.gbStatusModoAutoManual.Name = "gbStatusModoAutoManual"
Me.gbStatusModoAutoManual.Size = New System.Drawing.Size(135, 134)
Me.gbStatusModoAutoManual.TabIndex = 19
Me.gbStatusModoAutoManual.TabStop = False
Me.gbStatusModoAutoManual.Text = "Status Auto/Manual"
'
'lblStatusAutoManual
'
Me.lblStatusAutoManual.AutoSize = True
Me.lblStatusAutoManual.Location = New System.Drawing.Point(36, 106)
Me.lblStatusAutoManual.Name = "lblStatusAutoManual"
Me.lblStatusAutoManual.Size = New System.Drawing.Size(63, 13)
Me.lblStatusAutoManual.TabIndex = 6
Me.lblStatusAutoManual.Text = "lblStatusAM"
'
'GroupBox4
'
Me.GroupBox4.Controls.Add(Me.Label1)
Me.GroupBox4.Controls.Add(Me.VbWidgetSAutoManual)
Me.GroupBox4.Location = New System.Drawing.Point(33, 28)
Me.GroupBox4.Name = "GroupBox4"
Me.GroupBox4.Size = New System.Drawing.Size(60, 62)
Me.GroupBox4.TabIndex = 5
Me.GroupBox4.TabStop = False
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Location = New System.Drawing.Point(0, 64)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(63, 13)
Me.Label1.TabIndex = 8
Me.Label1.Text = "lblStatusAM"
'
'VbWidgetSAutoManual
'
Me.VbWidgetSAutoManual.Anchor = System.Windows.Forms.AnchorStyles.None
Me.VbWidgetSAutoManual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.VbWidgetSAutoManual.EnableCopyButton = False
Me.VbWidgetSAutoManual.Enabled = False
Me.VbWidgetSAutoManual.EnableDesignTimeDragResize = False
Me.VbWidgetSAutoManual.EnablePrintButton = False
Me.VbWidgetSAutoManual.EnableSaveButton = False
Me.VbWidgetSAutoManual.Location = New System.Drawing.Point(6, 13)
Me.VbWidgetSAutoManual.LockWidgetObjects = True
Me.VbWidgetSAutoManual.Name = "VbWidgetSAutoManual"
Me.VbWidgetSAutoManual.Size = New System.Drawing.Size(46, 43)
Me.VbWidgetSAutoManual.TabIndex = 2
Me.VbWidgetSAutoManual.Widget.Background.Transparency = CType(100, Short)
StopLight3.Background.Color = System.Drawing.Color.Transparent
StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
StopLight3.Background.Transparency = CType(100, Short)
Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb3.ActiveFill.Color = System.Drawing.Color.Red
Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
Bulb3.BulbName = "Stop"
Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
StopLight3.BulbList.Add(Bulb3)
StopLight3.DeviceName = "StopLight "
StopLight3.Location = New System.Drawing.Point(-18, -18)
StopLight3.MarginBottom = 20
StopLight3.MarginLeft = 20
StopLight3.MarginRight = 20
StopLight3.MarginTop = 20
StopLight3.Size = New System.Drawing.Size(79, 77)
Me.VbWidgetSAutoManual.Widget.DeviceList.Add(StopLight3)
Me.VbWidgetSAutoManual.Widget.Size = New System.Drawing.Size(100, 100)
'
'cmdClose
'
Me.cmdClose.Location = New System.Drawing.Point(502, 162)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.Size = New System.Drawing.Size(83, 29)
Me.cmdClose.TabIndex = 21
Me.cmdClose.Text = "Fechar"
Me.cmdClose.UseVisualStyleBackColor = True
'
'gbResetRele
'
Me.gbResetRele.Controls.Add(Me.lblSetReset)
Me.gbResetRele.Controls.Add(Me.GroupBox1)
Me.gbResetRele.Controls.Add(Me.cmdResetRele)
Me.gbResetRele.Controls.Add(Me.cmdSetRele)
Me.gbResetRele.Location = New System.Drawing.Point(435, 12)
Me.gbResetRele.Name = "gbResetRele"
Me.gbResetRele.Size = New System.Drawing.Size(150, 133)
Me.gbResetRele.TabIndex = 22
Me.gbResetRele.TabStop = False
Me.gbResetRele.Text = "Set/Reset Rele"
'
'lblSetReset
'
Me.lblSetReset.AutoSize = True
Me.lblSetReset.Location = New System.Drawing.Point(3, 106)
Me.lblSetReset.Name = "lblSetReset"
Me.lblSetReset.Size = New System.Drawing.Size(61, 13)
Me.lblSetReset.TabIndex = 7
Me.lblSetReset.Text = "lblSetReset"
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.VbWidgetSetReset)
Me.GroupBox1.Location = New System.Drawing.Point(6, 28)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(60, 62)
Me.GroupBox1.TabIndex = 7
Me.GroupBox1.TabStop = False
'
'VbWidgetSetReset
'
Me.VbWidgetSetReset.Anchor = System.Windows.Forms.AnchorStyles.None
Me.VbWidgetSetReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.VbWidgetSetReset.EnableCopyButton = False
Me.VbWidgetSetReset.Enabled = False
Me.VbWidgetSetReset.EnableDesignTimeDragResize = False
Me.VbWidgetSetReset.EnablePrintButton = False
Me.VbWidgetSetReset.EnableSaveButton = False
Me.VbWidgetSetReset.Location = New System.Drawing.Point(6, 13)
Me.VbWidgetSetReset.LockWidgetObjects = True
Me.VbWidgetSetReset.Name = "VbWidgetSetReset"
Me.VbWidgetSetReset.Size = New System.Drawing.Size(46, 43)
Me.VbWidgetSetReset.TabIndex = 2
Me.VbWidgetSetReset.Widget.Background.Transparency = CType(100, Short)
StopLight4.Background.Color = System.Drawing.Color.Transparent
StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
StopLight4.Background.Transparency = CType(100, Short)
Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb4.ActiveFill.Color = System.Drawing.Color.Red
Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
Bulb4.BulbName = "Stop"
Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.RectangleCenter
StopLight4.BulbList.Add(Bulb4)
StopLight4.DeviceName = "StopLight "
StopLight4.Location = New System.Drawing.Point(-18, -18)
StopLight4.MarginBottom = 20
StopLight4.MarginLeft = 20
StopLight4.MarginRight = 20
StopLight4.MarginTop = 20
StopLight4.Size = New System.Drawing.Size(79, 77)
Me.VbWidgetSetReset.Widget.DeviceList.Add(StopLight4)
Me.VbWidgetSetReset.Widget.Size = New System.Drawing.Size(100, 100)
'
'cmdResetRele
'
Me.cmdResetRele.Location = New System.Drawing.Point(81, 71)
Me.cmdResetRele.Name = "cmdResetRele"
Me.cmdResetRele.Size = New System.Drawing.Size(52, 28)
Me.cmdResetRele.TabIndex = 1
Me.cmdResetRele.Text = "RESET"
Me.cmdResetRele.UseVisualStyleBackColor = True
'
'cmdSetRele
'
Me.cmdSetRele.Location = New System.Drawing.Point(81, 28)
Me.cmdSetRele.Name = "cmdSetRele"
Me.cmdSetRele.Size = New System.Drawing.Size(52, 27)
Me.cmdSetRele.TabIndex = 0
Me.cmdSetRele.Text = "SET"
Me.cmdSetRele.UseVisualStyleBackColor = True
'
'frmKM710_MonitoraStatus
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(594, 203)
Me.Controls.Add(Me.gbResetRele)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.gbStatusModoAutoManual)
Me.Controls.Add(Me.gdbStatusAlarm)
Me.Controls.Add(Me.gbStatusEntradaDigital)
Me.Name = "frmKM710_MonitoraStatus"
Me.Text = "Monitorar Status"
Me.gbStatusEntradaDigital.ResumeLayout(False)
Me.gbStatusEntradaDigital.PerformLayout()
Me.gbEntradaDigital.ResumeLayout(False)
CType(Me.VbWidgetSEnDig, System.ComponentModel.ISupportInitialize).EndInit()
Me.gdbStatusAlarm.ResumeLayout(False)
Me.gdbStatusAlarm.PerformLayout()
Me.GroupBox2.ResumeLayout(False)
CType(Me.VbWidgetSAlarme, System.ComponentModel.ISupportInitialize).EndInit()
Me.gbStatusModoAutoManual.ResumeLayout(False)
Me.gbStatusModoAutoManual.PerformLayout()
Me.GroupBox4.ResumeLayout(False)
Me.GroupBox4.PerformLayout()
CType(Me.VbWidgetSAutoManual, System.ComponentModel.ISupportInitialize).EndInit()
Me.gbResetRele.ResumeLayout(False)
Me.gbResetRele.PerformLayout()
Me.GroupBox1.ResumeLayout(False)
CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents gbStatusEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents gbEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSEnDig As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAlarme As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbStatusModoAutoManual As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAutoManual As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusEnDig As System.Windows.Forms.Label
    Friend WithEvents lblStatusAlarme As System.Windows.Forms.Label
    Friend WithEvents lblStatusAutoManual As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents gbResetRele As System.Windows.Forms.GroupBox
    Friend WithEvents cmdResetRele As System.Windows.Forms.Button
    Friend WithEvents cmdSetRele As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSetReset As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSetReset As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
