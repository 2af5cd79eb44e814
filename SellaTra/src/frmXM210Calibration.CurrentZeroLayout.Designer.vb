Partial Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C11)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C7)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C10)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C8)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C9)
        Me.tabZero20mA.Location = New System.Drawing.Point(4, 22)
        Me.tabZero20mA.Name = "tabZero20mA"
        Me.tabZero20mA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabZero20mA.Size = New System.Drawing.Size(734, 409)
        Me.tabZero20mA.TabIndex = 1
        Me.tabZero20mA.Text = "Zero"
        Me.tabZero20mA.UseVisualStyleBackColor = True
        '
        'gbZeroCorrente20mV_C1
        '
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.Label1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.txtZeroCorrenteAD_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.cmdZeroCorrente_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.txtZeroCorrente_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Location = New System.Drawing.Point(3, 6)
        Me.gbZeroCorrente20mV_C1.Name = "gbZeroCorrente20mV_C1"
        Me.gbZeroCorrente20mV_C1.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C1.TabIndex = 83
        Me.gbZeroCorrente20mV_C1.TabStop = False
        Me.gbZeroCorrente20mV_C1.Text = "Escala Corrente 20mA - C1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(147, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C1
        '
        Me.txtZeroCorrenteAD_20mA_C1.Location = New System.Drawing.Point(64, 20)
        Me.txtZeroCorrenteAD_20mA_C1.Name = "txtZeroCorrenteAD_20mA_C1"
        Me.txtZeroCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C1.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C1
        '
        Me.cmdZeroCorrente_20mA_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C1.Name = "cmdZeroCorrente_20mA_C1"
        Me.cmdZeroCorrente_20mA_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C1.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C1.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C1.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C1
        '
        Me.txtZeroCorrente_20mA_C1.Location = New System.Drawing.Point(64, 45)
        Me.txtZeroCorrente_20mA_C1.Name = "txtZeroCorrente_20mA_C1"
        Me.txtZeroCorrente_20mA_C1.ReadOnly = True
        Me.txtZeroCorrente_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C1.TabIndex = 29
        Me.txtZeroCorrente_20mA_C1.Visible = False
        '
        'gbZeroCorrente20mV_C16
        '
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.Label2)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.txtZeroCorrenteAD_20mA_C16)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.cmdZeroCorrente_20mA_C16)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.txtZeroCorrente_20mA_C16)
        Me.gbZeroCorrente20mV_C16.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C16.Location = New System.Drawing.Point(549, 6)
        Me.gbZeroCorrente20mV_C16.Name = "gbZeroCorrente20mV_C16"
        Me.gbZeroCorrente20mV_C16.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C16.TabIndex = 98
        Me.gbZeroCorrente20mV_C16.TabStop = False
        Me.gbZeroCorrente20mV_C16.Text = "Escala Corrente 20mA - C16"
        Me.gbZeroCorrente20mV_C16.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(149, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C16
        '
        Me.txtZeroCorrenteAD_20mA_C16.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C16.Name = "txtZeroCorrenteAD_20mA_C16"
        Me.txtZeroCorrenteAD_20mA_C16.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C16.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C16
        '
        Me.cmdZeroCorrente_20mA_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C16.Name = "cmdZeroCorrente_20mA_C16"
        Me.cmdZeroCorrente_20mA_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C16.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C16.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C16.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C16
        '
        Me.txtZeroCorrente_20mA_C16.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C16.Name = "txtZeroCorrente_20mA_C16"
        Me.txtZeroCorrente_20mA_C16.ReadOnly = True
        Me.txtZeroCorrente_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C16.TabIndex = 29
        '
        'gbZeroCorrente20mV_C2
        '
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.Label3)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.txtZeroCorrenteAD_20mA_C2)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.cmdZeroCorrente_20mA_C2)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.txtZeroCorrente_20mA_C2)
        Me.gbZeroCorrente20mV_C2.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C2.Location = New System.Drawing.Point(3, 85)
        Me.gbZeroCorrente20mV_C2.Name = "gbZeroCorrente20mV_C2"
        Me.gbZeroCorrente20mV_C2.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C2.TabIndex = 84
        Me.gbZeroCorrente20mV_C2.TabStop = False
        Me.gbZeroCorrente20mV_C2.Text = "Escala Corrente 20mA - C2"
        Me.gbZeroCorrente20mV_C2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(149, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C2
        '
        Me.txtZeroCorrenteAD_20mA_C2.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C2.Name = "txtZeroCorrenteAD_20mA_C2"
        Me.txtZeroCorrenteAD_20mA_C2.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C2.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C2
        '
        Me.cmdZeroCorrente_20mA_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C2.Name = "cmdZeroCorrente_20mA_C2"
        Me.cmdZeroCorrente_20mA_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C2.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C2.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C2.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C2
        '
        Me.txtZeroCorrente_20mA_C2.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C2.Name = "txtZeroCorrente_20mA_C2"
        Me.txtZeroCorrente_20mA_C2.ReadOnly = True
        Me.txtZeroCorrente_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C2.TabIndex = 29
        '
        'gbZeroCorrente20mV_C15
        '
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.Label5)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.txtZeroCorrenteAD_20mA_C15)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.cmdZeroCorrente_20mA_C15)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.txtZeroCorrente_20mA_C15)
        Me.gbZeroCorrente20mV_C15.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C15.Location = New System.Drawing.Point(367, 322)
        Me.gbZeroCorrente20mV_C15.Name = "gbZeroCorrente20mV_C15"
        Me.gbZeroCorrente20mV_C15.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C15.TabIndex = 97
        Me.gbZeroCorrente20mV_C15.TabStop = False
        Me.gbZeroCorrente20mV_C15.Text = "Escala Corrente 20mA - C15"
        Me.gbZeroCorrente20mV_C15.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(149, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C15
        '
        Me.txtZeroCorrenteAD_20mA_C15.AcceptsReturn = True
        Me.txtZeroCorrenteAD_20mA_C15.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C15.Name = "txtZeroCorrenteAD_20mA_C15"
        Me.txtZeroCorrenteAD_20mA_C15.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C15.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C15
        '
        Me.cmdZeroCorrente_20mA_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C15.Name = "cmdZeroCorrente_20mA_C15"
        Me.cmdZeroCorrente_20mA_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C15.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C15.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C15.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C15
        '
        Me.txtZeroCorrente_20mA_C15.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C15.Name = "txtZeroCorrente_20mA_C15"
        Me.txtZeroCorrente_20mA_C15.ReadOnly = True
        Me.txtZeroCorrente_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C15.TabIndex = 29
        '
        'gbZeroCorrente20mV_C3
        '
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.Label13)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.txtZeroCorrenteAD_20mA_C3)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.cmdZeroCorrente_20mA_C3)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.txtZeroCorrente_20mA_C3)
        Me.gbZeroCorrente20mV_C3.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C3.Location = New System.Drawing.Point(3, 164)
        Me.gbZeroCorrente20mV_C3.Name = "gbZeroCorrente20mV_C3"
        Me.gbZeroCorrente20mV_C3.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C3.TabIndex = 85
        Me.gbZeroCorrente20mV_C3.TabStop = False
        Me.gbZeroCorrente20mV_C3.Text = "Escala Corrente 20mA - C3"
        Me.gbZeroCorrente20mV_C3.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(149, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C3
        '
        Me.txtZeroCorrenteAD_20mA_C3.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C3.Name = "txtZeroCorrenteAD_20mA_C3"
        Me.txtZeroCorrenteAD_20mA_C3.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C3.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C3
        '
        Me.cmdZeroCorrente_20mA_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C3.Name = "cmdZeroCorrente_20mA_C3"
        Me.cmdZeroCorrente_20mA_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C3.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C3.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C3.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C3
        '
        Me.txtZeroCorrente_20mA_C3.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C3.Name = "txtZeroCorrente_20mA_C3"
        Me.txtZeroCorrente_20mA_C3.ReadOnly = True
        Me.txtZeroCorrente_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C3.TabIndex = 29
        '
        'gbZeroCorrente20mV_C14
        '
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.Label16)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.txtZeroCorrenteAD_20mA_C14)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.cmdZeroCorrente_20mA_C14)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.txtZeroCorrente_20mA_C14)
        Me.gbZeroCorrente20mV_C14.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C14.Location = New System.Drawing.Point(367, 243)
        Me.gbZeroCorrente20mV_C14.Name = "gbZeroCorrente20mV_C14"
        Me.gbZeroCorrente20mV_C14.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C14.TabIndex = 96
        Me.gbZeroCorrente20mV_C14.TabStop = False
        Me.gbZeroCorrente20mV_C14.Text = "Escala Corrente 20mA - C14"
        Me.gbZeroCorrente20mV_C14.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(149, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C14
        '
        Me.txtZeroCorrenteAD_20mA_C14.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C14.Name = "txtZeroCorrenteAD_20mA_C14"
        Me.txtZeroCorrenteAD_20mA_C14.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C14.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C14
        '
        Me.cmdZeroCorrente_20mA_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C14.Name = "cmdZeroCorrente_20mA_C14"
        Me.cmdZeroCorrente_20mA_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C14.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C14.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C14.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C14
        '
        Me.txtZeroCorrente_20mA_C14.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C14.Name = "txtZeroCorrente_20mA_C14"
        Me.txtZeroCorrente_20mA_C14.ReadOnly = True
        Me.txtZeroCorrente_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C14.TabIndex = 29
        '
        'gbZeroCorrente20mV_C4
        '
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.Label33)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.txtZeroCorrenteAD_20mA_C4)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.cmdZeroCorrente_20mA_C4)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.txtZeroCorrente_20mA_C4)
        Me.gbZeroCorrente20mV_C4.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C4.Location = New System.Drawing.Point(3, 243)
        Me.gbZeroCorrente20mV_C4.Name = "gbZeroCorrente20mV_C4"
        Me.gbZeroCorrente20mV_C4.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C4.TabIndex = 86
        Me.gbZeroCorrente20mV_C4.TabStop = False
        Me.gbZeroCorrente20mV_C4.Text = "Escala Corrente 20mA - C4"
        Me.gbZeroCorrente20mV_C4.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(149, 50)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 53
        Me.Label33.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C4
        '
        Me.txtZeroCorrenteAD_20mA_C4.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C4.Name = "txtZeroCorrenteAD_20mA_C4"
        Me.txtZeroCorrenteAD_20mA_C4.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C4.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C4
        '
        Me.cmdZeroCorrente_20mA_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C4.Name = "cmdZeroCorrente_20mA_C4"
        Me.cmdZeroCorrente_20mA_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C4.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C4.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C4.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C4
        '
        Me.txtZeroCorrente_20mA_C4.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C4.Name = "txtZeroCorrente_20mA_C4"
        Me.txtZeroCorrente_20mA_C4.ReadOnly = True
        Me.txtZeroCorrente_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C4.TabIndex = 29
        '
        'gbZeroCorrente20mV_C13
        '
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.Label34)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.txtZeroCorrenteAD_20mA_C13)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.cmdZeroCorrente_20mA_C13)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.txtZeroCorrente_20mA_C13)
        Me.gbZeroCorrente20mV_C13.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C13.Location = New System.Drawing.Point(367, 164)
        Me.gbZeroCorrente20mV_C13.Name = "gbZeroCorrente20mV_C13"
        Me.gbZeroCorrente20mV_C13.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C13.TabIndex = 95
        Me.gbZeroCorrente20mV_C13.TabStop = False
        Me.gbZeroCorrente20mV_C13.Text = "Escala Corrente 20mA - C13"
        Me.gbZeroCorrente20mV_C13.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(149, 50)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 13)
        Me.Label34.TabIndex = 53
        Me.Label34.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C13
        '
        Me.txtZeroCorrenteAD_20mA_C13.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C13.Name = "txtZeroCorrenteAD_20mA_C13"
        Me.txtZeroCorrenteAD_20mA_C13.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C13.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C13
        '
        Me.cmdZeroCorrente_20mA_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C13.Name = "cmdZeroCorrente_20mA_C13"
        Me.cmdZeroCorrente_20mA_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C13.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C13.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C13.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C13
        '
        Me.txtZeroCorrente_20mA_C13.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C13.Name = "txtZeroCorrente_20mA_C13"
        Me.txtZeroCorrente_20mA_C13.ReadOnly = True
        Me.txtZeroCorrente_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C13.TabIndex = 29
        '
        'gbZeroCorrente20mV_C5
        '
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.Label35)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.txtZeroCorrenteAD_20mA_C5)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.cmdZeroCorrente_20mA_C5)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.txtZeroCorrente_20mA_C5)
        Me.gbZeroCorrente20mV_C5.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C5.Location = New System.Drawing.Point(3, 322)
        Me.gbZeroCorrente20mV_C5.Name = "gbZeroCorrente20mV_C5"
        Me.gbZeroCorrente20mV_C5.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C5.TabIndex = 87
        Me.gbZeroCorrente20mV_C5.TabStop = False
        Me.gbZeroCorrente20mV_C5.Text = "Escala Corrente 20mA - C5"
        Me.gbZeroCorrente20mV_C5.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(149, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(27, 13)
        Me.Label35.TabIndex = 53
        Me.Label35.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C5
        '
        Me.txtZeroCorrenteAD_20mA_C5.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C5.Name = "txtZeroCorrenteAD_20mA_C5"
        Me.txtZeroCorrenteAD_20mA_C5.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C5.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C5
        '
        Me.cmdZeroCorrente_20mA_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C5.Name = "cmdZeroCorrente_20mA_C5"
        Me.cmdZeroCorrente_20mA_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C5.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C5.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C5.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C5
        '
        Me.txtZeroCorrente_20mA_C5.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C5.Name = "txtZeroCorrente_20mA_C5"
        Me.txtZeroCorrente_20mA_C5.ReadOnly = True
        Me.txtZeroCorrente_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C5.TabIndex = 29
        '
        'gbZeroCorrente20mV_C12
        '
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.Label36)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.txtZeroCorrenteAD_20mA_C12)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.cmdZeroCorrente_20mA_C12)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.txtZeroCorrente_20mA_C12)
        Me.gbZeroCorrente20mV_C12.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C12.Location = New System.Drawing.Point(367, 85)
        Me.gbZeroCorrente20mV_C12.Name = "gbZeroCorrente20mV_C12"
        Me.gbZeroCorrente20mV_C12.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C12.TabIndex = 94
        Me.gbZeroCorrente20mV_C12.TabStop = False
        Me.gbZeroCorrente20mV_C12.Text = "Escala Corrente 20mA - C12"
        Me.gbZeroCorrente20mV_C12.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(149, 50)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 13)
        Me.Label36.TabIndex = 53
        Me.Label36.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C12
        '
        Me.txtZeroCorrenteAD_20mA_C12.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C12.Name = "txtZeroCorrenteAD_20mA_C12"
        Me.txtZeroCorrenteAD_20mA_C12.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C12.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C12
        '
        Me.cmdZeroCorrente_20mA_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C12.Name = "cmdZeroCorrente_20mA_C12"
        Me.cmdZeroCorrente_20mA_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C12.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C12.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C12.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C12
        '
        Me.txtZeroCorrente_20mA_C12.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C12.Name = "txtZeroCorrente_20mA_C12"
        Me.txtZeroCorrente_20mA_C12.ReadOnly = True
        Me.txtZeroCorrente_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C12.TabIndex = 29
        '
        'gbZeroCorrente20mV_C6
        '
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.Label37)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.txtZeroCorrenteAD_20mA_C6)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.cmdZeroCorrente_20mA_C6)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.txtZeroCorrente_20mA_C6)
        Me.gbZeroCorrente20mV_C6.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C6.Location = New System.Drawing.Point(185, 6)
        Me.gbZeroCorrente20mV_C6.Name = "gbZeroCorrente20mV_C6"
        Me.gbZeroCorrente20mV_C6.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C6.TabIndex = 88
        Me.gbZeroCorrente20mV_C6.TabStop = False
        Me.gbZeroCorrente20mV_C6.Text = "Escala Corrente 20mA - C6"
        Me.gbZeroCorrente20mV_C6.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(149, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 13)
        Me.Label37.TabIndex = 53
        Me.Label37.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C6
        '
        Me.txtZeroCorrenteAD_20mA_C6.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C6.Name = "txtZeroCorrenteAD_20mA_C6"
        Me.txtZeroCorrenteAD_20mA_C6.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C6.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C6
        '
        Me.cmdZeroCorrente_20mA_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C6.Name = "cmdZeroCorrente_20mA_C6"
        Me.cmdZeroCorrente_20mA_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C6.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C6.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C6.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C6
        '
        Me.txtZeroCorrente_20mA_C6.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C6.Name = "txtZeroCorrente_20mA_C6"
        Me.txtZeroCorrente_20mA_C6.ReadOnly = True
        Me.txtZeroCorrente_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C6.TabIndex = 29
        '
        'gbZeroCorrente20mV_C11
        '
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.Label43)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.txtZeroCorrenteAD_20mA_C11)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.cmdZeroCorrente_20mA_C11)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.txtZeroCorrente_20mA_C11)
        Me.gbZeroCorrente20mV_C11.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C11.Location = New System.Drawing.Point(367, 6)
        Me.gbZeroCorrente20mV_C11.Name = "gbZeroCorrente20mV_C11"
        Me.gbZeroCorrente20mV_C11.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C11.TabIndex = 93
        Me.gbZeroCorrente20mV_C11.TabStop = False
        Me.gbZeroCorrente20mV_C11.Text = "Escala Corrente 20mA - C11"
        Me.gbZeroCorrente20mV_C11.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(149, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(27, 13)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C11
        '
        Me.txtZeroCorrenteAD_20mA_C11.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C11.Name = "txtZeroCorrenteAD_20mA_C11"
        Me.txtZeroCorrenteAD_20mA_C11.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C11.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C11
        '
        Me.cmdZeroCorrente_20mA_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C11.Name = "cmdZeroCorrente_20mA_C11"
        Me.cmdZeroCorrente_20mA_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C11.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C11.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C11.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C11
        '
        Me.txtZeroCorrente_20mA_C11.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C11.Name = "txtZeroCorrente_20mA_C11"
        Me.txtZeroCorrente_20mA_C11.ReadOnly = True
        Me.txtZeroCorrente_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C11.TabIndex = 29
        '
        'gbZeroCorrente20mV_C7
        '
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.Label44)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.txtZeroCorrenteAD_20mA_C7)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.cmdZeroCorrente_20mA_C7)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.txtZeroCorrente_20mA_C7)
        Me.gbZeroCorrente20mV_C7.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C7.Location = New System.Drawing.Point(185, 85)
        Me.gbZeroCorrente20mV_C7.Name = "gbZeroCorrente20mV_C7"
        Me.gbZeroCorrente20mV_C7.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C7.TabIndex = 89
        Me.gbZeroCorrente20mV_C7.TabStop = False
        Me.gbZeroCorrente20mV_C7.Text = "Escala Corrente 20mA - C7"
        Me.gbZeroCorrente20mV_C7.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(149, 50)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 13)
        Me.Label44.TabIndex = 53
        Me.Label44.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C7
        '
        Me.txtZeroCorrenteAD_20mA_C7.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C7.Name = "txtZeroCorrenteAD_20mA_C7"
        Me.txtZeroCorrenteAD_20mA_C7.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C7.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C7
        '
        Me.cmdZeroCorrente_20mA_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C7.Name = "cmdZeroCorrente_20mA_C7"
        Me.cmdZeroCorrente_20mA_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C7.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C7.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C7.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C7
        '
        Me.txtZeroCorrente_20mA_C7.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C7.Name = "txtZeroCorrente_20mA_C7"
        Me.txtZeroCorrente_20mA_C7.ReadOnly = True
        Me.txtZeroCorrente_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C7.TabIndex = 29
        '
        'gbZeroCorrente20mV_C10
        '
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.Label45)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.txtZeroCorrenteAD_20mA_C10)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.cmdZeroCorrente_20mA_C10)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.txtZeroCorrente_20mA_C10)
        Me.gbZeroCorrente20mV_C10.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C10.Location = New System.Drawing.Point(185, 322)
        Me.gbZeroCorrente20mV_C10.Name = "gbZeroCorrente20mV_C10"
        Me.gbZeroCorrente20mV_C10.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C10.TabIndex = 92
        Me.gbZeroCorrente20mV_C10.TabStop = False
        Me.gbZeroCorrente20mV_C10.Text = "Escala Corrente 20mA - C10"
        Me.gbZeroCorrente20mV_C10.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(149, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 13)
        Me.Label45.TabIndex = 53
        Me.Label45.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C10
        '
        Me.txtZeroCorrenteAD_20mA_C10.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C10.Name = "txtZeroCorrenteAD_20mA_C10"
        Me.txtZeroCorrenteAD_20mA_C10.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C10.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C10
        '
        Me.cmdZeroCorrente_20mA_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C10.Name = "cmdZeroCorrente_20mA_C10"
        Me.cmdZeroCorrente_20mA_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C10.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C10.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C10.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C10
        '
        Me.txtZeroCorrente_20mA_C10.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C10.Name = "txtZeroCorrente_20mA_C10"
        Me.txtZeroCorrente_20mA_C10.ReadOnly = True
        Me.txtZeroCorrente_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C10.TabIndex = 29
        '
        'gbZeroCorrente20mV_C8
        '
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.Label46)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.txtZeroCorrenteAD_20mA_C8)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.cmdZeroCorrente_20mA_C8)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.txtZeroCorrente_20mA_C8)
        Me.gbZeroCorrente20mV_C8.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C8.Location = New System.Drawing.Point(185, 164)
        Me.gbZeroCorrente20mV_C8.Name = "gbZeroCorrente20mV_C8"
        Me.gbZeroCorrente20mV_C8.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C8.TabIndex = 90
        Me.gbZeroCorrente20mV_C8.TabStop = False
        Me.gbZeroCorrente20mV_C8.Text = "Escala Corrente 20mA - C8"
        Me.gbZeroCorrente20mV_C8.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(149, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(27, 13)
        Me.Label46.TabIndex = 53
        Me.Label46.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C8
        '
        Me.txtZeroCorrenteAD_20mA_C8.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C8.Name = "txtZeroCorrenteAD_20mA_C8"
        Me.txtZeroCorrenteAD_20mA_C8.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C8.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C8
        '
        Me.cmdZeroCorrente_20mA_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C8.Name = "cmdZeroCorrente_20mA_C8"
        Me.cmdZeroCorrente_20mA_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C8.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C8.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C8.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C8
        '
        Me.txtZeroCorrente_20mA_C8.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C8.Name = "txtZeroCorrente_20mA_C8"
        Me.txtZeroCorrente_20mA_C8.ReadOnly = True
        Me.txtZeroCorrente_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C8.TabIndex = 29
        '
        'gbZeroCorrente20mV_C9
        '
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.Label47)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.txtZeroCorrenteAD_20mA_C9)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.cmdZeroCorrente_20mA_C9)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.txtZeroCorrente_20mA_C9)
        Me.gbZeroCorrente20mV_C9.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C9.Location = New System.Drawing.Point(185, 243)
        Me.gbZeroCorrente20mV_C9.Name = "gbZeroCorrente20mV_C9"
        Me.gbZeroCorrente20mV_C9.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C9.TabIndex = 91
        Me.gbZeroCorrente20mV_C9.TabStop = False
        Me.gbZeroCorrente20mV_C9.Text = "Escala Corrente 20mA - C9"
        Me.gbZeroCorrente20mV_C9.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(149, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(27, 13)
        Me.Label47.TabIndex = 53
        Me.Label47.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C9
        '
        Me.txtZeroCorrenteAD_20mA_C9.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C9.Name = "txtZeroCorrenteAD_20mA_C9"
        Me.txtZeroCorrenteAD_20mA_C9.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C9.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C9
        '
        Me.cmdZeroCorrente_20mA_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C9.Name = "cmdZeroCorrente_20mA_C9"
        Me.cmdZeroCorrente_20mA_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C9.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C9.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C9.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C9
        '
        Me.txtZeroCorrente_20mA_C9.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C9.Name = "txtZeroCorrente_20mA_C9"
        Me.txtZeroCorrente_20mA_C9.ReadOnly = True
        Me.txtZeroCorrente_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C9.TabIndex = 29
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.tabPT100)
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(834, 475)
        Me.tabPT100_1.TabIndex = 4
        Me.tabPT100_1.Text = "PT100"
        Me.tabPT100_1.UseVisualStyleBackColor = True
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.tabPT100Zero)
        Me.tabPT100.Controls.Add(Me.tabCorrentePT100)
        Me.tabPT100.Controls.Add(Me.tabReadCanais)
        Me.tabPT100.Controls.Add(Me.tabOutrasEscalas)
        Me.tabPT100.Location = New System.Drawing.Point(3, 3)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.SelectedIndex = 0
        Me.tabPT100.Size = New System.Drawing.Size(816, 455)
        Me.tabPT100.TabIndex = 87
        '
        'tabPT100Zero
        '
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C16)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C15)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C14)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C13)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C12)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C11)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C10)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C5)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C9)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C4)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C8)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C3)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C7)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C2)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C6)
        Me.tabPT100Zero.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100Zero.Name = "tabPT100Zero"
        Me.tabPT100Zero.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPT100Zero.Size = New System.Drawing.Size(808, 429)
        Me.tabPT100Zero.TabIndex = 0
        Me.tabPT100Zero.Text = "Zero Escala"
        Me.tabPT100Zero.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C16
        '
        Me.gbZeroPT100_C16.Controls.Add(Me.Label75)
        Me.gbZeroPT100_C16.Controls.Add(Me.Label76)
        Me.gbZeroPT100_C16.Controls.Add(Me.txtZeroPT100AD_C16_Linha)
        Me.gbZeroPT100_C16.Controls.Add(Me.txtZeroPT100AD_C16)
        Me.gbZeroPT100_C16.Controls.Add(Me.cmdZeroPT100_C16)
        Me.gbZeroPT100_C16.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C16.Location = New System.Drawing.Point(606, 6)
        Me.gbZeroPT100_C16.Name = "gbZeroPT100_C16"
        Me.gbZeroPT100_C16.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C16.TabIndex = 100
        Me.gbZeroPT100_C16.TabStop = False
        Me.gbZeroPT100_C16.Text = " Escala PT-100 C16"
        Me.gbZeroPT100_C16.Visible = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(154, 46)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(33, 13)
        Me.Label75.TabIndex = 61
        Me.Label75.Text = "Linha"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(154, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(40, 13)
        Me.Label76.TabIndex = 60
        Me.Label76.Text = "Normal"
        '
        'txtZeroPT100AD_C16_Linha
        '
        Me.txtZeroPT100AD_C16_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C16_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C16_Linha.Name = "txtZeroPT100AD_C16_Linha"
        Me.txtZeroPT100AD_C16_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C16_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C16_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C16
        '
        Me.txtZeroPT100AD_C16.AcceptsReturn = True
        Me.txtZeroPT100AD_C16.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C16.Name = "txtZeroPT100AD_C16"
        Me.txtZeroPT100AD_C16.ReadOnly = True
        Me.txtZeroPT100AD_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C16.TabIndex = 45
        '
        'cmdZeroPT100_C16
        '
        Me.cmdZeroPT100_C16.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C16.Name = "cmdZeroPT100_C16"
        Me.cmdZeroPT100_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C16.TabIndex = 44
        Me.cmdZeroPT100_C16.Text = "Zero"
        Me.cmdZeroPT100_C16.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C15
        '
        Me.gbZeroPT100_C15.Controls.Add(Me.Label65)
        Me.gbZeroPT100_C15.Controls.Add(Me.Label66)
        Me.gbZeroPT100_C15.Controls.Add(Me.txtZeroPT100AD_C15_Linha)
        Me.gbZeroPT100_C15.Controls.Add(Me.txtZeroPT100AD_C15)
        Me.gbZeroPT100_C15.Controls.Add(Me.cmdZeroPT100_C15)
        Me.gbZeroPT100_C15.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C15.Location = New System.Drawing.Point(406, 302)
        Me.gbZeroPT100_C15.Name = "gbZeroPT100_C15"
        Me.gbZeroPT100_C15.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C15.TabIndex = 99
        Me.gbZeroPT100_C15.TabStop = False
        Me.gbZeroPT100_C15.Text = " Escala PT-100 C15"
        Me.gbZeroPT100_C15.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(154, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(33, 13)
        Me.Label65.TabIndex = 61
        Me.Label65.Text = "Linha"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(154, 22)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(40, 13)
        Me.Label66.TabIndex = 60
        Me.Label66.Text = "Normal"
        '
        'txtZeroPT100AD_C15_Linha
        '
        Me.txtZeroPT100AD_C15_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C15_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C15_Linha.Name = "txtZeroPT100AD_C15_Linha"
        Me.txtZeroPT100AD_C15_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C15_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C15_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C15
        '
        Me.txtZeroPT100AD_C15.AcceptsReturn = True
        Me.txtZeroPT100AD_C15.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C15.Name = "txtZeroPT100AD_C15"
        Me.txtZeroPT100AD_C15.ReadOnly = True
        Me.txtZeroPT100AD_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C15.TabIndex = 45
        '
        'cmdZeroPT100_C15
        '
        Me.cmdZeroPT100_C15.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C15.Name = "cmdZeroPT100_C15"
        Me.cmdZeroPT100_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C15.TabIndex = 44
        Me.cmdZeroPT100_C15.Text = "Zero"
        Me.cmdZeroPT100_C15.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C1
        '
        Me.gbZeroPT100_C1.Controls.Add(Me.Label42)
        Me.gbZeroPT100_C1.Controls.Add(Me.Label41)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1_Linha)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1)
        Me.gbZeroPT100_C1.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(6, 3)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C1.TabIndex = 84
        Me.gbZeroPT100_C1.TabStop = False
        Me.gbZeroPT100_C1.Text = " Escala PT-100 C1"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(155, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 13)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Linha"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(154, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Normal"
        '
        'txtZeroPT100AD_C1_Linha
        '
        Me.txtZeroPT100AD_C1_Linha.AcceptsReturn = True
    End Sub

End Class
