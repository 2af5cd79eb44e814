Partial Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 24
        Me.Label48.Text = "Tempo 2:"
        Me.nUpDowA9SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA9SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA9SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA9SetPoint.Name = "nUpDowA9SetPoint"
        Me.nUpDowA9SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9SetPoint.TabIndex = 11
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 133)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 13)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "Set Point:"
        Me.nUpDowA9TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA9TEspera1.Name = "nUpDowA9TEspera1"
        Me.nUpDowA9TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9TEspera1.TabIndex = 1000
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 74)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 13)
        Me.Label50.TabIndex = 21
        Me.Label50.Text = "Tempo 1:"
        Me.nUpDowHisterese9.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese9.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese9.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese9.Name = "nUpDowHisterese9"
        Me.nUpDowHisterese9.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese9.TabIndex = 8
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 43)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 13)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "Histerese:"
        Me.cmbAlarme9.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme9.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme9.Name = "cmbAlarme9"
        Me.cmbAlarme9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme9.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme9.TabIndex = 8
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 12)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(70, 13)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "Cond Alarme:"
        Me.tabAlame10.Controls.Add(Me.GroupBox13)
        Me.tabAlame10.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame10.Name = "tabAlame10"
        Me.tabAlame10.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame10.TabIndex = 9
        Me.tabAlame10.Text = "Alarme 10"
        Me.tabAlame10.UseVisualStyleBackColor = True
        Me.GroupBox13.Controls.Add(Me.Panel9)
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox13.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox13.TabIndex = 34
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Configuração"
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.nUpDowA10PreMassa)
        Me.Panel9.Controls.Add(Me.Label97)
        Me.Panel9.Controls.Add(Me.nUpDowA10TEspera2)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Controls.Add(Me.nUpDowA10SetPoint)
        Me.Panel9.Controls.Add(Me.Label54)
        Me.Panel9.Controls.Add(Me.nUpDowA10TEspera1)
        Me.Panel9.Controls.Add(Me.Label55)
        Me.Panel9.Controls.Add(Me.nUpDowHisterese10)
        Me.Panel9.Controls.Add(Me.Label56)
        Me.Panel9.Controls.Add(Me.cmbAlarme10)
        Me.Panel9.Controls.Add(Me.Label57)
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel9.Location = New System.Drawing.Point(15, 19)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel9.Size = New System.Drawing.Size(181, 192)
        Me.Panel9.TabIndex = 29
        Me.Panel9.TabStop = True
        Me.nUpDowA10PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA10PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA10PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA10PreMassa.Name = "nUpDowA10PreMassa"
        Me.nUpDowA10PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10PreMassa.TabIndex = 1003
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(3, 161)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(60, 13)
        Me.Label97.TabIndex = 1004
        Me.Label97.Text = "Pré Massa:"
        Me.nUpDowA10TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA10TEspera2.Name = "nUpDowA10TEspera2"
        Me.nUpDowA10TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10TEspera2.TabIndex = 23
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 104)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(52, 13)
        Me.Label53.TabIndex = 24
        Me.Label53.Text = "Tempo 2:"
        Me.nUpDowA10SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA10SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA10SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA10SetPoint.Name = "nUpDowA10SetPoint"
        Me.nUpDowA10SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10SetPoint.TabIndex = 11
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 133)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 13)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "Set Point:"
        Me.nUpDowA10TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA10TEspera1.Name = "nUpDowA10TEspera1"
        Me.nUpDowA10TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10TEspera1.TabIndex = 1000
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(3, 74)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(52, 13)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Tempo 1:"
        Me.nUpDowHisterese10.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese10.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese10.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese10.Name = "nUpDowHisterese10"
        Me.nUpDowHisterese10.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese10.TabIndex = 8
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 43)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(54, 13)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "Histerese:"
        Me.cmbAlarme10.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme10.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme10.Name = "cmbAlarme10"
        Me.cmbAlarme10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme10.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme10.TabIndex = 8
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 12)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 13)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "Cond Alarme:"
        Me.tabAlame11.Controls.Add(Me.GroupBox14)
        Me.tabAlame11.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame11.Name = "tabAlame11"
        Me.tabAlame11.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame11.TabIndex = 10
        Me.tabAlame11.Text = "Alarme 11"
        Me.tabAlame11.UseVisualStyleBackColor = True
        Me.GroupBox14.Controls.Add(Me.Panel10)
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox14.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(205, 215)
        Me.GroupBox14.TabIndex = 34
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Configuração"
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.nUpDowA11PreMassa)
        Me.Panel10.Controls.Add(Me.Label98)
        Me.Panel10.Controls.Add(Me.nUpDowA11TEspera2)
        Me.Panel10.Controls.Add(Me.Label58)
        Me.Panel10.Controls.Add(Me.nUpDowA11SetPoint)
        Me.Panel10.Controls.Add(Me.Label59)
        Me.Panel10.Controls.Add(Me.nUpDowA11TEspera1)
        Me.Panel10.Controls.Add(Me.Label60)
        Me.Panel10.Controls.Add(Me.nUpDowHisterese11)
        Me.Panel10.Controls.Add(Me.Label61)
        Me.Panel10.Controls.Add(Me.cmbAlarme11)
        Me.Panel10.Controls.Add(Me.Label62)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel10.Location = New System.Drawing.Point(15, 19)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel10.Size = New System.Drawing.Size(181, 190)
        Me.Panel10.TabIndex = 29
        Me.Panel10.TabStop = True
        Me.nUpDowA11PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA11PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA11PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA11PreMassa.Name = "nUpDowA11PreMassa"
        Me.nUpDowA11PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11PreMassa.TabIndex = 1003
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(3, 159)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(60, 13)
        Me.Label98.TabIndex = 1004
        Me.Label98.Text = "Pré Massa:"
        Me.nUpDowA11TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA11TEspera2.Name = "nUpDowA11TEspera2"
        Me.nUpDowA11TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11TEspera2.TabIndex = 23
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 104)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(52, 13)
        Me.Label58.TabIndex = 24
        Me.Label58.Text = "Tempo 2:"
        Me.nUpDowA11SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA11SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA11SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA11SetPoint.Name = "nUpDowA11SetPoint"
        Me.nUpDowA11SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11SetPoint.TabIndex = 11
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 133)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(53, 13)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "Set Point:"
        Me.nUpDowA11TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA11TEspera1.Name = "nUpDowA11TEspera1"
        Me.nUpDowA11TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11TEspera1.TabIndex = 1000
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 74)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(52, 13)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Tempo 1:"
        Me.nUpDowHisterese11.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese11.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese11.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese11.Name = "nUpDowHisterese11"
        Me.nUpDowHisterese11.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese11.TabIndex = 8
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 43)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(54, 13)
        Me.Label61.TabIndex = 20
        Me.Label61.Text = "Histerese:"
        Me.cmbAlarme11.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme11.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme11.Name = "cmbAlarme11"
        Me.cmbAlarme11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme11.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme11.TabIndex = 8
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 12)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 13)
        Me.Label62.TabIndex = 19
        Me.Label62.Text = "Cond Alarme:"
        Me.tabAlame12.Controls.Add(Me.GroupBox15)
        Me.tabAlame12.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame12.Name = "tabAlame12"
        Me.tabAlame12.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame12.TabIndex = 11
        Me.tabAlame12.Text = "Alarme 12"
        Me.tabAlame12.UseVisualStyleBackColor = True
        Me.GroupBox15.Controls.Add(Me.Panel11)
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox15.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox15.TabIndex = 34
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Configuração"
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.Controls.Add(Me.nUpDowA12PreMassa)
        Me.Panel11.Controls.Add(Me.Label99)
        Me.Panel11.Controls.Add(Me.nUpDowA12TEspera2)
        Me.Panel11.Controls.Add(Me.Label63)
        Me.Panel11.Controls.Add(Me.nUpDowA12SetPoint)
        Me.Panel11.Controls.Add(Me.Label64)
        Me.Panel11.Controls.Add(Me.nUpDowA12TEspera1)
        Me.Panel11.Controls.Add(Me.Label65)
        Me.Panel11.Controls.Add(Me.nUpDowHisterese12)
        Me.Panel11.Controls.Add(Me.Label66)
        Me.Panel11.Controls.Add(Me.cmbAlarme12)
        Me.Panel11.Controls.Add(Me.Label67)
        Me.Panel11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel11.Location = New System.Drawing.Point(15, 19)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel11.Size = New System.Drawing.Size(181, 192)
        Me.Panel11.TabIndex = 29
        Me.Panel11.TabStop = True
        Me.nUpDowA12PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA12PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA12PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA12PreMassa.Name = "nUpDowA12PreMassa"
        Me.nUpDowA12PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12PreMassa.TabIndex = 1003
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(3, 161)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(60, 13)
        Me.Label99.TabIndex = 1004
        Me.Label99.Text = "Pré Massa:"
        Me.nUpDowA12TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA12TEspera2.Name = "nUpDowA12TEspera2"
        Me.nUpDowA12TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12TEspera2.TabIndex = 23
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 104)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(52, 13)
        Me.Label63.TabIndex = 24
        Me.Label63.Text = "Tempo 2:"
        Me.nUpDowA12SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA12SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA12SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA12SetPoint.Name = "nUpDowA12SetPoint"
        Me.nUpDowA12SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12SetPoint.TabIndex = 11
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(3, 133)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Text = "Set Point:"
        Me.nUpDowA12TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA12TEspera1.Name = "nUpDowA12TEspera1"
        Me.nUpDowA12TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12TEspera1.TabIndex = 1000
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(3, 74)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(52, 13)
        Me.Label65.TabIndex = 21
        Me.Label65.Text = "Tempo 1:"
        Me.nUpDowHisterese12.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese12.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese12.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese12.Name = "nUpDowHisterese12"
        Me.nUpDowHisterese12.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese12.TabIndex = 8
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 43)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(54, 13)
        Me.Label66.TabIndex = 20
        Me.Label66.Text = "Histerese:"
        Me.cmbAlarme12.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme12.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme12.Name = "cmbAlarme12"
        Me.cmbAlarme12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme12.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme12.TabIndex = 8
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(3, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 13)
        Me.Label67.TabIndex = 19
        Me.Label67.Text = "Cond Alarme:"
        Me.tabAlame13.Controls.Add(Me.GroupBox16)
        Me.tabAlame13.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame13.Name = "tabAlame13"
        Me.tabAlame13.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame13.TabIndex = 12
        Me.tabAlame13.Text = "Alarme 13"
        Me.tabAlame13.UseVisualStyleBackColor = True
        Me.GroupBox16.Controls.Add(Me.Panel12)
        Me.GroupBox16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox16.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(205, 218)
        Me.GroupBox16.TabIndex = 34
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Configuração"
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.nUpDowA13PreMassa)
        Me.Panel12.Controls.Add(Me.Label100)
        Me.Panel12.Controls.Add(Me.nUpDowA13TEspera2)
        Me.Panel12.Controls.Add(Me.Label68)
        Me.Panel12.Controls.Add(Me.nUpDowA13SetPoint)
        Me.Panel12.Controls.Add(Me.Label69)
        Me.Panel12.Controls.Add(Me.nUpDowA13TEspera1)
        Me.Panel12.Controls.Add(Me.Label70)
        Me.Panel12.Controls.Add(Me.nUpDowHisterese13)
        Me.Panel12.Controls.Add(Me.Label71)
        Me.Panel12.Controls.Add(Me.cmbAlarme13)
        Me.Panel12.Controls.Add(Me.Label72)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel12.Location = New System.Drawing.Point(15, 19)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel12.Size = New System.Drawing.Size(181, 193)
        Me.Panel12.TabIndex = 29
        Me.Panel12.TabStop = True
        Me.nUpDowA13PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA13PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA13PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA13PreMassa.Name = "nUpDowA13PreMassa"
        Me.nUpDowA13PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13PreMassa.TabIndex = 1003
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(3, 159)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(60, 13)
        Me.Label100.TabIndex = 1004
        Me.Label100.Text = "Pré Massa:"
        Me.nUpDowA13TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA13TEspera2.Name = "nUpDowA13TEspera2"
        Me.nUpDowA13TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13TEspera2.TabIndex = 23
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(3, 104)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(52, 13)
        Me.Label68.TabIndex = 24
        Me.Label68.Text = "Tempo 2:"
        Me.nUpDowA13SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA13SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA13SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA13SetPoint.Name = "nUpDowA13SetPoint"
        Me.nUpDowA13SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13SetPoint.TabIndex = 11
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 133)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(53, 13)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "Set Point:"
        Me.nUpDowA13TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA13TEspera1.Name = "nUpDowA13TEspera1"
        Me.nUpDowA13TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13TEspera1.TabIndex = 1000
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 74)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 13)
        Me.Label70.TabIndex = 21
        Me.Label70.Text = "Tempo 1:"
        Me.nUpDowHisterese13.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese13.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese13.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese13.Name = "nUpDowHisterese13"
        Me.nUpDowHisterese13.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese13.TabIndex = 8
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(3, 43)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 13)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "Histerese:"
        Me.cmbAlarme13.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme13.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme13.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme13.Name = "cmbAlarme13"
        Me.cmbAlarme13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme13.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme13.TabIndex = 8
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(3, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 13)
        Me.Label72.TabIndex = 19
        Me.Label72.Text = "Cond Alarme:"
        Me.tabAlarme14.Controls.Add(Me.GroupBox17)
        Me.tabAlarme14.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme14.Name = "tabAlarme14"
        Me.tabAlarme14.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme14.TabIndex = 13
        Me.tabAlarme14.Text = "Alarme 14"
        Me.tabAlarme14.UseVisualStyleBackColor = True
        Me.GroupBox17.Controls.Add(Me.Panel13)
        Me.GroupBox17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox17.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox17.TabIndex = 34
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Configuração"
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Controls.Add(Me.nUpDowA14PreMassa)
        Me.Panel13.Controls.Add(Me.Label101)
        Me.Panel13.Controls.Add(Me.nUpDowA14TEspera2)
        Me.Panel13.Controls.Add(Me.Label73)
        Me.Panel13.Controls.Add(Me.nUpDowA14SetPoint)
        Me.Panel13.Controls.Add(Me.Label74)
        Me.Panel13.Controls.Add(Me.nUpDowA14TEspera1)
        Me.Panel13.Controls.Add(Me.Label75)
        Me.Panel13.Controls.Add(Me.nUpDowHisterese14)
        Me.Panel13.Controls.Add(Me.Label76)
        Me.Panel13.Controls.Add(Me.cmbAlarme14)
        Me.Panel13.Controls.Add(Me.Label77)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel13.Location = New System.Drawing.Point(15, 19)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel13.Size = New System.Drawing.Size(181, 192)
        Me.Panel13.TabIndex = 29
        Me.Panel13.TabStop = True
        Me.nUpDowA14PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA14PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA14PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA14PreMassa.Name = "nUpDowA14PreMassa"
        Me.nUpDowA14PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14PreMassa.TabIndex = 1003
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(3, 159)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(60, 13)
        Me.Label101.TabIndex = 1004
        Me.Label101.Text = "Pré Massa:"
        Me.nUpDowA14TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA14TEspera2.Name = "nUpDowA14TEspera2"
        Me.nUpDowA14TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14TEspera2.TabIndex = 23
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(3, 104)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(52, 13)
        Me.Label73.TabIndex = 24
        Me.Label73.Text = "Tempo 2:"
        Me.nUpDowA14SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA14SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA14SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA14SetPoint.Name = "nUpDowA14SetPoint"
        Me.nUpDowA14SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14SetPoint.TabIndex = 11
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(3, 133)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(53, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Set Point:"
        Me.nUpDowA14TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA14TEspera1.Name = "nUpDowA14TEspera1"
        Me.nUpDowA14TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14TEspera1.TabIndex = 1000
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 74)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(52, 13)
        Me.Label75.TabIndex = 21
        Me.Label75.Text = "Tempo 1:"
        Me.nUpDowHisterese14.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese14.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese14.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese14.Name = "nUpDowHisterese14"
        Me.nUpDowHisterese14.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese14.TabIndex = 8
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 43)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(54, 13)
        Me.Label76.TabIndex = 20
        Me.Label76.Text = "Histerese:"
        Me.cmbAlarme14.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme14.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme14.Name = "cmbAlarme14"
        Me.cmbAlarme14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme14.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme14.TabIndex = 8
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(3, 12)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(70, 13)
        Me.Label77.TabIndex = 19
        Me.Label77.Text = "Cond Alarme:"
        Me.tabAlarme15.Controls.Add(Me.GroupBox18)
        Me.tabAlarme15.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme15.Name = "tabAlarme15"
        Me.tabAlarme15.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme15.TabIndex = 14
        Me.tabAlarme15.Text = "Alarme 15"
        Me.tabAlarme15.UseVisualStyleBackColor = True
        Me.GroupBox18.Controls.Add(Me.Panel14)
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox18.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(205, 220)
        Me.GroupBox18.TabIndex = 34
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Configuração"
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.Controls.Add(Me.nUpDowA15PreMassa)
        Me.Panel14.Controls.Add(Me.Label102)
        Me.Panel14.Controls.Add(Me.nUpDowA15TEspera2)
        Me.Panel14.Controls.Add(Me.Label78)
        Me.Panel14.Controls.Add(Me.nUpDowA15SetPoint)
        Me.Panel14.Controls.Add(Me.Label79)
        Me.Panel14.Controls.Add(Me.nUpDowA15TEspera1)
        Me.Panel14.Controls.Add(Me.Label80)
        Me.Panel14.Controls.Add(Me.nUpDowHisterese15)
        Me.Panel14.Controls.Add(Me.Label81)
        Me.Panel14.Controls.Add(Me.cmbAlarme15)
        Me.Panel14.Controls.Add(Me.Label82)
        Me.Panel14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel14.Location = New System.Drawing.Point(15, 19)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel14.Size = New System.Drawing.Size(181, 195)
        Me.Panel14.TabIndex = 29
        Me.Panel14.TabStop = True
        Me.nUpDowA15PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA15PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA15PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA15PreMassa.Name = "nUpDowA15PreMassa"
        Me.nUpDowA15PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15PreMassa.TabIndex = 1003
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(3, 162)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(60, 13)
        Me.Label102.TabIndex = 1004
        Me.Label102.Text = "Pré Massa:"
        Me.nUpDowA15TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA15TEspera2.Name = "nUpDowA15TEspera2"
        Me.nUpDowA15TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15TEspera2.TabIndex = 23
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(3, 104)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(52, 13)
        Me.Label78.TabIndex = 24
        Me.Label78.Text = "Tempo 2:"
        Me.nUpDowA15SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA15SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA15SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA15SetPoint.Name = "nUpDowA15SetPoint"
        Me.nUpDowA15SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15SetPoint.TabIndex = 11
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 133)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 13)
        Me.Label79.TabIndex = 22
        Me.Label79.Text = "Set Point:"
        Me.nUpDowA15TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA15TEspera1.Name = "nUpDowA15TEspera1"
        Me.nUpDowA15TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15TEspera1.TabIndex = 1000
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(3, 74)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(52, 13)
        Me.Label80.TabIndex = 21
        Me.Label80.Text = "Tempo 1:"
        Me.nUpDowHisterese15.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese15.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese15.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese15.Name = "nUpDowHisterese15"
        Me.nUpDowHisterese15.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese15.TabIndex = 8
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(3, 43)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(54, 13)
        Me.Label81.TabIndex = 20
        Me.Label81.Text = "Histerese:"
        Me.cmbAlarme15.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme15.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme15.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme15.Name = "cmbAlarme15"
        Me.cmbAlarme15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme15.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme15.TabIndex = 8
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(3, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(70, 13)
        Me.Label82.TabIndex = 19
        Me.Label82.Text = "Cond Alarme:"
        Me.tabAlarme16.Controls.Add(Me.GroupBox19)
        Me.tabAlarme16.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme16.Name = "tabAlarme16"
        Me.tabAlarme16.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme16.TabIndex = 15
        Me.tabAlarme16.Text = "Alarme 16"
        Me.tabAlarme16.UseVisualStyleBackColor = True
        Me.GroupBox19.Controls.Add(Me.Panel15)
        Me.GroupBox19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox19.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(205, 221)
        Me.GroupBox19.TabIndex = 34
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Configuração"
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.Controls.Add(Me.nUpDowA16PreMassa)
        Me.Panel15.Controls.Add(Me.Label103)
        Me.Panel15.Controls.Add(Me.nUpDowA16TEspera2)
        Me.Panel15.Controls.Add(Me.Label83)
        Me.Panel15.Controls.Add(Me.nUpDowA16SetPoint)
        Me.Panel15.Controls.Add(Me.Label84)
        Me.Panel15.Controls.Add(Me.nUpDowA16TEspera1)
        Me.Panel15.Controls.Add(Me.Label85)
    End Sub

End Class
