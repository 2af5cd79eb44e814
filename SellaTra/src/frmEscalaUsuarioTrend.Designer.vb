<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEscalaUsuarioTrend
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEscUsVMaxY = New System.Windows.Forms.Label
        Me.lblEscUsVMinY = New System.Windows.Forms.Label
        Me.ndVMaxX = New System.Windows.Forms.NumericUpDown
        Me.ndVMinX = New System.Windows.Forms.NumericUpDown
        Me.ndNDivX = New System.Windows.Forms.NumericUpDown
        Me.lblEscUsNunDivY = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.chkGridX = New System.Windows.Forms.CheckBox
        Me.chkGridY = New System.Windows.Forms.CheckBox
        Me.gboxSetting = New System.Windows.Forms.GroupBox
        Me.gbChangeColor = New System.Windows.Forms.GroupBox
        Me.picColor = New System.Windows.Forms.PictureBox
        Me.cmdCor = New System.Windows.Forms.Button
        Me.gbPlotSequencia = New System.Windows.Forms.GroupBox
        Me.lblPlotSeqTPontos = New System.Windows.Forms.Label
        Me.txtTotalPontos = New System.Windows.Forms.TextBox
        Me.lblPlotSeqPFinal = New System.Windows.Forms.Label
        Me.cmdPlotSequencia = New System.Windows.Forms.Button
        Me.txtPontoFinal = New System.Windows.Forms.TextBox
        Me.lblPlotSeqPInic = New System.Windows.Forms.Label
        Me.txtStartTrend = New System.Windows.Forms.TextBox
        Me.gdbEsUsuario = New System.Windows.Forms.GroupBox
        Me.optEscUser = New System.Windows.Forms.RadioButton
        Me.optEscAuto = New System.Windows.Forms.RadioButton
        Me.chkMostrarValor = New System.Windows.Forms.CheckBox
        Me.chkMarcadores = New System.Windows.Forms.CheckBox
        Me.lblTipGrafico = New System.Windows.Forms.Label
        Me.cmbEscolherGrafico = New System.Windows.Forms.ComboBox
        Me.txtQtdPontos = New System.Windows.Forms.TextBox
        Me.lblQtePontos = New System.Windows.Forms.Label
        Me.txtVarredura = New System.Windows.Forms.TextBox
        Me.lblSetting = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.ndVMaxX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndVMinX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndNDivX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxSetting.SuspendLayout()
        Me.gbChangeColor.SuspendLayout()
        CType(Me.picColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPlotSequencia.SuspendLayout()
        Me.gdbEsUsuario.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEscUsVMaxY
        '
        Me.lblEscUsVMaxY.AutoSize = True
        Me.lblEscUsVMaxY.Location = New System.Drawing.Point(23, 25)
        Me.lblEscUsVMaxY.Name = "lblEscUsVMaxY"
        Me.lblEscUsVMaxY.Size = New System.Drawing.Size(101, 13)
        Me.lblEscUsVMaxY.TabIndex = 0
        Me.lblEscUsVMaxY.Text = "Valor máximo eixo Y"
        '
        'lblEscUsVMinY
        '
        Me.lblEscUsVMinY.AutoSize = True
        Me.lblEscUsVMinY.Location = New System.Drawing.Point(24, 51)
        Me.lblEscUsVMinY.Name = "lblEscUsVMinY"
        Me.lblEscUsVMinY.Size = New System.Drawing.Size(100, 13)
        Me.lblEscUsVMinY.TabIndex = 1
        Me.lblEscUsVMinY.Text = "Valor mínimo eixo Y"
        '
        'ndVMaxX
        '
        Me.ndVMaxX.DecimalPlaces = 2
        Me.ndVMaxX.Location = New System.Drawing.Point(142, 23)
        Me.ndVMaxX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ndVMaxX.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.ndVMaxX.Name = "ndVMaxX"
        Me.ndVMaxX.Size = New System.Drawing.Size(69, 20)
        Me.ndVMaxX.TabIndex = 2
        '
        'ndVMinX
        '
        Me.ndVMinX.DecimalPlaces = 2
        Me.ndVMinX.Location = New System.Drawing.Point(142, 49)
        Me.ndVMinX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ndVMinX.Minimum = New Decimal(New Integer() {33000, 0, 0, -2147483648})
        Me.ndVMinX.Name = "ndVMinX"
        Me.ndVMinX.Size = New System.Drawing.Size(69, 20)
        Me.ndVMinX.TabIndex = 3
        '
        'ndNDivX
        '
        Me.ndNDivX.Location = New System.Drawing.Point(142, 75)
        Me.ndNDivX.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.ndNDivX.Name = "ndNDivX"
        Me.ndNDivX.Size = New System.Drawing.Size(69, 20)
        Me.ndNDivX.TabIndex = 5
        '
        'lblEscUsNunDivY
        '
        Me.lblEscUsNunDivY.AutoSize = True
        Me.lblEscUsNunDivY.Location = New System.Drawing.Point(23, 77)
        Me.lblEscUsNunDivY.Name = "lblEscUsNunDivY"
        Me.lblEscUsNunDivY.Size = New System.Drawing.Size(117, 13)
        Me.lblEscUsNunDivY.TabIndex = 4
        Me.lblEscUsNunDivY.Text = "Número divisões eixo Y"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(232, 396)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkGridX
        '
        Me.chkGridX.AutoSize = True
        Me.chkGridX.Location = New System.Drawing.Point(228, 24)
        Me.chkGridX.Name = "chkGridX"
        Me.chkGridX.Size = New System.Drawing.Size(55, 17)
        Me.chkGridX.TabIndex = 7
        Me.chkGridX.Text = "Grid X"
        Me.chkGridX.UseVisualStyleBackColor = True
        '
        'chkGridY
        '
        Me.chkGridY.AutoSize = True
        Me.chkGridY.Location = New System.Drawing.Point(228, 47)
        Me.chkGridY.Name = "chkGridY"
        Me.chkGridY.Size = New System.Drawing.Size(55, 17)
        Me.chkGridY.TabIndex = 8
        Me.chkGridY.Text = "Grid Y"
        Me.chkGridY.UseVisualStyleBackColor = True
        '
        'gboxSetting
        '
        Me.gboxSetting.Controls.Add(Me.gbChangeColor)
        Me.gboxSetting.Controls.Add(Me.gbPlotSequencia)
        Me.gboxSetting.Controls.Add(Me.cmdOk)
        Me.gboxSetting.Controls.Add(Me.gdbEsUsuario)
        Me.gboxSetting.Controls.Add(Me.optEscUser)
        Me.gboxSetting.Controls.Add(Me.optEscAuto)
        Me.gboxSetting.Controls.Add(Me.chkMostrarValor)
        Me.gboxSetting.Controls.Add(Me.chkMarcadores)
        Me.gboxSetting.Controls.Add(Me.lblTipGrafico)
        Me.gboxSetting.Controls.Add(Me.cmbEscolherGrafico)
        Me.gboxSetting.Controls.Add(Me.txtQtdPontos)
        Me.gboxSetting.Controls.Add(Me.lblQtePontos)
        Me.gboxSetting.Location = New System.Drawing.Point(3, 2)
        Me.gboxSetting.Name = "gboxSetting"
        Me.gboxSetting.Size = New System.Drawing.Size(340, 434)
        Me.gboxSetting.TabIndex = 9
        Me.gboxSetting.TabStop = False
        Me.gboxSetting.Text = "Ajuste"
        '
        'gbChangeColor
        '
        Me.gbChangeColor.Controls.Add(Me.picColor)
        Me.gbChangeColor.Controls.Add(Me.cmdCor)
        Me.gbChangeColor.Location = New System.Drawing.Point(160, 43)
        Me.gbChangeColor.Name = "gbChangeColor"
        Me.gbChangeColor.Size = New System.Drawing.Size(162, 95)
        Me.gbChangeColor.TabIndex = 24
        Me.gbChangeColor.TabStop = False
        Me.gbChangeColor.Text = "Mudar cor de fundo"
        '
        'picColor
        '
        Me.picColor.BackColor = System.Drawing.SystemColors.WindowText
        Me.picColor.Location = New System.Drawing.Point(92, 26)
        Me.picColor.Name = "picColor"
        Me.picColor.Size = New System.Drawing.Size(49, 43)
        Me.picColor.TabIndex = 2
        Me.picColor.TabStop = False
        '
        'cmdCor
        '
        Me.cmdCor.Location = New System.Drawing.Point(6, 37)
        Me.cmdCor.Name = "cmdCor"
        Me.cmdCor.Size = New System.Drawing.Size(58, 21)
        Me.cmdCor.TabIndex = 0
        Me.cmdCor.Text = "Cor"
        Me.cmdCor.UseVisualStyleBackColor = True
        '
        'gbPlotSequencia
        '
        Me.gbPlotSequencia.Controls.Add(Me.lblPlotSeqTPontos)
        Me.gbPlotSequencia.Controls.Add(Me.txtTotalPontos)
        Me.gbPlotSequencia.Controls.Add(Me.lblPlotSeqPFinal)
        Me.gbPlotSequencia.Controls.Add(Me.cmdPlotSequencia)
        Me.gbPlotSequencia.Controls.Add(Me.txtPontoFinal)
        Me.gbPlotSequencia.Controls.Add(Me.lblPlotSeqPInic)
        Me.gbPlotSequencia.Controls.Add(Me.txtStartTrend)
        Me.gbPlotSequencia.Location = New System.Drawing.Point(39, 290)
        Me.gbPlotSequencia.Name = "gbPlotSequencia"
        Me.gbPlotSequencia.Size = New System.Drawing.Size(171, 131)
        Me.gbPlotSequencia.TabIndex = 23
        Me.gbPlotSequencia.TabStop = False
        Me.gbPlotSequencia.Text = "Plot Seqüência"
        '
        'lblPlotSeqTPontos
        '
        Me.lblPlotSeqTPontos.AutoSize = True
        Me.lblPlotSeqTPontos.Location = New System.Drawing.Point(21, 26)
        Me.lblPlotSeqTPontos.Name = "lblPlotSeqTPontos"
        Me.lblPlotSeqTPontos.Size = New System.Drawing.Size(67, 13)
        Me.lblPlotSeqTPontos.TabIndex = 19
        Me.lblPlotSeqTPontos.Text = "Total Pontos"
        '
        'txtTotalPontos
        '
        Me.txtTotalPontos.Location = New System.Drawing.Point(94, 23)
        Me.txtTotalPontos.Name = "txtTotalPontos"
        Me.txtTotalPontos.ReadOnly = True
        Me.txtTotalPontos.Size = New System.Drawing.Size(57, 20)
        Me.txtTotalPontos.TabIndex = 15
        '
        'lblPlotSeqPFinal
        '
        Me.lblPlotSeqPFinal.AutoSize = True
        Me.lblPlotSeqPFinal.Location = New System.Drawing.Point(21, 78)
        Me.lblPlotSeqPFinal.Name = "lblPlotSeqPFinal"
        Me.lblPlotSeqPFinal.Size = New System.Drawing.Size(63, 13)
        Me.lblPlotSeqPFinal.TabIndex = 21
        Me.lblPlotSeqPFinal.Text = "Ponto Final:"
        '
        'cmdPlotSequencia
        '
        Me.cmdPlotSequencia.Location = New System.Drawing.Point(94, 101)
        Me.cmdPlotSequencia.Name = "cmdPlotSequencia"
        Me.cmdPlotSequencia.Size = New System.Drawing.Size(52, 20)
        Me.cmdPlotSequencia.TabIndex = 14
        Me.cmdPlotSequencia.Text = "Plot"
        Me.cmdPlotSequencia.UseVisualStyleBackColor = True
        '
        'txtPontoFinal
        '
        Me.txtPontoFinal.AcceptsReturn = True
        Me.txtPontoFinal.Location = New System.Drawing.Point(94, 75)
        Me.txtPontoFinal.Name = "txtPontoFinal"
        Me.txtPontoFinal.Size = New System.Drawing.Size(57, 20)
        Me.txtPontoFinal.TabIndex = 16
        '
        'lblPlotSeqPInic
        '
        Me.lblPlotSeqPInic.AutoSize = True
        Me.lblPlotSeqPInic.Location = New System.Drawing.Point(21, 52)
        Me.lblPlotSeqPInic.Name = "lblPlotSeqPInic"
        Me.lblPlotSeqPInic.Size = New System.Drawing.Size(68, 13)
        Me.lblPlotSeqPInic.TabIndex = 20
        Me.lblPlotSeqPInic.Text = "Ponto Inicial:"
        '
        'txtStartTrend
        '
        Me.txtStartTrend.AcceptsReturn = True
        Me.txtStartTrend.Location = New System.Drawing.Point(94, 49)
        Me.txtStartTrend.Name = "txtStartTrend"
        Me.txtStartTrend.Size = New System.Drawing.Size(57, 20)
        Me.txtStartTrend.TabIndex = 18
        '
        'gdbEsUsuario
        '
        Me.gdbEsUsuario.Controls.Add(Me.lblEscUsVMaxY)
        Me.gdbEsUsuario.Controls.Add(Me.chkGridY)
        Me.gdbEsUsuario.Controls.Add(Me.lblEscUsNunDivY)
        Me.gdbEsUsuario.Controls.Add(Me.ndVMinX)
        Me.gdbEsUsuario.Controls.Add(Me.ndVMaxX)
        Me.gdbEsUsuario.Controls.Add(Me.chkGridX)
        Me.gdbEsUsuario.Controls.Add(Me.ndNDivX)
        Me.gdbEsUsuario.Controls.Add(Me.lblEscUsVMinY)
        Me.gdbEsUsuario.Location = New System.Drawing.Point(39, 159)
        Me.gdbEsUsuario.Name = "gdbEsUsuario"
        Me.gdbEsUsuario.Size = New System.Drawing.Size(286, 111)
        Me.gdbEsUsuario.TabIndex = 22
        Me.gdbEsUsuario.TabStop = False
        Me.gdbEsUsuario.Text = "Escala Usuário"
        '
        'optEscUser
        '
        Me.optEscUser.AutoSize = True
        Me.optEscUser.Location = New System.Drawing.Point(14, 136)
        Me.optEscUser.Name = "optEscUser"
        Me.optEscUser.Size = New System.Drawing.Size(96, 17)
        Me.optEscUser.TabIndex = 11
        Me.optEscUser.TabStop = True
        Me.optEscUser.Text = "Escala Usuário"
        Me.optEscUser.UseVisualStyleBackColor = True
        '
        'optEscAuto
        '
        Me.optEscAuto.AutoSize = True
        Me.optEscAuto.Location = New System.Drawing.Point(14, 104)
        Me.optEscAuto.Name = "optEscAuto"
        Me.optEscAuto.Size = New System.Drawing.Size(113, 17)
        Me.optEscAuto.TabIndex = 10
        Me.optEscAuto.TabStop = True
        Me.optEscAuto.Text = "Escala Automática"
        Me.optEscAuto.UseVisualStyleBackColor = True
        '
        'chkMostrarValor
        '
        Me.chkMostrarValor.AutoSize = True
        Me.chkMostrarValor.Location = New System.Drawing.Point(273, 19)
        Me.chkMostrarValor.Name = "chkMostrarValor"
        Me.chkMostrarValor.Size = New System.Drawing.Size(50, 17)
        Me.chkMostrarValor.TabIndex = 9
        Me.chkMostrarValor.Text = "Valor"
        Me.chkMostrarValor.UseVisualStyleBackColor = True
        '
        'chkMarcadores
        '
        Me.chkMarcadores.AutoSize = True
        Me.chkMarcadores.Location = New System.Drawing.Point(190, 19)
        Me.chkMarcadores.Name = "chkMarcadores"
        Me.chkMarcadores.Size = New System.Drawing.Size(71, 17)
        Me.chkMarcadores.TabIndex = 8
        Me.chkMarcadores.Text = "Marcador"
        Me.chkMarcadores.UseVisualStyleBackColor = True
        '
        'lblTipGrafico
        '
        Me.lblTipGrafico.AutoSize = True
        Me.lblTipGrafico.Location = New System.Drawing.Point(11, 69)
        Me.lblTipGrafico.Name = "lblTipGrafico"
        Me.lblTipGrafico.Size = New System.Drawing.Size(28, 13)
        Me.lblTipGrafico.TabIndex = 7
        Me.lblTipGrafico.Text = "Tipo"
        '
        'cmbEscolherGrafico
        '
        Me.cmbEscolherGrafico.FormattingEnabled = True
        Me.cmbEscolherGrafico.Location = New System.Drawing.Point(49, 66)
        Me.cmbEscolherGrafico.Name = "cmbEscolherGrafico"
        Me.cmbEscolherGrafico.Size = New System.Drawing.Size(105, 21)
        Me.cmbEscolherGrafico.TabIndex = 6
        '
        'txtQtdPontos
        '
        Me.txtQtdPontos.AcceptsReturn = True
        Me.txtQtdPontos.Location = New System.Drawing.Point(92, 16)
        Me.txtQtdPontos.Name = "txtQtdPontos"
        Me.txtQtdPontos.Size = New System.Drawing.Size(62, 20)
        Me.txtQtdPontos.TabIndex = 1
        '
        'lblQtePontos
        '
        Me.lblQtePontos.AutoSize = True
        Me.lblQtePontos.Location = New System.Drawing.Point(11, 19)
        Me.lblQtePontos.Name = "lblQtePontos"
        Me.lblQtePontos.Size = New System.Drawing.Size(60, 13)
        Me.lblQtePontos.TabIndex = 5
        Me.lblQtePontos.Text = "Qtd Pontos"
        '
        'txtVarredura
        '
        Me.txtVarredura.AcceptsReturn = True
        Me.txtVarredura.Location = New System.Drawing.Point(430, 22)
        Me.txtVarredura.Name = "txtVarredura"
        Me.txtVarredura.Size = New System.Drawing.Size(62, 20)
        Me.txtVarredura.TabIndex = 0
        Me.txtVarredura.Visible = False
        '
        'lblSetting
        '
        Me.lblSetting.AutoSize = True
        Me.lblSetting.Location = New System.Drawing.Point(349, 25)
        Me.lblSetting.Name = "lblSetting"
        Me.lblSetting.Size = New System.Drawing.Size(53, 13)
        Me.lblSetting.TabIndex = 4
        Me.lblSetting.Text = "Varredura"
        Me.lblSetting.Visible = False
        '
        'frmEscalaUsuarioTrend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 444)
        Me.Controls.Add(Me.gboxSetting)
        Me.Controls.Add(Me.lblSetting)
        Me.Controls.Add(Me.txtVarredura)
        Me.Name = "frmEscalaUsuarioTrend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajuste escalas do usuário - TREND"
        CType(Me.ndVMaxX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndVMinX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndNDivX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxSetting.ResumeLayout(False)
        Me.gboxSetting.PerformLayout()
        Me.gbChangeColor.ResumeLayout(False)
        CType(Me.picColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPlotSequencia.ResumeLayout(False)
        Me.gbPlotSequencia.PerformLayout()
        Me.gdbEsUsuario.ResumeLayout(False)
        Me.gdbEsUsuario.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEscUsVMaxY As System.Windows.Forms.Label
    Friend WithEvents lblEscUsVMinY As System.Windows.Forms.Label
    Friend WithEvents ndVMaxX As System.Windows.Forms.NumericUpDown
    Friend WithEvents ndVMinX As System.Windows.Forms.NumericUpDown
    Friend WithEvents ndNDivX As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEscUsNunDivY As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents chkGridX As System.Windows.Forms.CheckBox
    Friend WithEvents chkGridY As System.Windows.Forms.CheckBox
    Friend WithEvents gboxSetting As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartTrend As System.Windows.Forms.TextBox
    Friend WithEvents txtPontoFinal As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPontos As System.Windows.Forms.TextBox
    Friend WithEvents cmdPlotSequencia As System.Windows.Forms.Button
    Friend WithEvents optEscUser As System.Windows.Forms.RadioButton
    Friend WithEvents optEscAuto As System.Windows.Forms.RadioButton
    Friend WithEvents chkMostrarValor As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarcadores As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipGrafico As System.Windows.Forms.Label
    Friend WithEvents cmbEscolherGrafico As System.Windows.Forms.ComboBox
    Friend WithEvents txtQtdPontos As System.Windows.Forms.TextBox
    Friend WithEvents txtVarredura As System.Windows.Forms.TextBox
    Friend WithEvents lblQtePontos As System.Windows.Forms.Label
    Friend WithEvents lblSetting As System.Windows.Forms.Label
    Friend WithEvents lblPlotSeqTPontos As System.Windows.Forms.Label
    Friend WithEvents lblPlotSeqPInic As System.Windows.Forms.Label
    Friend WithEvents lblPlotSeqPFinal As System.Windows.Forms.Label
    Friend WithEvents gbPlotSequencia As System.Windows.Forms.GroupBox
    Friend WithEvents gdbEsUsuario As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents gbChangeColor As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCor As System.Windows.Forms.Button
    Friend WithEvents picColor As System.Windows.Forms.PictureBox
End Class
