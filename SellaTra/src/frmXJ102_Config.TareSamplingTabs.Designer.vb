Partial Class frmXJ102_Config
    Inherits System.Windows.Forms.Form


    'Esta chamada é exigida pelo Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb5 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb

        Me.Panel15.Controls.Add(Me.nUpDowHisterese16)
        Me.Panel15.Controls.Add(Me.Label86)
        Me.Panel15.Controls.Add(Me.cmbAlarme16)
        Me.Panel15.Controls.Add(Me.Label87)
        Me.Panel15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel15.Location = New System.Drawing.Point(15, 19)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel15.Size = New System.Drawing.Size(181, 191)
        Me.Panel15.TabIndex = 29
        Me.Panel15.TabStop = True
        'nUpDowA16PreMassa
        Me.nUpDowA16PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA16PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA16PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA16PreMassa.Name = "nUpDowA16PreMassa"
        Me.nUpDowA16PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16PreMassa.TabIndex = 1003
        'Label103
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(3, 162)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(60, 13)
        Me.Label103.TabIndex = 1004
        Me.Label103.Text = "Pré Massa:"
        'nUpDowA16TEspera2
        Me.nUpDowA16TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA16TEspera2.Name = "nUpDowA16TEspera2"
        Me.nUpDowA16TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16TEspera2.TabIndex = 23
        'Label83
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(3, 104)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(52, 13)
        Me.Label83.TabIndex = 24
        Me.Label83.Text = "Tempo 2:"
        'nUpDowA16SetPoint
        Me.nUpDowA16SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA16SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA16SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA16SetPoint.Name = "nUpDowA16SetPoint"
        Me.nUpDowA16SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16SetPoint.TabIndex = 11
        'Label84
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(3, 133)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(53, 13)
        Me.Label84.TabIndex = 22
        Me.Label84.Text = "Set Point:"
        'nUpDowA16TEspera1
        Me.nUpDowA16TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA16TEspera1.Name = "nUpDowA16TEspera1"
        Me.nUpDowA16TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16TEspera1.TabIndex = 1000
        'Label85
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(3, 74)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(52, 13)
        Me.Label85.TabIndex = 21
        Me.Label85.Text = "Tempo 1:"
        'nUpDowHisterese16
        Me.nUpDowHisterese16.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese16.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese16.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese16.Name = "nUpDowHisterese16"
        Me.nUpDowHisterese16.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese16.TabIndex = 8
        'Label86
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(3, 43)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(54, 13)
        Me.Label86.TabIndex = 20
        Me.Label86.Text = "Histerese:"
        'cmbAlarme16
        Me.cmbAlarme16.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme16.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme16.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme16.Name = "cmbAlarme16"
        Me.cmbAlarme16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme16.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme16.TabIndex = 8
        'Label87
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(3, 12)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(70, 13)
        Me.Label87.TabIndex = 19
        Me.Label87.Text = "Cond Alarme:"
        'tabTara
        Me.tabTara.Controls.Add(Me.GroupBox6)
        Me.tabTara.Controls.Add(Me.VbWidgetWin1)
        Me.tabTara.Controls.Add(Me.GroupBox3)
        Me.tabTara.Controls.Add(Me.GroupBox2)
        Me.tabTara.Location = New System.Drawing.Point(4, 22)
        Me.tabTara.Name = "tabTara"
        Me.tabTara.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTara.Size = New System.Drawing.Size(582, 409)
        Me.tabTara.TabIndex = 6
        Me.tabTara.Text = "Tara"
        Me.tabTara.UseVisualStyleBackColor = True
        'GroupBox6
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.cmbPontoDecimal)
        Me.GroupBox6.ForeColor = System.Drawing.Color.OrangeRed
        Me.GroupBox6.Location = New System.Drawing.Point(422, 313)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(114, 74)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ponto Decimal"
        Me.GroupBox6.Visible = False
        'cmbPontoDecimal
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(6, 31)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(81, 21)
        Me.cmbPontoDecimal.TabIndex = 42
        'VbWidgetWin1
        Me.VbWidgetWin1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin1.EnableCopyButton = False
        Me.VbWidgetWin1.Enabled = False
        Me.VbWidgetWin1.EnableDesignTimeDragResize = False
        Me.VbWidgetWin1.EnablePrintButton = False
        Me.VbWidgetWin1.EnableSaveButton = False
        Me.VbWidgetWin1.Location = New System.Drawing.Point(386, 60)
        Me.VbWidgetWin1.LockWidgetObjects = True
        Me.VbWidgetWin1.Name = "VbWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin1.TabIndex = 4
        Me.VbWidgetWin1.Visible = False
        Me.VbWidgetWin1.Widget.Background.Transparency = 100
        'StopLight3
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        'Bulb4
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Circular
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Circular
        StopLight3.BulbList.Add(Bulb4)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin1.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetWin1.Widget.Size = New System.Drawing.Size(100, 100)
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.cmdEnviarResetPeso)
        Me.GroupBox3.Controls.Add(Me.cmbResetPeso)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(194, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(169, 98)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Reset Peso"
        'cmdEnviarResetPeso
        Me.cmdEnviarResetPeso.Location = New System.Drawing.Point(16, 57)
        Me.cmdEnviarResetPeso.Name = "cmdEnviarResetPeso"
        Me.cmdEnviarResetPeso.Size = New System.Drawing.Size(134, 29)
        Me.cmdEnviarResetPeso.TabIndex = 27
        Me.cmdEnviarResetPeso.Text = "Enviar"
        Me.cmdEnviarResetPeso.UseVisualStyleBackColor = True
        'cmbResetPeso
        Me.cmbResetPeso.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResetPeso.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResetPeso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResetPeso.Location = New System.Drawing.Point(16, 30)
        Me.cmbResetPeso.Name = "cmbResetPeso"
        Me.cmbResetPeso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResetPeso.Size = New System.Drawing.Size(134, 21)
        Me.cmbResetPeso.TabIndex = 3
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.cmdEnviarTara)
        Me.GroupBox2.Controls.Add(Me.VbStatusBalTarada)
        Me.GroupBox2.Controls.Add(Me.cmbTaraDestara)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(19, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(169, 98)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tara/Destara"
        'cmdEnviarTara
        Me.cmdEnviarTara.Location = New System.Drawing.Point(16, 57)
        Me.cmdEnviarTara.Name = "cmdEnviarTara"
        Me.cmdEnviarTara.Size = New System.Drawing.Size(83, 29)
        Me.cmdEnviarTara.TabIndex = 26
        Me.cmdEnviarTara.Text = "Enviar"
        Me.cmdEnviarTara.UseVisualStyleBackColor = True
        'VbStatusBalTarada
        Me.VbStatusBalTarada.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusBalTarada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusBalTarada.EnableCopyButton = False
        Me.VbStatusBalTarada.Enabled = False
        Me.VbStatusBalTarada.EnableDesignTimeDragResize = False
        Me.VbStatusBalTarada.EnablePrintButton = False
        Me.VbStatusBalTarada.EnableSaveButton = False
        Me.VbStatusBalTarada.Location = New System.Drawing.Point(117, 26)
        Me.VbStatusBalTarada.LockWidgetObjects = True
        Me.VbStatusBalTarada.Name = "VbStatusBalTarada"
        Me.VbStatusBalTarada.Size = New System.Drawing.Size(46, 40)
        Me.VbStatusBalTarada.TabIndex = 4
        Me.VbStatusBalTarada.Widget.Background.Transparency = 100
        'StopLight4
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        'Bulb5
        Bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.ActiveFill.Color = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Circular
        Bulb5.BulbName = "Stop"
        Bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Circular
        StopLight4.BulbList.Add(Bulb5)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusBalTarada.Widget.DeviceList.Add(StopLight4)
        Me.VbStatusBalTarada.Widget.Size = New System.Drawing.Size(100, 100)
        'cmbTaraDestara
        Me.cmbTaraDestara.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTaraDestara.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTaraDestara.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTaraDestara.Location = New System.Drawing.Point(16, 30)
        Me.cmbTaraDestara.Name = "cmbTaraDestara"
        Me.cmbTaraDestara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTaraDestara.Size = New System.Drawing.Size(81, 21)
        Me.cmbTaraDestara.TabIndex = 3
        'tabAmostragem
        Me.tabAmostragem.Controls.Add(Me.GroupBox20)
        Me.tabAmostragem.Location = New System.Drawing.Point(4, 22)
        Me.tabAmostragem.Name = "tabAmostragem"
        Me.tabAmostragem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAmostragem.Size = New System.Drawing.Size(582, 409)
        Me.tabAmostragem.TabIndex = 7
        Me.tabAmostragem.Text = "Amostragem"
        Me.tabAmostragem.UseVisualStyleBackColor = True
        'GroupBox20
        Me.GroupBox20.Controls.Add(Me.opt18bits)
        Me.GroupBox20.Controls.Add(Me.opt16bits)
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox20.Location = New System.Drawing.Point(20, 22)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(231, 115)
        Me.GroupBox20.TabIndex = 36
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Taxa de Amostragem"
        'opt18bits
        Me.opt18bits.AutoSize = True
        Me.opt18bits.Location = New System.Drawing.Point(16, 69)
        Me.opt18bits.Name = "opt18bits"
        Me.opt18bits.Size = New System.Drawing.Size(194, 17)
        Me.opt18bits.TabIndex = 1
        Me.opt18bits.TabStop = True
        Me.opt18bits.Text = "3.75 Amostras por segundo (18 bits)"
        Me.opt18bits.UseVisualStyleBackColor = True
        'opt16bits
        Me.opt16bits.AutoSize = True
        Me.opt16bits.Location = New System.Drawing.Point(16, 31)
        Me.opt16bits.Name = "opt16bits"
        Me.opt16bits.Size = New System.Drawing.Size(185, 17)
        Me.opt16bits.TabIndex = 0
        Me.opt16bits.TabStop = True
        Me.opt16bits.Text = "15 Amostras por segundo (16 bits)"
        Me.opt16bits.UseVisualStyleBackColor = True
        'cmdfechar
        Me.cmdfechar.Location = New System.Drawing.Point(509, 457)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdfechar.TabIndex = 5
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        'errProvTextoIndicativo
        Me.errProvTextoIndicativo.ContainerControl = Me
        'frmXJ102_Config
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 496)
        Me.Controls.Add(Me.tabXJ102)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmXJ102_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XJ102 Configuração"
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXJ102.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nUDPesoInstavel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.tabRetrans.ResumeLayout(False)
        Me.gbTipoRetransmissao1.ResumeLayout(False)
        Me.gbTipoRetransmissao1.PerformLayout()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarmes.ResumeLayout(False)
        Me.tabAlarmesDetalhes.ResumeLayout(False)
        Me.tabAlame1.ResumeLayout(False)
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowA1PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUpDowA2PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nUpDowA3PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nUpDowA4PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.nUpDowA5PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame6.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.nUpDowA6PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nUpDowA7PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame8.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.nUpDowA8PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame9.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.nUpDowA9PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame10.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.nUpDowA10PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame11.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.nUpDowA11PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame12.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.nUpDowA12PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame13.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.nUpDowA13PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme14.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.nUpDowA14PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme15.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.nUpDowA15PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme16.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.nUpDowA16PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTara.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAmostragem.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
