<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM112_MonitoraStatus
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
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.gbReles = New System.Windows.Forms.GroupBox
        Me.gbRele1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.VbWidgetStatusSensor = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetStatusMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbReles.SuspendLayout()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(15, 48)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.cmdForceRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele1)
        Me.gbReles.Location = New System.Drawing.Point(179, 12)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(110, 158)
        Me.gbReles.TabIndex = 28
        Me.gbReles.TabStop = False
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(6, 83)
        Me.gbRele1.Name = "gbRele1"
        Me.gbRele1.Size = New System.Drawing.Size(60, 62)
        Me.gbRele1.TabIndex = 17
        Me.gbRele1.TabStop = False
        Me.gbRele1.Text = "Rele 1"
        '
        'VbWidgetRele1
        '
        Me.VbWidgetRele1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele1.EnableCopyButton = False
        Me.VbWidgetRele1.Enabled = False
        Me.VbWidgetRele1.EnableDesignTimeDragResize = False
        Me.VbWidgetRele1.EnablePrintButton = False
        Me.VbWidgetRele1.EnableSaveButton = False
        Me.VbWidgetRele1.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetRele1.LockWidgetObjects = True
        Me.VbWidgetRele1.Name = "VbWidgetRele1"
        Me.VbWidgetRele1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele1.TabIndex = 2
        Me.VbWidgetRele1.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(15, 15)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(304, 27)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbRele1)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(93, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(80, 158)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 15)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "Alarme 1"
        '
        'VbWidgetAl1C1
        '
        Me.VbWidgetAl1C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C1.EnableCopyButton = False
        Me.VbWidgetAl1C1.Enabled = False
        Me.VbWidgetAl1C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C1.EnablePrintButton = False
        Me.VbWidgetAl1C1.EnableSaveButton = False
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb3.ActiveFill.Color = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        Bulb3.BulbName = "Stop"
        Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        StopLight1.BulbList.Add(Bulb3)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(80, 158)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status Falha"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VbWidgetStatusSensor)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sensor"
        '
        'VbWidgetStatusSensor
        '
        Me.VbWidgetStatusSensor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusSensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusSensor.EnableCopyButton = False
        Me.VbWidgetStatusSensor.Enabled = False
        Me.VbWidgetStatusSensor.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusSensor.EnablePrintButton = False
        Me.VbWidgetStatusSensor.EnableSaveButton = False
        Me.VbWidgetStatusSensor.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetStatusSensor.LockWidgetObjects = True
        Me.VbWidgetStatusSensor.Name = "VbWidgetStatusSensor"
        Me.VbWidgetStatusSensor.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusSensor.TabIndex = 2
        Me.VbWidgetStatusSensor.Widget.Background.Transparency = 100
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb7.ActiveFill.Color = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        Bulb7.BulbName = "Stop"
        Bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        StopLight3.BulbList.Add(Bulb7)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusSensor.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetStatusSensor.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetStatusMem)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(64, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Memória"
        '
        'VbWidgetStatusMem
        '
        Me.VbWidgetStatusMem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusMem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusMem.EnableCopyButton = False
        Me.VbWidgetStatusMem.Enabled = False
        Me.VbWidgetStatusMem.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusMem.EnablePrintButton = False
        Me.VbWidgetStatusMem.EnableSaveButton = False
        Me.VbWidgetStatusMem.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetStatusMem.LockWidgetObjects = True
        Me.VbWidgetStatusMem.Name = "VbWidgetStatusMem"
        Me.VbWidgetStatusMem.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusMem.TabIndex = 2
        Me.VbWidgetStatusMem.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb8.ActiveFill.Color = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        Bulb8.BulbName = "Stop"
        Bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        Bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Center
        StopLight4.BulbList.Add(Bulb8)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusMem.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetStatusMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmXM112_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 178)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbAlarme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmXM112_MonitoraStatus"
        Me.Text = "XM112 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetStatusSensor As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetStatusMem As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
