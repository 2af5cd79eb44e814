Partial Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'txtCorrPT100_800_C11
        '
        Me.txtCorrPT100_800_C11.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C11.Name = "txtCorrPT100_800_C11"
        Me.txtCorrPT100_800_C11.ReadOnly = True
        Me.txtCorrPT100_800_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C11.TabIndex = 38
        '
        'gbCurrPT100_C10
        '
        Me.gbCurrPT100_C10.Controls.Add(Me.Label83)
        Me.gbCurrPT100_C10.Controls.Add(Me.cmdCorrentePT100_C10)
        Me.gbCurrPT100_C10.Controls.Add(Me.txtCorrPT100_800_C10)
        Me.gbCurrPT100_C10.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C10.Location = New System.Drawing.Point(236, 118)
        Me.gbCurrPT100_C10.Name = "gbCurrPT100_C10"
        Me.gbCurrPT100_C10.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C10.TabIndex = 92
        Me.gbCurrPT100_C10.TabStop = False
        Me.gbCurrPT100_C10.Text = "Corrente PT-100 para 800 graus C10"
        Me.gbCurrPT100_C10.Visible = False
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(169, 23)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(20, 13)
        Me.Label83.TabIndex = 55
        Me.Label83.Text = "uA"
        '
        'cmdCorrentePT100_C10
        '
        Me.cmdCorrentePT100_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C10.Name = "cmdCorrentePT100_C10"
        Me.cmdCorrentePT100_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C10.TabIndex = 54
        Me.cmdCorrentePT100_C10.Text = "Enviar"
        Me.cmdCorrentePT100_C10.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C10
        '
        Me.txtCorrPT100_800_C10.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C10.Name = "txtCorrPT100_800_C10"
        Me.txtCorrPT100_800_C10.ReadOnly = True
        Me.txtCorrPT100_800_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C10.TabIndex = 38
        '
        'gbCurrPT100_C9
        '
        Me.gbCurrPT100_C9.Controls.Add(Me.Label82)
        Me.gbCurrPT100_C9.Controls.Add(Me.cmdCorrentePT100_C9)
        Me.gbCurrPT100_C9.Controls.Add(Me.txtCorrPT100_800_C9)
        Me.gbCurrPT100_C9.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C9.Location = New System.Drawing.Point(236, 62)
        Me.gbCurrPT100_C9.Name = "gbCurrPT100_C9"
        Me.gbCurrPT100_C9.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C9.TabIndex = 91
        Me.gbCurrPT100_C9.TabStop = False
        Me.gbCurrPT100_C9.Text = "Corrente PT-100 para 800 graus C9"
        Me.gbCurrPT100_C9.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(169, 23)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(20, 13)
        Me.Label82.TabIndex = 55
        Me.Label82.Text = "uA"
        '
        'cmdCorrentePT100_C9
        '
        Me.cmdCorrentePT100_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C9.Name = "cmdCorrentePT100_C9"
        Me.cmdCorrentePT100_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C9.TabIndex = 54
        Me.cmdCorrentePT100_C9.Text = "Enviar"
        Me.cmdCorrentePT100_C9.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C9
        '
        Me.txtCorrPT100_800_C9.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C9.Name = "txtCorrPT100_800_C9"
        Me.txtCorrPT100_800_C9.ReadOnly = True
        Me.txtCorrPT100_800_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C9.TabIndex = 38
        '
        'gbCurrPT100_C8
        '
        Me.gbCurrPT100_C8.Controls.Add(Me.Label81)
        Me.gbCurrPT100_C8.Controls.Add(Me.cmdCorrentePT100_C8)
        Me.gbCurrPT100_C8.Controls.Add(Me.txtCorrPT100_800_C8)
        Me.gbCurrPT100_C8.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C8.Location = New System.Drawing.Point(236, 6)
        Me.gbCurrPT100_C8.Name = "gbCurrPT100_C8"
        Me.gbCurrPT100_C8.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C8.TabIndex = 90
        Me.gbCurrPT100_C8.TabStop = False
        Me.gbCurrPT100_C8.Text = "Corrente PT-100 para 800 graus C8"
        Me.gbCurrPT100_C8.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(169, 23)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 13)
        Me.Label81.TabIndex = 55
        Me.Label81.Text = "uA"
        '
        'cmdCorrentePT100_C8
        '
        Me.cmdCorrentePT100_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C8.Name = "cmdCorrentePT100_C8"
        Me.cmdCorrentePT100_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C8.TabIndex = 54
        Me.cmdCorrentePT100_C8.Text = "Enviar"
        Me.cmdCorrentePT100_C8.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C8
        '
        Me.txtCorrPT100_800_C8.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C8.Name = "txtCorrPT100_800_C8"
        Me.txtCorrPT100_800_C8.ReadOnly = True
        Me.txtCorrPT100_800_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C8.TabIndex = 38
        '
        'gbCurrPT100_C7
        '
        Me.gbCurrPT100_C7.Controls.Add(Me.Label80)
        Me.gbCurrPT100_C7.Controls.Add(Me.cmdCorrentePT100_C7)
        Me.gbCurrPT100_C7.Controls.Add(Me.txtCorrPT100_800_C7)
        Me.gbCurrPT100_C7.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C7.Location = New System.Drawing.Point(6, 342)
        Me.gbCurrPT100_C7.Name = "gbCurrPT100_C7"
        Me.gbCurrPT100_C7.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C7.TabIndex = 89
        Me.gbCurrPT100_C7.TabStop = False
        Me.gbCurrPT100_C7.Text = "Corrente PT-100 para 800 graus C7"
        Me.gbCurrPT100_C7.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(169, 23)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(20, 13)
        Me.Label80.TabIndex = 55
        Me.Label80.Text = "uA"
        '
        'cmdCorrentePT100_C7
        '
        Me.cmdCorrentePT100_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C7.Name = "cmdCorrentePT100_C7"
        Me.cmdCorrentePT100_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C7.TabIndex = 54
        Me.cmdCorrentePT100_C7.Text = "Enviar"
        Me.cmdCorrentePT100_C7.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C7
        '
        Me.txtCorrPT100_800_C7.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C7.Name = "txtCorrPT100_800_C7"
        Me.txtCorrPT100_800_C7.ReadOnly = True
        Me.txtCorrPT100_800_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C7.TabIndex = 38
        '
        'gbCurrPT100_C6
        '
        Me.gbCurrPT100_C6.Controls.Add(Me.Label79)
        Me.gbCurrPT100_C6.Controls.Add(Me.cmdCorrentePT100_C6)
        Me.gbCurrPT100_C6.Controls.Add(Me.txtCorrPT100_800_C6)
        Me.gbCurrPT100_C6.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C6.Location = New System.Drawing.Point(6, 286)
        Me.gbCurrPT100_C6.Name = "gbCurrPT100_C6"
        Me.gbCurrPT100_C6.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C6.TabIndex = 88
        Me.gbCurrPT100_C6.TabStop = False
        Me.gbCurrPT100_C6.Text = "Corrente PT-100 para 800 graus C6"
        Me.gbCurrPT100_C6.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(169, 23)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(20, 13)
        Me.Label79.TabIndex = 55
        Me.Label79.Text = "uA"
        '
        'cmdCorrentePT100_C6
        '
        Me.cmdCorrentePT100_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C6.Name = "cmdCorrentePT100_C6"
        Me.cmdCorrentePT100_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C6.TabIndex = 54
        Me.cmdCorrentePT100_C6.Text = "Enviar"
        Me.cmdCorrentePT100_C6.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C6
        '
        Me.txtCorrPT100_800_C6.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C6.Name = "txtCorrPT100_800_C6"
        Me.txtCorrPT100_800_C6.ReadOnly = True
        Me.txtCorrPT100_800_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C6.TabIndex = 38
        '
        'gbCurrPT100_C5
        '
        Me.gbCurrPT100_C5.Controls.Add(Me.Label78)
        Me.gbCurrPT100_C5.Controls.Add(Me.cmdCorrentePT100_C5)
        Me.gbCurrPT100_C5.Controls.Add(Me.txtCorrPT100_800_C5)
        Me.gbCurrPT100_C5.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C5.Location = New System.Drawing.Point(6, 230)
        Me.gbCurrPT100_C5.Name = "gbCurrPT100_C5"
        Me.gbCurrPT100_C5.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C5.TabIndex = 87
        Me.gbCurrPT100_C5.TabStop = False
        Me.gbCurrPT100_C5.Text = "Corrente PT-100 para 800 graus C5"
        Me.gbCurrPT100_C5.Visible = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(169, 23)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 13)
        Me.Label78.TabIndex = 55
        Me.Label78.Text = "uA"
        '
        'cmdCorrentePT100_C5
        '
        Me.cmdCorrentePT100_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C5.Name = "cmdCorrentePT100_C5"
        Me.cmdCorrentePT100_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C5.TabIndex = 54
        Me.cmdCorrentePT100_C5.Text = "Enviar"
        Me.cmdCorrentePT100_C5.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C5
        '
        Me.txtCorrPT100_800_C5.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C5.Name = "txtCorrPT100_800_C5"
        Me.txtCorrPT100_800_C5.ReadOnly = True
        Me.txtCorrPT100_800_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C5.TabIndex = 38
        '
        'gbCurrPT100_C4
        '
        Me.gbCurrPT100_C4.Controls.Add(Me.Label77)
        Me.gbCurrPT100_C4.Controls.Add(Me.cmdCorrentePT100_C4)
        Me.gbCurrPT100_C4.Controls.Add(Me.txtCorrPT100_800_C4)
        Me.gbCurrPT100_C4.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C4.Location = New System.Drawing.Point(6, 174)
        Me.gbCurrPT100_C4.Name = "gbCurrPT100_C4"
        Me.gbCurrPT100_C4.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C4.TabIndex = 86
        Me.gbCurrPT100_C4.TabStop = False
        Me.gbCurrPT100_C4.Text = "Corrente PT-100 para 800 graus C4"
        Me.gbCurrPT100_C4.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(169, 23)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(20, 13)
        Me.Label77.TabIndex = 55
        Me.Label77.Text = "uA"
        '
        'cmdCorrentePT100_C4
        '
        Me.cmdCorrentePT100_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C4.Name = "cmdCorrentePT100_C4"
        Me.cmdCorrentePT100_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C4.TabIndex = 54
        Me.cmdCorrentePT100_C4.Text = "Enviar"
        Me.cmdCorrentePT100_C4.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C4
        '
        Me.txtCorrPT100_800_C4.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C4.Name = "txtCorrPT100_800_C4"
        Me.txtCorrPT100_800_C4.ReadOnly = True
        Me.txtCorrPT100_800_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C4.TabIndex = 38
        '
        'gbCurrPT100_C3
        '
        Me.gbCurrPT100_C3.Controls.Add(Me.Label8)
        Me.gbCurrPT100_C3.Controls.Add(Me.cmdCorrentePT100_C3)
        Me.gbCurrPT100_C3.Controls.Add(Me.txtCorrPT100_800_C3)
        Me.gbCurrPT100_C3.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C3.Location = New System.Drawing.Point(6, 118)
        Me.gbCurrPT100_C3.Name = "gbCurrPT100_C3"
        Me.gbCurrPT100_C3.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C3.TabIndex = 85
        Me.gbCurrPT100_C3.TabStop = False
        Me.gbCurrPT100_C3.Text = "Corrente PT-100 para 800 graus C3"
        Me.gbCurrPT100_C3.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "uA"
        '
        'cmdCorrentePT100_C3
        '
        Me.cmdCorrentePT100_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C3.Name = "cmdCorrentePT100_C3"
        Me.cmdCorrentePT100_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C3.TabIndex = 54
        Me.cmdCorrentePT100_C3.Text = "Enviar"
        Me.cmdCorrentePT100_C3.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C3
        '
        Me.txtCorrPT100_800_C3.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C3.Name = "txtCorrPT100_800_C3"
        Me.txtCorrPT100_800_C3.ReadOnly = True
        Me.txtCorrPT100_800_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C3.TabIndex = 38
        '
        'gbCurrPT100_C2
        '
        Me.gbCurrPT100_C2.Controls.Add(Me.Label6)
        Me.gbCurrPT100_C2.Controls.Add(Me.cmdCorrentePT100_C2)
        Me.gbCurrPT100_C2.Controls.Add(Me.txtCorrPT100_800_C2)
        Me.gbCurrPT100_C2.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C2.Location = New System.Drawing.Point(6, 62)
        Me.gbCurrPT100_C2.Name = "gbCurrPT100_C2"
        Me.gbCurrPT100_C2.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C2.TabIndex = 84
        Me.gbCurrPT100_C2.TabStop = False
        Me.gbCurrPT100_C2.Text = "Corrente PT-100 para 800 graus C2"
        Me.gbCurrPT100_C2.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "uA"
        '
        'cmdCorrentePT100_C2
        '
        Me.cmdCorrentePT100_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C2.Name = "cmdCorrentePT100_C2"
        Me.cmdCorrentePT100_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C2.TabIndex = 54
        Me.cmdCorrentePT100_C2.Text = "Enviar"
        Me.cmdCorrentePT100_C2.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C2
        '
        Me.txtCorrPT100_800_C2.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C2.Name = "txtCorrPT100_800_C2"
        Me.txtCorrPT100_800_C2.ReadOnly = True
        Me.txtCorrPT100_800_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C2.TabIndex = 38
        '
        'gbCurrPT100_C1
        '
        Me.gbCurrPT100_C1.Controls.Add(Me.Label10)
        Me.gbCurrPT100_C1.Controls.Add(Me.cmdCorrentePT100_C1)
        Me.gbCurrPT100_C1.Controls.Add(Me.txtCorrPT100_800_C1)
        Me.gbCurrPT100_C1.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C1.Location = New System.Drawing.Point(6, 6)
        Me.gbCurrPT100_C1.Name = "gbCurrPT100_C1"
        Me.gbCurrPT100_C1.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C1.TabIndex = 83
        Me.gbCurrPT100_C1.TabStop = False
        Me.gbCurrPT100_C1.Text = "Corrente PT-100 para 800 graus C1"
        Me.gbCurrPT100_C1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "uA"
        '
        'cmdCorrentePT100_C1
        '
        Me.cmdCorrentePT100_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C1.Name = "cmdCorrentePT100_C1"
        Me.cmdCorrentePT100_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C1.TabIndex = 54
        Me.cmdCorrentePT100_C1.Text = "Enviar"
        Me.cmdCorrentePT100_C1.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C1
        '
        Me.txtCorrPT100_800_C1.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C1.Name = "txtCorrPT100_800_C1"
        Me.txtCorrPT100_800_C1.ReadOnly = True
        Me.txtCorrPT100_800_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C1.TabIndex = 38
        '
        'tabReadCanais
        '
        Me.tabReadCanais.Controls.Add(Me.gbPT100_1Canais)
        Me.tabReadCanais.Location = New System.Drawing.Point(4, 22)
        Me.tabReadCanais.Name = "tabReadCanais"
        Me.tabReadCanais.Size = New System.Drawing.Size(808, 429)
        Me.tabReadCanais.TabIndex = 2
        Me.tabReadCanais.Text = "Ler canais"
        Me.tabReadCanais.UseVisualStyleBackColor = True
        '
        'gbPT100_1Canais
        '
        Me.gbPT100_1Canais.Controls.Add(Me.cmdLerPT100_1)
        Me.gbPT100_1Canais.Controls.Add(Me.dgPT100_Canais)
        Me.gbPT100_1Canais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPT100_1Canais.Location = New System.Drawing.Point(27, 5)
        Me.gbPT100_1Canais.Name = "gbPT100_1Canais"
        Me.gbPT100_1Canais.Size = New System.Drawing.Size(409, 410)
        Me.gbPT100_1Canais.TabIndex = 86
        Me.gbPT100_1Canais.TabStop = False
        Me.gbPT100_1Canais.Text = "Leitura dos canais"
        '
        'cmdLerPT100_1
        '
        Me.cmdLerPT100_1.Location = New System.Drawing.Point(308, 28)
        Me.cmdLerPT100_1.Name = "cmdLerPT100_1"
        Me.cmdLerPT100_1.Size = New System.Drawing.Size(79, 23)
        Me.cmdLerPT100_1.TabIndex = 62
        Me.cmdLerPT100_1.Text = "Ler"
        Me.cmdLerPT100_1.UseVisualStyleBackColor = True
        '
        'dgPT100_Canais
        '
        Me.dgPT100_Canais.AllowUserToAddRows = False
        Me.dgPT100_Canais.AllowUserToDeleteRows = False
        Me.dgPT100_Canais.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgPT100_Canais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPT100_Canais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Valor})
        Me.dgPT100_Canais.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgPT100_Canais.Location = New System.Drawing.Point(3, 18)
        Me.dgPT100_Canais.Name = "dgPT100_Canais"
        Me.dgPT100_Canais.ReadOnly = True
        Me.dgPT100_Canais.Size = New System.Drawing.Size(287, 389)
        Me.dgPT100_Canais.TabIndex = 0
        '
        'Canal
        '
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        Me.Canal.ReadOnly = True
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 120
        '
        'tabOutrasEscalas
        '
        Me.tabOutrasEscalas.Controls.Add(Me.gbEscalaPT620mV)
        Me.tabOutrasEscalas.Controls.Add(Me.gbSpanPT100Linha)
        Me.tabOutrasEscalas.Location = New System.Drawing.Point(4, 22)
        Me.tabOutrasEscalas.Name = "tabOutrasEscalas"
        Me.tabOutrasEscalas.Size = New System.Drawing.Size(808, 429)
        Me.tabOutrasEscalas.TabIndex = 3
        Me.tabOutrasEscalas.Text = "Span"
        Me.tabOutrasEscalas.UseVisualStyleBackColor = True
        '
        'gbEscalaPT620mV
        '
        Me.gbEscalaPT620mV.Controls.Add(Me.Label12)
        Me.gbEscalaPT620mV.Controls.Add(Me.Label11)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_AD620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_620mV)
        Me.gbEscalaPT620mV.Location = New System.Drawing.Point(21, 19)
        Me.gbEscalaPT620mV.Name = "gbEscalaPT620mV"
        Me.gbEscalaPT620mV.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT620mV.TabIndex = 82
        Me.gbEscalaPT620mV.TabStop = False
        Me.gbEscalaPT620mV.Text = " Escala PT-100 700ºC"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(159, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(159, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        Me.Label11.Visible = False
        '
        'txtSpanPT100_AD620mV
        '
        Me.txtSpanPT100_AD620mV.AcceptsReturn = True
        Me.txtSpanPT100_AD620mV.Location = New System.Drawing.Point(76, 24)
        Me.txtSpanPT100_AD620mV.Name = "txtSpanPT100_AD620mV"
        Me.txtSpanPT100_AD620mV.ReadOnly = True
        Me.txtSpanPT100_AD620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD620mV.TabIndex = 28
        '
        'cmdSpanPT100_620mV
        '
        Me.cmdSpanPT100_620mV.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_620mV.Name = "cmdSpanPT100_620mV"
        Me.cmdSpanPT100_620mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_620mV.TabIndex = 22
        Me.cmdSpanPT100_620mV.Text = "Span"
        Me.cmdSpanPT100_620mV.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_620mV
        '
        Me.txtSpanPT100_620mV.AcceptsReturn = True
        Me.txtSpanPT100_620mV.Location = New System.Drawing.Point(76, 50)
        Me.txtSpanPT100_620mV.Name = "txtSpanPT100_620mV"
        Me.txtSpanPT100_620mV.ReadOnly = True
        Me.txtSpanPT100_620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_620mV.TabIndex = 27
        Me.txtSpanPT100_620mV.Visible = False
        '
        'gbSpanPT100Linha
        '
        Me.gbSpanPT100Linha.Controls.Add(Me.Label38)
        Me.gbSpanPT100Linha.Controls.Add(Me.Label39)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_AD75mV_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.cmdSpanPT100_1_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_75mV_Linha)
        Me.gbSpanPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbSpanPT100Linha.Location = New System.Drawing.Point(21, 103)
        Me.gbSpanPT100Linha.Name = "gbSpanPT100Linha"
        Me.gbSpanPT100Linha.Size = New System.Drawing.Size(209, 78)
        Me.gbSpanPT100Linha.TabIndex = 85
        Me.gbSpanPT100Linha.TabStop = False
        Me.gbSpanPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbSpanPT100Linha.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(175, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "AD"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(175, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 13)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "mV"
        '
        'txtSpanPT100_AD75mV_Linha
        '
        Me.txtSpanPT100_AD75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_AD75mV_Linha.Location = New System.Drawing.Point(85, 48)
        Me.txtSpanPT100_AD75mV_Linha.Name = "txtSpanPT100_AD75mV_Linha"
        Me.txtSpanPT100_AD75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_AD75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD75mV_Linha.TabIndex = 28
        '
        'cmdSpanPT100_1_Linha
        '
        Me.cmdSpanPT100_1_Linha.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_1_Linha.Name = "cmdSpanPT100_1_Linha"
        Me.cmdSpanPT100_1_Linha.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_1_Linha.TabIndex = 22
        Me.cmdSpanPT100_1_Linha.Text = "Span"
        Me.cmdSpanPT100_1_Linha.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_75mV_Linha
        '
        Me.txtSpanPT100_75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_75mV_Linha.Location = New System.Drawing.Point(85, 22)
        Me.txtSpanPT100_75mV_Linha.Name = "txtSpanPT100_75mV_Linha"
        Me.txtSpanPT100_75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_75mV_Linha.TabIndex = 27
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(834, 475)
        Me.tabArquivo.TabIndex = 2
        Me.tabArquivo.Text = "Arquivo"
        Me.tabArquivo.UseVisualStyleBackColor = True
        '
        'gbArquivo
        '
        Me.gbArquivo.Controls.Add(Me.txtPathArquivoCal)
        Me.gbArquivo.Controls.Add(Me.lblAcessadoEm)
        Me.gbArquivo.Controls.Add(Me.lblModificadoEm)
        Me.gbArquivo.Controls.Add(Me.lblCriadoEm)
        Me.gbArquivo.Controls.Add(Me.lblTamanho)
        Me.gbArquivo.Controls.Add(Me.lblArquiAcess)
        Me.gbArquivo.Controls.Add(Me.lblArquivoMod)
        Me.gbArquivo.Controls.Add(Me.lblArquivoCriado)
        Me.gbArquivo.Controls.Add(Me.lblTam)
        Me.gbArquivo.Controls.Add(Me.cmdDownload)
        Me.gbArquivo.Controls.Add(Me.cmdAbrir)
        Me.gbArquivo.Location = New System.Drawing.Point(15, 24)
        Me.gbArquivo.Name = "gbArquivo"
        Me.gbArquivo.Size = New System.Drawing.Size(518, 208)
        Me.gbArquivo.TabIndex = 4
        Me.gbArquivo.TabStop = False
        Me.gbArquivo.Text = "Download arquivo configuração"
        '
        'txtPathArquivoCal
        '
        Me.txtPathArquivoCal.AcceptsReturn = True
        Me.txtPathArquivoCal.Location = New System.Drawing.Point(10, 35)
        Me.txtPathArquivoCal.Name = "txtPathArquivoCal"
        Me.txtPathArquivoCal.ReadOnly = True
        Me.txtPathArquivoCal.Size = New System.Drawing.Size(409, 20)
        Me.txtPathArquivoCal.TabIndex = 13
        '
        'lblAcessadoEm
        '
        Me.lblAcessadoEm.AutoSize = True
        Me.lblAcessadoEm.Location = New System.Drawing.Point(114, 172)
        Me.lblAcessadoEm.Name = "lblAcessadoEm"
        Me.lblAcessadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblAcessadoEm.TabIndex = 12
        '
        'lblModificadoEm
        '
        Me.lblModificadoEm.AutoSize = True
        Me.lblModificadoEm.Location = New System.Drawing.Point(114, 148)
        Me.lblModificadoEm.Name = "lblModificadoEm"
        Me.lblModificadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblModificadoEm.TabIndex = 11
        '
        'lblCriadoEm
        '
        Me.lblCriadoEm.AutoSize = True
        Me.lblCriadoEm.Location = New System.Drawing.Point(114, 124)
        Me.lblCriadoEm.Name = "lblCriadoEm"
        Me.lblCriadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblCriadoEm.TabIndex = 10
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoSize = True
        Me.lblTamanho.Location = New System.Drawing.Point(114, 102)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 13)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = True
        Me.lblArquiAcess.Location = New System.Drawing.Point(7, 172)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(74, 13)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = True
        Me.lblArquivoMod.Location = New System.Drawing.Point(7, 148)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(79, 13)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = True
        Me.lblArquivoCriado.Location = New System.Drawing.Point(7, 124)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(57, 13)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = True
        Me.lblTam.Location = New System.Drawing.Point(7, 102)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(90, 13)
        Me.lblTam.TabIndex = 5
        Me.lblTam.Text = "Tamanho (Bytes):"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(425, 64)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(72, 20)
        Me.cmdDownload.TabIndex = 4
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(425, 34)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(72, 20)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label90)
        Me.gbAcesso.Location = New System.Drawing.Point(9, 3)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(424, 55)
        Me.gbAcesso.TabIndex = 25
        Me.gbAcesso.TabStop = False
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = False
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = True
        Me.lblnomeCompleto.Location = New System.Drawing.Point(45, 25)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 13)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(8, 25)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(38, 13)
        Me.Label90.TabIndex = 6
        Me.Label90.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(10, 3)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(423, 55)
        Me.gbLogin.TabIndex = 24
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(340, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(59, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(172, 25)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(41, 13)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(8, 25)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(46, 13)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(214, 22)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(96, 20)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(54, 22)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(96, 20)
        Me.txtUsuario.TabIndex = 1
        '
        'frmXM210Calibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 607)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmXM210Calibration"
        Me.Text = "XM210 Calibration"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala44mV.ResumeLayout(False)
        Me.gbEscala44mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbEscala88mV.ResumeLayout(False)
        Me.gbEscala88mV.PerformLayout()
        Me.gbSaidaAnalogica.ResumeLayout(False)
        Me.gbSaidaAnalogica.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.gbEscalaCorrente20mV.ResumeLayout(False)
        Me.gbEscalaCorrente20mV.PerformLayout()
        Me.gbTRefAD.ResumeLayout(False)
        Me.gbTRefAD.PerformLayout()
        Me.tabCorrente.ResumeLayout(False)
        Me.tabCorrente20mA.ResumeLayout(False)
        Me.tabSpan20mA.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.PerformLayout()
        Me.gbEscalaCorrente20mV_C16.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C16.PerformLayout()
        Me.gbEscalaCorrente20mV_C2.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C2.PerformLayout()
        Me.gbEscalaCorrente20mV_C15.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C15.PerformLayout()
        Me.gbEscalaCorrente20mV_C3.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C3.PerformLayout()
        Me.gbEscalaCorrente20mV_C14.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C14.PerformLayout()
        Me.gbEscalaCorrente20mV_C4.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C4.PerformLayout()
        Me.gbEscalaCorrente20mV_C13.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C13.PerformLayout()
        Me.gbEscalaCorrente20mV_C5.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C5.PerformLayout()
        Me.gbEscalaCorrente20mV_C12.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C12.PerformLayout()
        Me.gbEscalaCorrente20mV_C6.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C6.PerformLayout()
        Me.gbEscalaCorrente20mV_C11.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C11.PerformLayout()
        Me.gbEscalaCorrente20mV_C7.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C7.PerformLayout()
        Me.gbEscalaCorrente20mV_C10.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C10.PerformLayout()
        Me.gbEscalaCorrente20mV_C8.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C8.PerformLayout()
        Me.gbEscalaCorrente20mV_C9.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C9.PerformLayout()
        Me.tabZero20mA.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C1.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C1.PerformLayout()
        Me.gbZeroCorrente20mV_C16.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C16.PerformLayout()
        Me.gbZeroCorrente20mV_C2.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C2.PerformLayout()
        Me.gbZeroCorrente20mV_C15.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C15.PerformLayout()
        Me.gbZeroCorrente20mV_C3.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C3.PerformLayout()
        Me.gbZeroCorrente20mV_C14.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C14.PerformLayout()
        Me.gbZeroCorrente20mV_C4.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C4.PerformLayout()
        Me.gbZeroCorrente20mV_C13.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C13.PerformLayout()
        Me.gbZeroCorrente20mV_C5.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C5.PerformLayout()
        Me.gbZeroCorrente20mV_C12.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C12.PerformLayout()
        Me.gbZeroCorrente20mV_C6.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C6.PerformLayout()
        Me.gbZeroCorrente20mV_C11.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C11.PerformLayout()
        Me.gbZeroCorrente20mV_C7.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C7.PerformLayout()
        Me.gbZeroCorrente20mV_C10.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C10.PerformLayout()
        Me.gbZeroCorrente20mV_C8.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C8.PerformLayout()
        Me.gbZeroCorrente20mV_C9.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C9.PerformLayout()
        Me.tabPT100_1.ResumeLayout(False)
        Me.tabPT100.ResumeLayout(False)
        Me.tabPT100Zero.ResumeLayout(False)
        Me.gbZeroPT100_C16.ResumeLayout(False)
        Me.gbZeroPT100_C16.PerformLayout()
        Me.gbZeroPT100_C15.ResumeLayout(False)
        Me.gbZeroPT100_C15.PerformLayout()
        Me.gbZeroPT100_C1.ResumeLayout(False)
        Me.gbZeroPT100_C1.PerformLayout()
        Me.gbZeroPT100_C14.ResumeLayout(False)
        Me.gbZeroPT100_C14.PerformLayout()
        Me.gbZeroPT100_C13.ResumeLayout(False)
        Me.gbZeroPT100_C13.PerformLayout()
        Me.gbZeroPT100_C12.ResumeLayout(False)
        Me.gbZeroPT100_C12.PerformLayout()
        Me.gbZeroPT100_C11.ResumeLayout(False)
        Me.gbZeroPT100_C11.PerformLayout()
        Me.gbZeroPT100_C10.ResumeLayout(False)
        Me.gbZeroPT100_C10.PerformLayout()
        Me.gbZeroPT100_C5.ResumeLayout(False)
        Me.gbZeroPT100_C5.PerformLayout()
        Me.gbZeroPT100_C9.ResumeLayout(False)
        Me.gbZeroPT100_C9.PerformLayout()
        Me.gbZeroPT100_C4.ResumeLayout(False)
        Me.gbZeroPT100_C4.PerformLayout()
        Me.gbZeroPT100_C8.ResumeLayout(False)
        Me.gbZeroPT100_C8.PerformLayout()
        Me.gbZeroPT100_C3.ResumeLayout(False)
        Me.gbZeroPT100_C3.PerformLayout()
        Me.gbZeroPT100_C7.ResumeLayout(False)
        Me.gbZeroPT100_C7.PerformLayout()
        Me.gbZeroPT100_C2.ResumeLayout(False)
        Me.gbZeroPT100_C2.PerformLayout()
        Me.gbZeroPT100_C6.ResumeLayout(False)
        Me.gbZeroPT100_C6.PerformLayout()
        Me.tabCorrentePT100.ResumeLayout(False)
        Me.gbCurrPT100_C16.ResumeLayout(False)
        Me.gbCurrPT100_C16.PerformLayout()
        Me.gbCurrPT100_C15.ResumeLayout(False)
        Me.gbCurrPT100_C15.PerformLayout()
        Me.gbCurrPT100_C14.ResumeLayout(False)
        Me.gbCurrPT100_C14.PerformLayout()
        Me.gbCurrPT100_C13.ResumeLayout(False)
        Me.gbCurrPT100_C13.PerformLayout()
        Me.gbCurrPT100_C12.ResumeLayout(False)
        Me.gbCurrPT100_C12.PerformLayout()
        Me.gbCurrPT100_C11.ResumeLayout(False)
        Me.gbCurrPT100_C11.PerformLayout()
        Me.gbCurrPT100_C10.ResumeLayout(False)
        Me.gbCurrPT100_C10.PerformLayout()
        Me.gbCurrPT100_C9.ResumeLayout(False)
        Me.gbCurrPT100_C9.PerformLayout()
        Me.gbCurrPT100_C8.ResumeLayout(False)
        Me.gbCurrPT100_C8.PerformLayout()
        Me.gbCurrPT100_C7.ResumeLayout(False)
        Me.gbCurrPT100_C7.PerformLayout()
        Me.gbCurrPT100_C6.ResumeLayout(False)
        Me.gbCurrPT100_C6.PerformLayout()
        Me.gbCurrPT100_C5.ResumeLayout(False)
        Me.gbCurrPT100_C5.PerformLayout()
        Me.gbCurrPT100_C4.ResumeLayout(False)
        Me.gbCurrPT100_C4.PerformLayout()
        Me.gbCurrPT100_C3.ResumeLayout(False)
        Me.gbCurrPT100_C3.PerformLayout()
        Me.gbCurrPT100_C2.ResumeLayout(False)
        Me.gbCurrPT100_C2.PerformLayout()
        Me.gbCurrPT100_C1.ResumeLayout(False)
        Me.gbCurrPT100_C1.PerformLayout()
        Me.tabReadCanais.ResumeLayout(False)
        Me.gbPT100_1Canais.ResumeLayout(False)
        CType(Me.dgPT100_Canais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutrasEscalas.ResumeLayout(False)
        Me.gbEscalaPT620mV.ResumeLayout(False)
        Me.gbEscalaPT620mV.PerformLayout()
        Me.gbSpanPT100Linha.ResumeLayout(False)
        Me.gbSpanPT100Linha.PerformLayout()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
