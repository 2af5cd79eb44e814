Partial Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.txtZeroPT100AD_C1_Linha.Location = New System.Drawing.Point(71, 45)
        Me.txtZeroPT100AD_C1_Linha.Name = "txtZeroPT100AD_C1_Linha"
        Me.txtZeroPT100AD_C1_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C1_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C1_Linha.Visible = False
        Me.txtZeroPT100AD_C1.AcceptsReturn = True
        Me.txtZeroPT100AD_C1.Location = New System.Drawing.Point(71, 22)
        Me.txtZeroPT100AD_C1.Name = "txtZeroPT100AD_C1"
        Me.txtZeroPT100AD_C1.ReadOnly = True
        Me.txtZeroPT100AD_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1.TabIndex = 45
        Me.cmdZeroPT100_C1.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroPT100_C1.Name = "cmdZeroPT100_C1"
        Me.cmdZeroPT100_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C1.TabIndex = 44
        Me.cmdZeroPT100_C1.Text = "Zero"
        Me.cmdZeroPT100_C1.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C14.Controls.Add(Me.Label67)
        Me.gbZeroPT100_C14.Controls.Add(Me.Label68)
        Me.gbZeroPT100_C14.Controls.Add(Me.txtZeroPT100AD_C14_Linha)
        Me.gbZeroPT100_C14.Controls.Add(Me.txtZeroPT100AD_C14)
        Me.gbZeroPT100_C14.Controls.Add(Me.cmdZeroPT100_C14)
        Me.gbZeroPT100_C14.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C14.Location = New System.Drawing.Point(406, 228)
        Me.gbZeroPT100_C14.Name = "gbZeroPT100_C14"
        Me.gbZeroPT100_C14.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C14.TabIndex = 98
        Me.gbZeroPT100_C14.TabStop = False
        Me.gbZeroPT100_C14.Text = " Escala PT-100 C14"
        Me.gbZeroPT100_C14.Visible = False
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(154, 46)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(33, 13)
        Me.Label67.TabIndex = 61
        Me.Label67.Text = "Linha"
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(154, 22)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 13)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "Normal"
        Me.txtZeroPT100AD_C14_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C14_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C14_Linha.Name = "txtZeroPT100AD_C14_Linha"
        Me.txtZeroPT100AD_C14_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C14_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C14_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C14.AcceptsReturn = True
        Me.txtZeroPT100AD_C14.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C14.Name = "txtZeroPT100AD_C14"
        Me.txtZeroPT100AD_C14.ReadOnly = True
        Me.txtZeroPT100AD_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C14.TabIndex = 45
        Me.cmdZeroPT100_C14.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C14.Name = "cmdZeroPT100_C14"
        Me.cmdZeroPT100_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C14.TabIndex = 44
        Me.cmdZeroPT100_C14.Text = "Zero"
        Me.cmdZeroPT100_C14.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C13.Controls.Add(Me.Label69)
        Me.gbZeroPT100_C13.Controls.Add(Me.Label70)
        Me.gbZeroPT100_C13.Controls.Add(Me.txtZeroPT100AD_C13_Linha)
        Me.gbZeroPT100_C13.Controls.Add(Me.txtZeroPT100AD_C13)
        Me.gbZeroPT100_C13.Controls.Add(Me.cmdZeroPT100_C13)
        Me.gbZeroPT100_C13.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C13.Location = New System.Drawing.Point(406, 154)
        Me.gbZeroPT100_C13.Name = "gbZeroPT100_C13"
        Me.gbZeroPT100_C13.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C13.TabIndex = 97
        Me.gbZeroPT100_C13.TabStop = False
        Me.gbZeroPT100_C13.Text = " Escala PT-100 C13"
        Me.gbZeroPT100_C13.Visible = False
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(154, 44)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(33, 13)
        Me.Label69.TabIndex = 61
        Me.Label69.Text = "Linha"
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(154, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(40, 13)
        Me.Label70.TabIndex = 60
        Me.Label70.Text = "Normal"
        Me.txtZeroPT100AD_C13_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C13_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C13_Linha.Name = "txtZeroPT100AD_C13_Linha"
        Me.txtZeroPT100AD_C13_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C13_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C13_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C13.AcceptsReturn = True
        Me.txtZeroPT100AD_C13.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C13.Name = "txtZeroPT100AD_C13"
        Me.txtZeroPT100AD_C13.ReadOnly = True
        Me.txtZeroPT100AD_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C13.TabIndex = 45
        Me.cmdZeroPT100_C13.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C13.Name = "cmdZeroPT100_C13"
        Me.cmdZeroPT100_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C13.TabIndex = 44
        Me.cmdZeroPT100_C13.Text = "Zero"
        Me.cmdZeroPT100_C13.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C12.Controls.Add(Me.Label71)
        Me.gbZeroPT100_C12.Controls.Add(Me.Label72)
        Me.gbZeroPT100_C12.Controls.Add(Me.txtZeroPT100AD_C12_Linha)
        Me.gbZeroPT100_C12.Controls.Add(Me.txtZeroPT100AD_C12)
        Me.gbZeroPT100_C12.Controls.Add(Me.cmdZeroPT100_C12)
        Me.gbZeroPT100_C12.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C12.Location = New System.Drawing.Point(406, 80)
        Me.gbZeroPT100_C12.Name = "gbZeroPT100_C12"
        Me.gbZeroPT100_C12.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C12.TabIndex = 96
        Me.gbZeroPT100_C12.TabStop = False
        Me.gbZeroPT100_C12.Text = " Escala PT-100 C12"
        Me.gbZeroPT100_C12.Visible = False
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(154, 46)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 13)
        Me.Label71.TabIndex = 61
        Me.Label71.Text = "Linha"
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(154, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(40, 13)
        Me.Label72.TabIndex = 60
        Me.Label72.Text = "Normal"
        Me.txtZeroPT100AD_C12_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C12_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C12_Linha.Name = "txtZeroPT100AD_C12_Linha"
        Me.txtZeroPT100AD_C12_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C12_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C12_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C12.AcceptsReturn = True
        Me.txtZeroPT100AD_C12.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C12.Name = "txtZeroPT100AD_C12"
        Me.txtZeroPT100AD_C12.ReadOnly = True
        Me.txtZeroPT100AD_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C12.TabIndex = 45
        Me.cmdZeroPT100_C12.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C12.Name = "cmdZeroPT100_C12"
        Me.cmdZeroPT100_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C12.TabIndex = 44
        Me.cmdZeroPT100_C12.Text = "Zero"
        Me.cmdZeroPT100_C12.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C11.Controls.Add(Me.Label73)
        Me.gbZeroPT100_C11.Controls.Add(Me.Label74)
        Me.gbZeroPT100_C11.Controls.Add(Me.txtZeroPT100AD_C11_Linha)
        Me.gbZeroPT100_C11.Controls.Add(Me.txtZeroPT100AD_C11)
        Me.gbZeroPT100_C11.Controls.Add(Me.cmdZeroPT100_C11)
        Me.gbZeroPT100_C11.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C11.Location = New System.Drawing.Point(406, 6)
        Me.gbZeroPT100_C11.Name = "gbZeroPT100_C11"
        Me.gbZeroPT100_C11.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C11.TabIndex = 95
        Me.gbZeroPT100_C11.TabStop = False
        Me.gbZeroPT100_C11.Text = " Escala PT-100 C11"
        Me.gbZeroPT100_C11.Visible = False
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(154, 46)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(33, 13)
        Me.Label73.TabIndex = 61
        Me.Label73.Text = "Linha"
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(154, 22)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 13)
        Me.Label74.TabIndex = 60
        Me.Label74.Text = "Normal"
        Me.txtZeroPT100AD_C11_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C11_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C11_Linha.Name = "txtZeroPT100AD_C11_Linha"
        Me.txtZeroPT100AD_C11_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C11_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C11_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C11.AcceptsReturn = True
        Me.txtZeroPT100AD_C11.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C11.Name = "txtZeroPT100AD_C11"
        Me.txtZeroPT100AD_C11.ReadOnly = True
        Me.txtZeroPT100AD_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C11.TabIndex = 45
        Me.cmdZeroPT100_C11.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C11.Name = "cmdZeroPT100_C11"
        Me.cmdZeroPT100_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C11.TabIndex = 44
        Me.cmdZeroPT100_C11.Text = "Zero"
        Me.cmdZeroPT100_C11.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C10.Controls.Add(Me.Label55)
        Me.gbZeroPT100_C10.Controls.Add(Me.Label56)
        Me.gbZeroPT100_C10.Controls.Add(Me.txtZeroPT100AD_C10_Linha)
        Me.gbZeroPT100_C10.Controls.Add(Me.txtZeroPT100AD_C10)
        Me.gbZeroPT100_C10.Controls.Add(Me.cmdZeroPT100_C10)
        Me.gbZeroPT100_C10.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C10.Location = New System.Drawing.Point(206, 302)
        Me.gbZeroPT100_C10.Name = "gbZeroPT100_C10"
        Me.gbZeroPT100_C10.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C10.TabIndex = 94
        Me.gbZeroPT100_C10.TabStop = False
        Me.gbZeroPT100_C10.Text = " Escala PT-100 C10"
        Me.gbZeroPT100_C10.Visible = False
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(154, 46)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 13)
        Me.Label55.TabIndex = 61
        Me.Label55.Text = "Linha"
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(154, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 13)
        Me.Label56.TabIndex = 60
        Me.Label56.Text = "Normal"
        Me.txtZeroPT100AD_C10_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C10_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C10_Linha.Name = "txtZeroPT100AD_C10_Linha"
        Me.txtZeroPT100AD_C10_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C10_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C10_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C10.AcceptsReturn = True
        Me.txtZeroPT100AD_C10.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C10.Name = "txtZeroPT100AD_C10"
        Me.txtZeroPT100AD_C10.ReadOnly = True
        Me.txtZeroPT100AD_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C10.TabIndex = 45
        Me.cmdZeroPT100_C10.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C10.Name = "cmdZeroPT100_C10"
        Me.cmdZeroPT100_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C10.TabIndex = 44
        Me.cmdZeroPT100_C10.Text = "Zero"
        Me.cmdZeroPT100_C10.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C5.Controls.Add(Me.Label53)
        Me.gbZeroPT100_C5.Controls.Add(Me.Label54)
        Me.gbZeroPT100_C5.Controls.Add(Me.txtZeroPT100AD_C5_Linha)
        Me.gbZeroPT100_C5.Controls.Add(Me.txtZeroPT100AD_C5)
        Me.gbZeroPT100_C5.Controls.Add(Me.cmdZeroPT100_C5)
        Me.gbZeroPT100_C5.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C5.Location = New System.Drawing.Point(6, 302)
        Me.gbZeroPT100_C5.Name = "gbZeroPT100_C5"
        Me.gbZeroPT100_C5.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C5.TabIndex = 89
        Me.gbZeroPT100_C5.TabStop = False
        Me.gbZeroPT100_C5.Text = " Escala PT-100 C5"
        Me.gbZeroPT100_C5.Visible = False
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(154, 46)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(33, 13)
        Me.Label53.TabIndex = 61
        Me.Label53.Text = "Linha"
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(154, 22)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 13)
        Me.Label54.TabIndex = 60
        Me.Label54.Text = "Normal"
        Me.txtZeroPT100AD_C5_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C5_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C5_Linha.Name = "txtZeroPT100AD_C5_Linha"
        Me.txtZeroPT100AD_C5_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C5_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C5_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C5.AcceptsReturn = True
        Me.txtZeroPT100AD_C5.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C5.Name = "txtZeroPT100AD_C5"
        Me.txtZeroPT100AD_C5.ReadOnly = True
        Me.txtZeroPT100AD_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C5.TabIndex = 45
        Me.cmdZeroPT100_C5.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C5.Name = "cmdZeroPT100_C5"
        Me.cmdZeroPT100_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C5.TabIndex = 44
        Me.cmdZeroPT100_C5.Text = "Zero"
        Me.cmdZeroPT100_C5.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C9.Controls.Add(Me.Label57)
        Me.gbZeroPT100_C9.Controls.Add(Me.Label58)
        Me.gbZeroPT100_C9.Controls.Add(Me.txtZeroPT100AD_C9_Linha)
        Me.gbZeroPT100_C9.Controls.Add(Me.txtZeroPT100AD_C9)
        Me.gbZeroPT100_C9.Controls.Add(Me.cmdZeroPT100_C9)
        Me.gbZeroPT100_C9.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C9.Location = New System.Drawing.Point(206, 228)
        Me.gbZeroPT100_C9.Name = "gbZeroPT100_C9"
        Me.gbZeroPT100_C9.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C9.TabIndex = 93
        Me.gbZeroPT100_C9.TabStop = False
        Me.gbZeroPT100_C9.Text = " Escala PT-100 C9"
        Me.gbZeroPT100_C9.Visible = False
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(154, 46)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 13)
        Me.Label57.TabIndex = 61
        Me.Label57.Text = "Linha"
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(154, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 13)
        Me.Label58.TabIndex = 60
        Me.Label58.Text = "Normal"
        Me.txtZeroPT100AD_C9_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C9_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C9_Linha.Name = "txtZeroPT100AD_C9_Linha"
        Me.txtZeroPT100AD_C9_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C9_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C9_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C9.AcceptsReturn = True
        Me.txtZeroPT100AD_C9.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C9.Name = "txtZeroPT100AD_C9"
        Me.txtZeroPT100AD_C9.ReadOnly = True
        Me.txtZeroPT100AD_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C9.TabIndex = 45
        Me.cmdZeroPT100_C9.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C9.Name = "cmdZeroPT100_C9"
        Me.cmdZeroPT100_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C9.TabIndex = 44
        Me.cmdZeroPT100_C9.Text = "Zero"
        Me.cmdZeroPT100_C9.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C4.Controls.Add(Me.Label51)
        Me.gbZeroPT100_C4.Controls.Add(Me.Label52)
        Me.gbZeroPT100_C4.Controls.Add(Me.txtZeroPT100AD_C4_Linha)
        Me.gbZeroPT100_C4.Controls.Add(Me.txtZeroPT100AD_C4)
        Me.gbZeroPT100_C4.Controls.Add(Me.cmdZeroPT100_C4)
        Me.gbZeroPT100_C4.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C4.Location = New System.Drawing.Point(6, 228)
        Me.gbZeroPT100_C4.Name = "gbZeroPT100_C4"
        Me.gbZeroPT100_C4.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C4.TabIndex = 88
        Me.gbZeroPT100_C4.TabStop = False
        Me.gbZeroPT100_C4.Text = " Escala PT-100 C4"
        Me.gbZeroPT100_C4.Visible = False
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(154, 46)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(33, 13)
        Me.Label51.TabIndex = 61
        Me.Label51.Text = "Linha"
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(154, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(40, 13)
        Me.Label52.TabIndex = 60
        Me.Label52.Text = "Normal"
        Me.txtZeroPT100AD_C4_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C4_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C4_Linha.Name = "txtZeroPT100AD_C4_Linha"
        Me.txtZeroPT100AD_C4_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C4_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C4_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C4.AcceptsReturn = True
        Me.txtZeroPT100AD_C4.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C4.Name = "txtZeroPT100AD_C4"
        Me.txtZeroPT100AD_C4.ReadOnly = True
        Me.txtZeroPT100AD_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C4.TabIndex = 45
        Me.cmdZeroPT100_C4.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C4.Name = "cmdZeroPT100_C4"
        Me.cmdZeroPT100_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C4.TabIndex = 44
        Me.cmdZeroPT100_C4.Text = "Zero"
        Me.cmdZeroPT100_C4.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C8.Controls.Add(Me.Label59)
        Me.gbZeroPT100_C8.Controls.Add(Me.Label60)
        Me.gbZeroPT100_C8.Controls.Add(Me.txtZeroPT100AD_C8_Linha)
        Me.gbZeroPT100_C8.Controls.Add(Me.txtZeroPT100AD_C8)
        Me.gbZeroPT100_C8.Controls.Add(Me.cmdZeroPT100_C8)
        Me.gbZeroPT100_C8.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C8.Location = New System.Drawing.Point(206, 154)
        Me.gbZeroPT100_C8.Name = "gbZeroPT100_C8"
        Me.gbZeroPT100_C8.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C8.TabIndex = 92
        Me.gbZeroPT100_C8.TabStop = False
        Me.gbZeroPT100_C8.Text = " Escala PT-100 C8"
        Me.gbZeroPT100_C8.Visible = False
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(154, 44)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(33, 13)
        Me.Label59.TabIndex = 61
        Me.Label59.Text = "Linha"
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(154, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(40, 13)
        Me.Label60.TabIndex = 60
        Me.Label60.Text = "Normal"
        Me.txtZeroPT100AD_C8_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C8_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C8_Linha.Name = "txtZeroPT100AD_C8_Linha"
        Me.txtZeroPT100AD_C8_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C8_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C8_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C8.AcceptsReturn = True
        Me.txtZeroPT100AD_C8.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C8.Name = "txtZeroPT100AD_C8"
        Me.txtZeroPT100AD_C8.ReadOnly = True
        Me.txtZeroPT100AD_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C8.TabIndex = 45
        Me.cmdZeroPT100_C8.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C8.Name = "cmdZeroPT100_C8"
        Me.cmdZeroPT100_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C8.TabIndex = 44
        Me.cmdZeroPT100_C8.Text = "Zero"
        Me.cmdZeroPT100_C8.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C3.Controls.Add(Me.Label49)
        Me.gbZeroPT100_C3.Controls.Add(Me.Label50)
        Me.gbZeroPT100_C3.Controls.Add(Me.txtZeroPT100AD_C3_Linha)
        Me.gbZeroPT100_C3.Controls.Add(Me.txtZeroPT100AD_C3)
        Me.gbZeroPT100_C3.Controls.Add(Me.cmdZeroPT100_C3)
        Me.gbZeroPT100_C3.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C3.Location = New System.Drawing.Point(6, 154)
        Me.gbZeroPT100_C3.Name = "gbZeroPT100_C3"
        Me.gbZeroPT100_C3.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C3.TabIndex = 87
        Me.gbZeroPT100_C3.TabStop = False
        Me.gbZeroPT100_C3.Text = " Escala PT-100 C3"
        Me.gbZeroPT100_C3.Visible = False
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(154, 44)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 13)
        Me.Label49.TabIndex = 61
        Me.Label49.Text = "Linha"
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(154, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 13)
        Me.Label50.TabIndex = 60
        Me.Label50.Text = "Normal"
        Me.txtZeroPT100AD_C3_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C3_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C3_Linha.Name = "txtZeroPT100AD_C3_Linha"
        Me.txtZeroPT100AD_C3_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C3_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C3_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C3.AcceptsReturn = True
        Me.txtZeroPT100AD_C3.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C3.Name = "txtZeroPT100AD_C3"
        Me.txtZeroPT100AD_C3.ReadOnly = True
        Me.txtZeroPT100AD_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C3.TabIndex = 45
        Me.cmdZeroPT100_C3.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C3.Name = "cmdZeroPT100_C3"
        Me.cmdZeroPT100_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C3.TabIndex = 44
        Me.cmdZeroPT100_C3.Text = "Zero"
        Me.cmdZeroPT100_C3.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C7.Controls.Add(Me.Label61)
        Me.gbZeroPT100_C7.Controls.Add(Me.Label62)
        Me.gbZeroPT100_C7.Controls.Add(Me.txtZeroPT100AD_C7_Linha)
        Me.gbZeroPT100_C7.Controls.Add(Me.txtZeroPT100AD_C7)
        Me.gbZeroPT100_C7.Controls.Add(Me.cmdZeroPT100_C7)
        Me.gbZeroPT100_C7.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C7.Location = New System.Drawing.Point(206, 80)
        Me.gbZeroPT100_C7.Name = "gbZeroPT100_C7"
        Me.gbZeroPT100_C7.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C7.TabIndex = 91
        Me.gbZeroPT100_C7.TabStop = False
        Me.gbZeroPT100_C7.Text = " Escala PT-100 C7"
        Me.gbZeroPT100_C7.Visible = False
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(154, 46)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 13)
        Me.Label61.TabIndex = 61
        Me.Label61.Text = "Linha"
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(154, 22)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(40, 13)
        Me.Label62.TabIndex = 60
        Me.Label62.Text = "Normal"
        Me.txtZeroPT100AD_C7_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C7_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C7_Linha.Name = "txtZeroPT100AD_C7_Linha"
        Me.txtZeroPT100AD_C7_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C7_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C7_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C7.AcceptsReturn = True
        Me.txtZeroPT100AD_C7.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C7.Name = "txtZeroPT100AD_C7"
        Me.txtZeroPT100AD_C7.ReadOnly = True
        Me.txtZeroPT100AD_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C7.TabIndex = 45
        Me.cmdZeroPT100_C7.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C7.Name = "cmdZeroPT100_C7"
        Me.cmdZeroPT100_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C7.TabIndex = 44
        Me.cmdZeroPT100_C7.Text = "Zero"
        Me.cmdZeroPT100_C7.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C2.Controls.Add(Me.Label40)
        Me.gbZeroPT100_C2.Controls.Add(Me.Label48)
        Me.gbZeroPT100_C2.Controls.Add(Me.txtZeroPT100AD_C2_Linha)
        Me.gbZeroPT100_C2.Controls.Add(Me.txtZeroPT100AD_C2)
        Me.gbZeroPT100_C2.Controls.Add(Me.cmdZeroPT100_C2)
        Me.gbZeroPT100_C2.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C2.Location = New System.Drawing.Point(6, 80)
        Me.gbZeroPT100_C2.Name = "gbZeroPT100_C2"
        Me.gbZeroPT100_C2.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C2.TabIndex = 86
        Me.gbZeroPT100_C2.TabStop = False
        Me.gbZeroPT100_C2.Text = " Escala PT-100 C2"
        Me.gbZeroPT100_C2.Visible = False
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(154, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 13)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Linha"
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(154, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 13)
        Me.Label48.TabIndex = 60
        Me.Label48.Text = "Normal"
        Me.txtZeroPT100AD_C2_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C2_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C2_Linha.Name = "txtZeroPT100AD_C2_Linha"
        Me.txtZeroPT100AD_C2_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C2_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C2_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C2.AcceptsReturn = True
        Me.txtZeroPT100AD_C2.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C2.Name = "txtZeroPT100AD_C2"
        Me.txtZeroPT100AD_C2.ReadOnly = True
        Me.txtZeroPT100AD_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C2.TabIndex = 45
        Me.cmdZeroPT100_C2.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C2.Name = "cmdZeroPT100_C2"
        Me.cmdZeroPT100_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C2.TabIndex = 44
        Me.cmdZeroPT100_C2.Text = "Zero"
        Me.cmdZeroPT100_C2.UseVisualStyleBackColor = True
        Me.gbZeroPT100_C6.Controls.Add(Me.Label63)
        Me.gbZeroPT100_C6.Controls.Add(Me.Label64)
        Me.gbZeroPT100_C6.Controls.Add(Me.txtZeroPT100AD_C6_Linha)
        Me.gbZeroPT100_C6.Controls.Add(Me.txtZeroPT100AD_C6)
        Me.gbZeroPT100_C6.Controls.Add(Me.cmdZeroPT100_C6)
        Me.gbZeroPT100_C6.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C6.Location = New System.Drawing.Point(206, 6)
        Me.gbZeroPT100_C6.Name = "gbZeroPT100_C6"
        Me.gbZeroPT100_C6.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C6.TabIndex = 90
        Me.gbZeroPT100_C6.TabStop = False
        Me.gbZeroPT100_C6.Text = " Escala PT-100 C6"
        Me.gbZeroPT100_C6.Visible = False
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(154, 46)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 13)
        Me.Label63.TabIndex = 61
        Me.Label63.Text = "Linha"
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(154, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(40, 13)
        Me.Label64.TabIndex = 60
        Me.Label64.Text = "Normal"
        Me.txtZeroPT100AD_C6_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C6_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C6_Linha.Name = "txtZeroPT100AD_C6_Linha"
        Me.txtZeroPT100AD_C6_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C6_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C6_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C6.AcceptsReturn = True
        Me.txtZeroPT100AD_C6.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C6.Name = "txtZeroPT100AD_C6"
        Me.txtZeroPT100AD_C6.ReadOnly = True
        Me.txtZeroPT100AD_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C6.TabIndex = 45
        Me.cmdZeroPT100_C6.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C6.Name = "cmdZeroPT100_C6"
        Me.cmdZeroPT100_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C6.TabIndex = 44
        Me.cmdZeroPT100_C6.Text = "Zero"
        Me.cmdZeroPT100_C6.UseVisualStyleBackColor = True
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C16)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C15)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C14)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C13)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C12)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C11)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C10)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C9)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C8)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C7)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C6)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C5)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C4)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C3)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C2)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C1)
        Me.tabCorrentePT100.Location = New System.Drawing.Point(4, 22)
        Me.tabCorrentePT100.Name = "tabCorrentePT100"
        Me.tabCorrentePT100.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCorrentePT100.Size = New System.Drawing.Size(808, 429)
        Me.tabCorrentePT100.TabIndex = 1
        Me.tabCorrentePT100.Text = "Corrente"
        Me.tabCorrentePT100.UseVisualStyleBackColor = True
        Me.gbCurrPT100_C16.Controls.Add(Me.Label89)
        Me.gbCurrPT100_C16.Controls.Add(Me.cmdCorrentePT100_C16)
        Me.gbCurrPT100_C16.Controls.Add(Me.txtCorrPT100_800_C16)
        Me.gbCurrPT100_C16.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C16.Location = New System.Drawing.Point(469, 62)
        Me.gbCurrPT100_C16.Name = "gbCurrPT100_C16"
        Me.gbCurrPT100_C16.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C16.TabIndex = 98
        Me.gbCurrPT100_C16.TabStop = False
        Me.gbCurrPT100_C16.Text = "Corrente PT-100 para 800 graus C16"
        Me.gbCurrPT100_C16.Visible = False
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(169, 23)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(20, 13)
        Me.Label89.TabIndex = 55
        Me.Label89.Text = "uA"
        Me.cmdCorrentePT100_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C16.Name = "cmdCorrentePT100_C16"
        Me.cmdCorrentePT100_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C16.TabIndex = 54
        Me.cmdCorrentePT100_C16.Text = "Enviar"
        Me.cmdCorrentePT100_C16.UseVisualStyleBackColor = True
        Me.txtCorrPT100_800_C16.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C16.Name = "txtCorrPT100_800_C16"
        Me.txtCorrPT100_800_C16.ReadOnly = True
        Me.txtCorrPT100_800_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C16.TabIndex = 38
        Me.gbCurrPT100_C15.Controls.Add(Me.Label88)
        Me.gbCurrPT100_C15.Controls.Add(Me.cmdCorrentePT100_C15)
        Me.gbCurrPT100_C15.Controls.Add(Me.txtCorrPT100_800_C15)
        Me.gbCurrPT100_C15.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C15.Location = New System.Drawing.Point(469, 6)
        Me.gbCurrPT100_C15.Name = "gbCurrPT100_C15"
        Me.gbCurrPT100_C15.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C15.TabIndex = 97
        Me.gbCurrPT100_C15.TabStop = False
        Me.gbCurrPT100_C15.Text = "Corrente PT-100 para 800 graus C15"
        Me.gbCurrPT100_C15.Visible = False
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(169, 23)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(20, 13)
        Me.Label88.TabIndex = 55
        Me.Label88.Text = "uA"
        Me.cmdCorrentePT100_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C15.Name = "cmdCorrentePT100_C15"
        Me.cmdCorrentePT100_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C15.TabIndex = 54
        Me.cmdCorrentePT100_C15.Text = "Enviar"
        Me.cmdCorrentePT100_C15.UseVisualStyleBackColor = True
        Me.txtCorrPT100_800_C15.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C15.Name = "txtCorrPT100_800_C15"
        Me.txtCorrPT100_800_C15.ReadOnly = True
        Me.txtCorrPT100_800_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C15.TabIndex = 38
        Me.gbCurrPT100_C14.Controls.Add(Me.Label87)
        Me.gbCurrPT100_C14.Controls.Add(Me.cmdCorrentePT100_C14)
        Me.gbCurrPT100_C14.Controls.Add(Me.txtCorrPT100_800_C14)
        Me.gbCurrPT100_C14.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C14.Location = New System.Drawing.Point(236, 342)
        Me.gbCurrPT100_C14.Name = "gbCurrPT100_C14"
        Me.gbCurrPT100_C14.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C14.TabIndex = 96
        Me.gbCurrPT100_C14.TabStop = False
        Me.gbCurrPT100_C14.Text = "Corrente PT-100 para 800 graus C14"
        Me.gbCurrPT100_C14.Visible = False
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(169, 23)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(20, 13)
        Me.Label87.TabIndex = 55
        Me.Label87.Text = "uA"
        Me.cmdCorrentePT100_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C14.Name = "cmdCorrentePT100_C14"
        Me.cmdCorrentePT100_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C14.TabIndex = 54
        Me.cmdCorrentePT100_C14.Text = "Enviar"
        Me.cmdCorrentePT100_C14.UseVisualStyleBackColor = True
        Me.txtCorrPT100_800_C14.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C14.Name = "txtCorrPT100_800_C14"
        Me.txtCorrPT100_800_C14.ReadOnly = True
        Me.txtCorrPT100_800_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C14.TabIndex = 38
        Me.gbCurrPT100_C13.Controls.Add(Me.Label86)
        Me.gbCurrPT100_C13.Controls.Add(Me.cmdCorrentePT100_C13)
        Me.gbCurrPT100_C13.Controls.Add(Me.txtCorrPT100_800_C13)
        Me.gbCurrPT100_C13.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C13.Location = New System.Drawing.Point(236, 286)
        Me.gbCurrPT100_C13.Name = "gbCurrPT100_C13"
        Me.gbCurrPT100_C13.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C13.TabIndex = 95
        Me.gbCurrPT100_C13.TabStop = False
        Me.gbCurrPT100_C13.Text = "Corrente PT-100 para 800 graus C13"
        Me.gbCurrPT100_C13.Visible = False
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(169, 23)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(20, 13)
        Me.Label86.TabIndex = 55
        Me.Label86.Text = "uA"
        Me.cmdCorrentePT100_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C13.Name = "cmdCorrentePT100_C13"
        Me.cmdCorrentePT100_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C13.TabIndex = 54
        Me.cmdCorrentePT100_C13.Text = "Enviar"
        Me.cmdCorrentePT100_C13.UseVisualStyleBackColor = True
        Me.txtCorrPT100_800_C13.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C13.Name = "txtCorrPT100_800_C13"
        Me.txtCorrPT100_800_C13.ReadOnly = True
        Me.txtCorrPT100_800_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C13.TabIndex = 38
        Me.gbCurrPT100_C12.Controls.Add(Me.Label85)
        Me.gbCurrPT100_C12.Controls.Add(Me.cmdCorrentePT100_C12)
        Me.gbCurrPT100_C12.Controls.Add(Me.txtCorrPT100_800_C12)
        Me.gbCurrPT100_C12.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C12.Location = New System.Drawing.Point(236, 230)
        Me.gbCurrPT100_C12.Name = "gbCurrPT100_C12"
        Me.gbCurrPT100_C12.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C12.TabIndex = 94
        Me.gbCurrPT100_C12.TabStop = False
        Me.gbCurrPT100_C12.Text = "Corrente PT-100 para 800 graus C12"
        Me.gbCurrPT100_C12.Visible = False
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(169, 23)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(20, 13)
        Me.Label85.TabIndex = 55
        Me.Label85.Text = "uA"
        Me.cmdCorrentePT100_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C12.Name = "cmdCorrentePT100_C12"
        Me.cmdCorrentePT100_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C12.TabIndex = 54
        Me.cmdCorrentePT100_C12.Text = "Enviar"
        Me.cmdCorrentePT100_C12.UseVisualStyleBackColor = True
        Me.txtCorrPT100_800_C12.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C12.Name = "txtCorrPT100_800_C12"
        Me.txtCorrPT100_800_C12.ReadOnly = True
        Me.txtCorrPT100_800_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C12.TabIndex = 38
        Me.gbCurrPT100_C11.Controls.Add(Me.Label84)
        Me.gbCurrPT100_C11.Controls.Add(Me.cmdCorrentePT100_C11)
        Me.gbCurrPT100_C11.Controls.Add(Me.txtCorrPT100_800_C11)
        Me.gbCurrPT100_C11.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C11.Location = New System.Drawing.Point(236, 174)
        Me.gbCurrPT100_C11.Name = "gbCurrPT100_C11"
        Me.gbCurrPT100_C11.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C11.TabIndex = 93
        Me.gbCurrPT100_C11.TabStop = False
        Me.gbCurrPT100_C11.Text = "Corrente PT-100 para 800 graus C11"
        Me.gbCurrPT100_C11.Visible = False
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(169, 23)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(20, 13)
        Me.Label84.TabIndex = 55
        Me.Label84.Text = "uA"
        Me.cmdCorrentePT100_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C11.Name = "cmdCorrentePT100_C11"
        Me.cmdCorrentePT100_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C11.TabIndex = 54
        Me.cmdCorrentePT100_C11.Text = "Enviar"
        Me.cmdCorrentePT100_C11.UseVisualStyleBackColor = True

    End Sub
End Class
