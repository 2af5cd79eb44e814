<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI200_MonitoraStatus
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
        Dim grpCh1Rele3Stop As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele3Bulb0 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim grpCh1Rele2Stop As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele2Bulb0 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim GrpCh1Rele1Stop As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Rele1Bulb0 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim grpCh1Stop As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim grpCh1Bulb0 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.cmdForceRele2 = New System.Windows.Forms.Button
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.cmdResetRele2 = New System.Windows.Forms.Button
        Me.gbReles = New System.Windows.Forms.GroupBox
        Me.gbRele2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbRele1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdLeitura = New System.Windows.Forms.Button
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbReles.SuspendLayout()
        Me.gbRele2.SuspendLayout()
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(322, 45)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 31
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(322, 12)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(234, 45)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 29
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.gbRele2)
        Me.gbReles.Controls.Add(Me.gbRele1)
        Me.gbReles.Location = New System.Drawing.Point(115, 12)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(94, 197)
        Me.gbReles.TabIndex = 28
        Me.gbReles.TabStop = False
        '
        'gbRele2
        '
        Me.gbRele2.Controls.Add(Me.VbWidgetRele2)
        Me.gbRele2.Location = New System.Drawing.Point(19, 122)
        Me.gbRele2.Name = "gbRele2"
        Me.gbRele2.Size = New System.Drawing.Size(60, 62)
        Me.gbRele2.TabIndex = 18
        Me.gbRele2.TabStop = False
        Me.gbRele2.Text = "Rele 2"
        '
        'VbWidgetRele2
        '
        Me.VbWidgetRele2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele2.EnableCopyButton = False
        Me.VbWidgetRele2.Enabled = False
        Me.VbWidgetRele2.EnableDesignTimeDragResize = False
        Me.VbWidgetRele2.EnablePrintButton = False
        Me.VbWidgetRele2.EnableSaveButton = False
        Me.VbWidgetRele2.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetRele2.LockWidgetObjects = True
        Me.VbWidgetRele2.Name = "VbWidgetRele2"
        Me.VbWidgetRele2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele2.TabIndex = 2
        Me.VbWidgetRele2.Widget.Background.Transparency = CType(100, Byte)
        grpCh1Rele3Stop.Background.Color = System.Drawing.Color.Transparent
        grpCh1Rele3Stop.Background.PatternBackgroundColor = System.Drawing.Color.Black
        grpCh1Rele3Stop.Background.PatternForegroundColor = System.Drawing.Color.Gold
        grpCh1Rele3Stop.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        grpCh1Rele3Stop.Background.Transparency = CType(100, Byte)
        grpCh1Rele3Bulb0.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele3Bulb0.ActiveFill.Color = System.Drawing.Color.Red
        grpCh1Rele3Bulb0.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        grpCh1Rele3Bulb0.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Rele3Bulb0.BulbName = "Stop"
        grpCh1Rele3Bulb0.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele3Bulb0.InactiveFill.Color = System.Drawing.Color.Gainsboro
        grpCh1Rele3Bulb0.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        grpCh1Rele3Bulb0.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Rele3Stop.BulbList.Add(grpCh1Rele3Bulb0)
        grpCh1Rele3Stop.DeviceName = "StopLight "
        grpCh1Rele3Stop.Location = New System.Drawing.Point(-18, -18)
        grpCh1Rele3Stop.MarginBottom = 20
        grpCh1Rele3Stop.MarginLeft = 20
        grpCh1Rele3Stop.MarginRight = 20
        grpCh1Rele3Stop.MarginTop = 20
        grpCh1Rele3Stop.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(grpCh1Rele3Stop)
        Me.VbWidgetRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(19, 19)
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
        Me.VbWidgetRele1.Widget.Background.Transparency = CType(100, Byte)
        grpCh1Rele2Stop.Background.Color = System.Drawing.Color.Transparent
        grpCh1Rele2Stop.Background.PatternBackgroundColor = System.Drawing.Color.Black
        grpCh1Rele2Stop.Background.PatternForegroundColor = System.Drawing.Color.Gold
        grpCh1Rele2Stop.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        grpCh1Rele2Stop.Background.Transparency = CType(100, Byte)
        grpCh1Rele2Bulb0.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele2Bulb0.ActiveFill.Color = System.Drawing.Color.Red
        grpCh1Rele2Bulb0.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        grpCh1Rele2Bulb0.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Rele2Bulb0.BulbName = "Stop"
        grpCh1Rele2Bulb0.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele2Bulb0.InactiveFill.Color = System.Drawing.Color.Gainsboro
        grpCh1Rele2Bulb0.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        grpCh1Rele2Bulb0.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Rele2Stop.BulbList.Add(grpCh1Rele2Bulb0)
        grpCh1Rele2Stop.DeviceName = "StopLight "
        grpCh1Rele2Stop.Location = New System.Drawing.Point(-18, -18)
        grpCh1Rele2Stop.MarginBottom = 20
        grpCh1Rele2Stop.MarginLeft = 20
        grpCh1Rele2Stop.MarginRight = 20
        grpCh1Rele2Stop.MarginTop = 20
        grpCh1Rele2Stop.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(grpCh1Rele2Stop)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(234, 117)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdLeitura
        '
        Me.cmdLeitura.Location = New System.Drawing.Point(234, 82)
        Me.cmdLeitura.Name = "cmdLeitura"
        Me.cmdLeitura.Size = New System.Drawing.Size(83, 29)
        Me.cmdLeitura.TabIndex = 26
        Me.cmdLeitura.Text = "Ler"
        Me.cmdLeitura.UseVisualStyleBackColor = True
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(234, 12)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme2.Location = New System.Drawing.Point(12, 115)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(85, 94)
        Me.gbAlarme2.TabIndex = 24
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(10, 19)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
        '
        'VbWidgetAl2C1
        '
        Me.VbWidgetAl2C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C1.EnableCopyButton = False
        Me.VbWidgetAl2C1.Enabled = False
        Me.VbWidgetAl2C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C1.EnablePrintButton = False
        Me.VbWidgetAl2C1.EnableSaveButton = False
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C1.TabIndex = 2
        Me.VbWidgetAl2C1.Widget.Background.Transparency = CType(100, Byte)
        grpCh1Stop.Background.Color = System.Drawing.Color.Transparent
        grpCh1Stop.Background.PatternBackgroundColor = System.Drawing.Color.Black
        grpCh1Stop.Background.PatternForegroundColor = System.Drawing.Color.Gold
        grpCh1Stop.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        grpCh1Stop.Background.Transparency = CType(100, Byte)
        grpCh1Bulb0.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Bulb0.ActiveFill.Color = System.Drawing.Color.Red
        grpCh1Bulb0.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        grpCh1Bulb0.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Bulb0.BulbName = "Stop"
        grpCh1Bulb0.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Bulb0.InactiveFill.Color = System.Drawing.Color.Gainsboro
        grpCh1Bulb0.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        grpCh1Bulb0.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Stop.BulbList.Add(grpCh1Bulb0)
        grpCh1Stop.DeviceName = "StopLight "
        grpCh1Stop.Location = New System.Drawing.Point(-18, -18)
        grpCh1Stop.MarginBottom = 20
        grpCh1Stop.MarginLeft = 20
        grpCh1Stop.MarginRight = 20
        grpCh1Stop.MarginTop = 20
        grpCh1Stop.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(grpCh1Stop)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(12, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(85, 97)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(12, 19)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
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
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        Me.VbWidgetAl1C1.Widget.Background.Transparency = CType(100, Byte)
        GrpCh1Rele1Stop.Background.Color = System.Drawing.Color.Transparent
        GrpCh1Rele1Stop.Background.PatternBackgroundColor = System.Drawing.Color.Black
        GrpCh1Rele1Stop.Background.PatternForegroundColor = System.Drawing.Color.Gold
        GrpCh1Rele1Stop.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        GrpCh1Rele1Stop.Background.Transparency = CType(100, Byte)
        grpCh1Rele1Bulb0.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele1Bulb0.ActiveFill.Color = System.Drawing.Color.Red
        grpCh1Rele1Bulb0.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        grpCh1Rele1Bulb0.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        grpCh1Rele1Bulb0.BulbName = "Stop"
        grpCh1Rele1Bulb0.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidBackground
        grpCh1Rele1Bulb0.InactiveFill.Color = System.Drawing.Color.Gainsboro
        grpCh1Rele1Bulb0.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        grpCh1Rele1Bulb0.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.SolidInAndOut
        GrpCh1Rele1Stop.BulbList.Add(grpCh1Rele1Bulb0)
        GrpCh1Rele1Stop.DeviceName = "StopLight "
        GrpCh1Rele1Stop.Location = New System.Drawing.Point(-18, -18)
        GrpCh1Rele1Stop.MarginBottom = 20
        GrpCh1Rele1Stop.MarginLeft = 20
        GrpCh1Rele1Stop.MarginRight = 20
        GrpCh1Rele1Stop.MarginTop = 20
        GrpCh1Rele1Stop.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(GrpCh1Rele1Stop)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmI200_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 238)
        Me.Controls.Add(Me.cmdForceRele2)
        Me.Controls.Add(Me.cmdForceRele1)
        Me.Controls.Add(Me.cmdResetRele2)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLeitura)
        Me.Controls.Add(Me.cmdResetRele1)
        Me.Controls.Add(Me.gbAlarme2)
        Me.Controls.Add(Me.gbAlarme1)
        Me.Name = "frmI200_MonitoraStatus"
        Me.Text = "I-200 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele2.ResumeLayout(False)
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents gbRele2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdLeitura As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
