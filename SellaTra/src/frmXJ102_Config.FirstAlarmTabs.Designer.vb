Partial Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label15
        '
        Me.Label15.Text = "Tempo 1:"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Cond Alarme:"
        '
        'tabAlame3
        '
        Me.tabAlame3.Controls.Add(Me.GroupBox5)
        Me.tabAlame3.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame3.Name = "tabAlame3"
        Me.tabAlame3.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame3.TabIndex = 2
        Me.tabAlame3.Text = "Alarme 3"
        Me.tabAlame3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox5.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(205, 214)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Configuração"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.nUpDowA3PreMassa)
        Me.Panel2.Controls.Add(Me.Label90)
        Me.Panel2.Controls.Add(Me.nUpDowA3TEspera2)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.nUpDowA3SetPoint)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.nUpDowA3TEspera1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.nUpDowHisterese3)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.cmbAlarme3)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(15, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(181, 189)
        Me.Panel2.TabIndex = 29
        Me.Panel2.TabStop = True
        '
        'nUpDowA3PreMassa
        '
        Me.nUpDowA3PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA3PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA3PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA3PreMassa.Name = "nUpDowA3PreMassa"
        Me.nUpDowA3PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3PreMassa.TabIndex = 1003
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(3, 161)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(60, 13)
        Me.Label90.TabIndex = 1004
        Me.Label90.Text = "Pré Massa:"
        '
        'nUpDowA3TEspera2
        '
        Me.nUpDowA3TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA3TEspera2.Name = "nUpDowA3TEspera2"
        Me.nUpDowA3TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3TEspera2.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "Tempo 2:"
        '
        'nUpDowA3SetPoint
        '
        Me.nUpDowA3SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA3SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA3SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA3SetPoint.Name = "nUpDowA3SetPoint"
        Me.nUpDowA3SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3SetPoint.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Set Point:"
        '
        'nUpDowA3TEspera1
        '
        Me.nUpDowA3TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA3TEspera1.Name = "nUpDowA3TEspera1"
        Me.nUpDowA3TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3TEspera1.TabIndex = 1000
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Tempo 1:"
        '
        'nUpDowHisterese3
        '
        Me.nUpDowHisterese3.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese3.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese3.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese3.Name = "nUpDowHisterese3"
        Me.nUpDowHisterese3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese3.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Histerese:"
        '
        'cmbAlarme3
        '
        Me.cmbAlarme3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme3.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme3.Name = "cmbAlarme3"
        Me.cmbAlarme3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme3.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme3.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Cond Alarme:"
        '
        'tabAlame4
        '
        Me.tabAlame4.Controls.Add(Me.GroupBox7)
        Me.tabAlame4.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame4.Name = "tabAlame4"
        Me.tabAlame4.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame4.TabIndex = 3
        Me.tabAlame4.Text = "Alarme 4"
        Me.tabAlame4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel3)
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox7.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 215)
        Me.GroupBox7.TabIndex = 34
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Configuração"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.nUpDowA4PreMassa)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.nUpDowA4TEspera2)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.nUpDowA4SetPoint)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.nUpDowA4TEspera1)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.nUpDowHisterese4)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.cmbAlarme4)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(15, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(181, 190)
        Me.Panel3.TabIndex = 29
        Me.Panel3.TabStop = True
        '
        'nUpDowA4PreMassa
        '
        Me.nUpDowA4PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA4PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA4PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA4PreMassa.Name = "nUpDowA4PreMassa"
        Me.nUpDowA4PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4PreMassa.TabIndex = 1003
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 162)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(60, 13)
        Me.Label91.TabIndex = 1004
        Me.Label91.Text = "Pré Massa:"
        '
        'nUpDowA4TEspera2
        '
        Me.nUpDowA4TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA4TEspera2.Name = "nUpDowA4TEspera2"
        Me.nUpDowA4TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4TEspera2.TabIndex = 23
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Tempo 2:"
        '
        'nUpDowA4SetPoint
        '
        Me.nUpDowA4SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA4SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA4SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA4SetPoint.Name = "nUpDowA4SetPoint"
        Me.nUpDowA4SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4SetPoint.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 133)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Set Point:"
        '
        'nUpDowA4TEspera1
        '
        Me.nUpDowA4TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA4TEspera1.Name = "nUpDowA4TEspera1"
        Me.nUpDowA4TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4TEspera1.TabIndex = 1000
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Tempo 1:"
        '
        'nUpDowHisterese4
        '
        Me.nUpDowHisterese4.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese4.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese4.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese4.Name = "nUpDowHisterese4"
        Me.nUpDowHisterese4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese4.TabIndex = 8
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Histerese:"
        '
        'cmbAlarme4
        '
        Me.cmbAlarme4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme4.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme4.Name = "cmbAlarme4"
        Me.cmbAlarme4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme4.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme4.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Cond Alarme:"
        '
        'tabAlame5
        '
        Me.tabAlame5.Controls.Add(Me.GroupBox8)
        Me.tabAlame5.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame5.Name = "tabAlame5"
        Me.tabAlame5.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame5.TabIndex = 4
        Me.tabAlame5.Text = "Alarme 5"
        Me.tabAlame5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Panel4)
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox8.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(205, 212)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Configuração"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.nUpDowA5PreMassa)
        Me.Panel4.Controls.Add(Me.Label92)
        Me.Panel4.Controls.Add(Me.nUpDowA5TEspera2)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.nUpDowA5SetPoint)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.nUpDowA5TEspera1)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.nUpDowHisterese5)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.cmbAlarme5)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(15, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(181, 187)
        Me.Panel4.TabIndex = 29
        Me.Panel4.TabStop = True
        '
        'nUpDowA5PreMassa
        '
        Me.nUpDowA5PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA5PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA5PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA5PreMassa.Name = "nUpDowA5PreMassa"
        Me.nUpDowA5PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5PreMassa.TabIndex = 1003
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(3, 159)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 13)
        Me.Label92.TabIndex = 1004
        Me.Label92.Text = "Pré Massa:"
        '
        'nUpDowA5TEspera2
        '
        Me.nUpDowA5TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA5TEspera2.Name = "nUpDowA5TEspera2"
        Me.nUpDowA5TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5TEspera2.TabIndex = 23
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Tempo 2:"
        '
        'nUpDowA5SetPoint
        '
        Me.nUpDowA5SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA5SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA5SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA5SetPoint.Name = "nUpDowA5SetPoint"
        Me.nUpDowA5SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5SetPoint.TabIndex = 11
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 13)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Set Point:"
        '
        'nUpDowA5TEspera1
        '
        Me.nUpDowA5TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA5TEspera1.Name = "nUpDowA5TEspera1"
        Me.nUpDowA5TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5TEspera1.TabIndex = 1000
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "Tempo 1:"
        '
        'nUpDowHisterese5
        '
        Me.nUpDowHisterese5.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese5.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese5.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese5.Name = "nUpDowHisterese5"
        Me.nUpDowHisterese5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese5.TabIndex = 8
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Histerese:"
        '
        'cmbAlarme5
        '
        Me.cmbAlarme5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme5.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme5.Name = "cmbAlarme5"
        Me.cmbAlarme5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme5.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme5.TabIndex = 8
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Cond Alarme:"
        '
        'tabAlame6
        '
        Me.tabAlame6.Controls.Add(Me.GroupBox9)
        Me.tabAlame6.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame6.Name = "tabAlame6"
        Me.tabAlame6.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame6.TabIndex = 5
        Me.tabAlame6.Text = "Alarme 6"
        Me.tabAlame6.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Panel5)
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox9.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(205, 212)
        Me.GroupBox9.TabIndex = 34
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Configuração"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.nUpDowA6PreMassa)
        Me.Panel5.Controls.Add(Me.Label93)
        Me.Panel5.Controls.Add(Me.nUpDowA6TEspera2)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.nUpDowA6SetPoint)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.nUpDowA6TEspera1)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.nUpDowHisterese6)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.cmbAlarme6)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel5.Location = New System.Drawing.Point(15, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel5.Size = New System.Drawing.Size(181, 187)
        Me.Panel5.TabIndex = 29
        Me.Panel5.TabStop = True
        '
        'nUpDowA6PreMassa
        '
        Me.nUpDowA6PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA6PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA6PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA6PreMassa.Name = "nUpDowA6PreMassa"
        Me.nUpDowA6PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6PreMassa.TabIndex = 1003
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(3, 162)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(60, 13)
        Me.Label93.TabIndex = 1004
        Me.Label93.Text = "Pré Massa:"
        '
        'nUpDowA6TEspera2
        '
        Me.nUpDowA6TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA6TEspera2.Name = "nUpDowA6TEspera2"
        Me.nUpDowA6TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6TEspera2.TabIndex = 23
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Tempo 2:"
        '
        'nUpDowA6SetPoint
        '
        Me.nUpDowA6SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA6SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA6SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA6SetPoint.Name = "nUpDowA6SetPoint"
        Me.nUpDowA6SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6SetPoint.TabIndex = 11
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 133)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Set Point:"
        '
        'nUpDowA6TEspera1
        '
        Me.nUpDowA6TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA6TEspera1.Name = "nUpDowA6TEspera1"
        Me.nUpDowA6TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6TEspera1.TabIndex = 1000
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 74)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "Tempo 1:"
        '
        'nUpDowHisterese6
        '
        Me.nUpDowHisterese6.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese6.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese6.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese6.Name = "nUpDowHisterese6"
        Me.nUpDowHisterese6.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese6.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 43)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 13)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Histerese:"
        '
        'cmbAlarme6
        '
        Me.cmbAlarme6.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme6.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme6.Name = "cmbAlarme6"
        Me.cmbAlarme6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme6.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme6.TabIndex = 8
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "Cond Alarme:"
        '
        'tabAlame7
        '
        Me.tabAlame7.Controls.Add(Me.GroupBox10)
        Me.tabAlame7.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame7.Name = "tabAlame7"
        Me.tabAlame7.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame7.TabIndex = 6
        Me.tabAlame7.Text = "Alarme 7"
        Me.tabAlame7.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Panel6)
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox10.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(205, 214)
        Me.GroupBox10.TabIndex = 34
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Configuração"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.nUpDowA7PreMassa)
        Me.Panel6.Controls.Add(Me.Label94)
        Me.Panel6.Controls.Add(Me.nUpDowA7TEspera2)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.nUpDowA7SetPoint)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.nUpDowA7TEspera1)
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.nUpDowHisterese7)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.cmbAlarme7)
        Me.Panel6.Controls.Add(Me.Label42)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel6.Location = New System.Drawing.Point(15, 19)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(181, 189)
        Me.Panel6.TabIndex = 29
        Me.Panel6.TabStop = True
        '
        'nUpDowA7PreMassa
        '
        Me.nUpDowA7PreMassa.Location = New System.Drawing.Point(82, 158)
        Me.nUpDowA7PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA7PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA7PreMassa.Name = "nUpDowA7PreMassa"
        Me.nUpDowA7PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7PreMassa.TabIndex = 1003
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(3, 160)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(60, 13)
        Me.Label94.TabIndex = 1004
        Me.Label94.Text = "Pré Massa:"
        '
        'nUpDowA7TEspera2
        '
        Me.nUpDowA7TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA7TEspera2.Name = "nUpDowA7TEspera2"
        Me.nUpDowA7TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7TEspera2.TabIndex = 23
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 13)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Tempo 2:"
        '
        'nUpDowA7SetPoint
        '
        Me.nUpDowA7SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA7SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA7SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA7SetPoint.Name = "nUpDowA7SetPoint"
        Me.nUpDowA7SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7SetPoint.TabIndex = 11
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 133)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 13)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Set Point:"
        '
        'nUpDowA7TEspera1
        '
        Me.nUpDowA7TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA7TEspera1.Name = "nUpDowA7TEspera1"
        Me.nUpDowA7TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7TEspera1.TabIndex = 1000
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 74)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 13)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "Tempo 1:"
        '
        'nUpDowHisterese7
        '
        Me.nUpDowHisterese7.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese7.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese7.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese7.Name = "nUpDowHisterese7"
        Me.nUpDowHisterese7.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese7.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 43)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Histerese:"
        '
        'cmbAlarme7
        '
        Me.cmbAlarme7.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme7.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme7.Name = "cmbAlarme7"
        Me.cmbAlarme7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme7.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme7.TabIndex = 8
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "Cond Alarme:"
        '
        'tabAlame8
        '
        Me.tabAlame8.Controls.Add(Me.GroupBox11)
        Me.tabAlame8.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame8.Name = "tabAlame8"
        Me.tabAlame8.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame8.TabIndex = 7
        Me.tabAlame8.Text = "Alarme 8"
        Me.tabAlame8.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Panel7)
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox11.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(205, 211)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Configuração"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.nUpDowA8PreMassa)
        Me.Panel7.Controls.Add(Me.Label95)
        Me.Panel7.Controls.Add(Me.nUpDowA8TEspera2)
        Me.Panel7.Controls.Add(Me.Label43)
        Me.Panel7.Controls.Add(Me.nUpDowA8SetPoint)
        Me.Panel7.Controls.Add(Me.Label44)
        Me.Panel7.Controls.Add(Me.nUpDowA8TEspera1)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Controls.Add(Me.nUpDowHisterese8)
        Me.Panel7.Controls.Add(Me.Label46)
        Me.Panel7.Controls.Add(Me.cmbAlarme8)
        Me.Panel7.Controls.Add(Me.Label47)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel7.Location = New System.Drawing.Point(15, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel7.Size = New System.Drawing.Size(181, 186)
        Me.Panel7.TabIndex = 29
        Me.Panel7.TabStop = True
        '
        'nUpDowA8PreMassa
        '
        Me.nUpDowA8PreMassa.Location = New System.Drawing.Point(82, 158)
        Me.nUpDowA8PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA8PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA8PreMassa.Name = "nUpDowA8PreMassa"
        Me.nUpDowA8PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8PreMassa.TabIndex = 1003
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(3, 160)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(60, 13)
        Me.Label95.TabIndex = 1004
        Me.Label95.Text = "Pré Massa:"
        '
        'nUpDowA8TEspera2
        '
        Me.nUpDowA8TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA8TEspera2.Name = "nUpDowA8TEspera2"
        Me.nUpDowA8TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8TEspera2.TabIndex = 23
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 104)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 13)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "Tempo 2:"
        '
        'nUpDowA8SetPoint
        '
        Me.nUpDowA8SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA8SetPoint.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA8SetPoint.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA8SetPoint.Name = "nUpDowA8SetPoint"
        Me.nUpDowA8SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8SetPoint.TabIndex = 11
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 133)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 13)
        Me.Label44.TabIndex = 22
        Me.Label44.Text = "Set Point:"
        '
        'nUpDowA8TEspera1
        '
        Me.nUpDowA8TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA8TEspera1.Name = "nUpDowA8TEspera1"
        Me.nUpDowA8TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8TEspera1.TabIndex = 1000
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 74)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 13)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "Tempo 1:"
        '
        'nUpDowHisterese8
        '
        Me.nUpDowHisterese8.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese8.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowHisterese8.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowHisterese8.Name = "nUpDowHisterese8"
        Me.nUpDowHisterese8.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese8.TabIndex = 8
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 43)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(54, 13)
        Me.Label46.TabIndex = 20
        Me.Label46.Text = "Histerese:"
        '
        'cmbAlarme8
        '
        Me.cmbAlarme8.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme8.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme8.Name = "cmbAlarme8"
        Me.cmbAlarme8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme8.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme8.TabIndex = 8
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 12)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 13)
        Me.Label47.TabIndex = 19
        Me.Label47.Text = "Cond Alarme:"
        '
        'tabAlame9
        '
        Me.tabAlame9.Controls.Add(Me.GroupBox12)
        Me.tabAlame9.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame9.Name = "tabAlame9"
        Me.tabAlame9.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame9.TabIndex = 8
        Me.tabAlame9.Text = "Alarme 9"
        Me.tabAlame9.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel8)
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox12.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(205, 213)
        Me.GroupBox12.TabIndex = 34
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Configuração"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.nUpDowA9PreMassa)
        Me.Panel8.Controls.Add(Me.Label96)
        Me.Panel8.Controls.Add(Me.nUpDowA9TEspera2)
        Me.Panel8.Controls.Add(Me.Label48)
        Me.Panel8.Controls.Add(Me.nUpDowA9SetPoint)
        Me.Panel8.Controls.Add(Me.Label49)
        Me.Panel8.Controls.Add(Me.nUpDowA9TEspera1)
        Me.Panel8.Controls.Add(Me.Label50)
        Me.Panel8.Controls.Add(Me.nUpDowHisterese9)
        Me.Panel8.Controls.Add(Me.Label51)
        Me.Panel8.Controls.Add(Me.cmbAlarme9)
        Me.Panel8.Controls.Add(Me.Label52)
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel8.Location = New System.Drawing.Point(15, 19)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel8.Size = New System.Drawing.Size(181, 188)
        Me.Panel8.TabIndex = 29
        Me.Panel8.TabStop = True
        '
        'nUpDowA9PreMassa
        '
        Me.nUpDowA9PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA9PreMassa.Maximum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                0})
        Me.nUpDowA9PreMassa.Minimum = New Decimal(New Integer() {30000, _
                0, _
                0, _
                -2147483648})
        Me.nUpDowA9PreMassa.Name = "nUpDowA9PreMassa"
        Me.nUpDowA9PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9PreMassa.TabIndex = 1003
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(3, 161)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(60, 13)
        Me.Label96.TabIndex = 1004
        Me.Label96.Text = "Pré Massa:"
        '
        'nUpDowA9TEspera2
        '
        Me.nUpDowA9TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA9TEspera2.Name = "nUpDowA9TEspera2"
        Me.nUpDowA9TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9TEspera2.TabIndex = 23
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 104)
        Me.Label48.Name = "Label48"
    End Sub
End Class
