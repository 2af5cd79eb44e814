<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnline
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
        Me.cmdDwl = New System.Windows.Forms.Button
        Me.cmdUpl = New System.Windows.Forms.Button
        Me.cmdProcurar = New System.Windows.Forms.Button
        Me.cmdParar = New System.Windows.Forms.Button
        Me.cmdSair = New System.Windows.Forms.Button
        Me.gbPrmComm = New System.Windows.Forms.GroupBox
        Me.optEspecificar = New System.Windows.Forms.RadioButton
        Me.optPadrao = New System.Windows.Forms.RadioButton
        Me.gbIDs = New System.Windows.Forms.GroupBox
        Me.optChecarde = New System.Windows.Forms.RadioButton
        Me.optEndereco = New System.Windows.Forms.RadioButton
        Me.lbla = New System.Windows.Forms.Label
        Me.nUpDownEndID = New System.Windows.Forms.NumericUpDown
        Me.nUpDownStartID = New System.Windows.Forms.NumericUpDown
        Me.nUpDownEndereco = New System.Windows.Forms.NumericUpDown
        Me.gbSettPorta = New System.Windows.Forms.GroupBox
        Me.lblPortaE = New System.Windows.Forms.Label
        Me.lblPorta = New System.Windows.Forms.Label
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.cmbParity = New System.Windows.Forms.ComboBox
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox
        Me.cmbPort = New System.Windows.Forms.ComboBox
        Me.lblParity = New System.Windows.Forms.Label
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.lblPortNumber = New System.Windows.Forms.Label
        Me.dgViewScan = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TipoEquip = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fabricante = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FirmwareVersion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NumSerie = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Configuration = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataHora = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblInformation = New System.Windows.Forms.Label
        Me.cmdCommPrm = New System.Windows.Forms.Button
        Me.dgTotalEquip = New System.Windows.Forms.DataGridView
        Me.Equip = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.gbPrmComm.SuspendLayout()
        Me.gbIDs.SuspendLayout()
        CType(Me.nUpDownEndID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDownStartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDownEndereco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSettPorta.SuspendLayout()
        CType(Me.dgViewScan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgTotalEquip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDwl
        '
        Me.cmdDwl.Location = New System.Drawing.Point(471, 77)
        Me.cmdDwl.Name = "cmdDwl"
        Me.cmdDwl.Size = New System.Drawing.Size(95, 26)
        Me.cmdDwl.TabIndex = 0
        Me.cmdDwl.Text = "Download"
        Me.cmdDwl.UseVisualStyleBackColor = True
        '
        'cmdUpl
        '
        Me.cmdUpl.Location = New System.Drawing.Point(471, 113)
        Me.cmdUpl.Name = "cmdUpl"
        Me.cmdUpl.Size = New System.Drawing.Size(95, 26)
        Me.cmdUpl.TabIndex = 1
        Me.cmdUpl.Text = "Upload"
        Me.cmdUpl.UseVisualStyleBackColor = True
        '
        'cmdProcurar
        '
        Me.cmdProcurar.Location = New System.Drawing.Point(471, 5)
        Me.cmdProcurar.Name = "cmdProcurar"
        Me.cmdProcurar.Size = New System.Drawing.Size(95, 26)
        Me.cmdProcurar.TabIndex = 2
        Me.cmdProcurar.Text = "Procurar"
        Me.cmdProcurar.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Location = New System.Drawing.Point(471, 41)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(95, 26)
        Me.cmdParar.TabIndex = 3
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'cmdSair
        '
        Me.cmdSair.Location = New System.Drawing.Point(471, 185)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(95, 26)
        Me.cmdSair.TabIndex = 4
        Me.cmdSair.Text = "Sair"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'gbPrmComm
        '
        Me.gbPrmComm.Controls.Add(Me.optEspecificar)
        Me.gbPrmComm.Controls.Add(Me.optPadrao)
        Me.gbPrmComm.Location = New System.Drawing.Point(9, 108)
        Me.gbPrmComm.Name = "gbPrmComm"
        Me.gbPrmComm.Size = New System.Drawing.Size(96, 106)
        Me.gbPrmComm.TabIndex = 5
        Me.gbPrmComm.TabStop = False
        '
        'optEspecificar
        '
        Me.optEspecificar.AutoSize = True
        Me.optEspecificar.Location = New System.Drawing.Point(6, 43)
        Me.optEspecificar.Name = "optEspecificar"
        Me.optEspecificar.Size = New System.Drawing.Size(77, 17)
        Me.optEspecificar.TabIndex = 1
        Me.optEspecificar.TabStop = True
        Me.optEspecificar.Text = "Especificar"
        Me.optEspecificar.UseVisualStyleBackColor = True
        '
        'optPadrao
        '
        Me.optPadrao.AutoSize = True
        Me.optPadrao.Location = New System.Drawing.Point(6, 19)
        Me.optPadrao.Name = "optPadrao"
        Me.optPadrao.Size = New System.Drawing.Size(59, 17)
        Me.optPadrao.TabIndex = 0
        Me.optPadrao.TabStop = True
        Me.optPadrao.Text = "Padrão"
        Me.optPadrao.UseVisualStyleBackColor = True
        '
        'gbIDs
        '
        Me.gbIDs.Controls.Add(Me.optChecarde)
        Me.gbIDs.Controls.Add(Me.optEndereco)
        Me.gbIDs.Controls.Add(Me.lbla)
        Me.gbIDs.Controls.Add(Me.nUpDownEndID)
        Me.gbIDs.Controls.Add(Me.nUpDownStartID)
        Me.gbIDs.Controls.Add(Me.nUpDownEndereco)
        Me.gbIDs.Location = New System.Drawing.Point(213, 5)
        Me.gbIDs.Name = "gbIDs"
        Me.gbIDs.Size = New System.Drawing.Size(252, 97)
        Me.gbIDs.TabIndex = 6
        Me.gbIDs.TabStop = False
        '
        'optChecarde
        '
        Me.optChecarde.AutoSize = True
        Me.optChecarde.Location = New System.Drawing.Point(6, 45)
        Me.optChecarde.Name = "optChecarde"
        Me.optChecarde.Size = New System.Drawing.Size(74, 17)
        Me.optChecarde.TabIndex = 7
        Me.optChecarde.TabStop = True
        Me.optChecarde.Text = "Checar de"
        Me.optChecarde.UseVisualStyleBackColor = True
        '
        'optEndereco
        '
        Me.optEndereco.AutoSize = True
        Me.optEndereco.Location = New System.Drawing.Point(6, 19)
        Me.optEndereco.Name = "optEndereco"
        Me.optEndereco.Size = New System.Drawing.Size(71, 17)
        Me.optEndereco.TabIndex = 6
        Me.optEndereco.TabStop = True
        Me.optEndereco.Text = "Endereço"
        Me.optEndereco.UseVisualStyleBackColor = True
        '
        'lbla
        '
        Me.lbla.AutoSize = True
        Me.lbla.Location = New System.Drawing.Point(144, 47)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(13, 13)
        Me.lbla.TabIndex = 5
        Me.lbla.Text = "a"
        '
        'nUpDownEndID
        '
        Me.nUpDownEndID.Location = New System.Drawing.Point(163, 45)
        Me.nUpDownEndID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUpDownEndID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownEndID.Name = "nUpDownEndID"
        Me.nUpDownEndID.Size = New System.Drawing.Size(46, 20)
        Me.nUpDownEndID.TabIndex = 4
        Me.nUpDownEndID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUpDownStartID
        '
        Me.nUpDownStartID.Location = New System.Drawing.Point(95, 45)
        Me.nUpDownStartID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUpDownStartID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownStartID.Name = "nUpDownStartID"
        Me.nUpDownStartID.Size = New System.Drawing.Size(43, 20)
        Me.nUpDownStartID.TabIndex = 3
        Me.nUpDownStartID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUpDownEndereco
        '
        Me.nUpDownEndereco.Location = New System.Drawing.Point(95, 16)
        Me.nUpDownEndereco.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nUpDownEndereco.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownEndereco.Name = "nUpDownEndereco"
        Me.nUpDownEndereco.Size = New System.Drawing.Size(43, 20)
        Me.nUpDownEndereco.TabIndex = 2
        Me.nUpDownEndereco.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'gbSettPorta
        '
        Me.gbSettPorta.Controls.Add(Me.lblPortaE)
        Me.gbSettPorta.Controls.Add(Me.lblPorta)
        Me.gbSettPorta.Controls.Add(Me.lblIPAddress)
        Me.gbSettPorta.Controls.Add(Me.lblIP)
        Me.gbSettPorta.Controls.Add(Me.cmbParity)
        Me.gbSettPorta.Controls.Add(Me.cmbBaudRate)
        Me.gbSettPorta.Controls.Add(Me.cmbPort)
        Me.gbSettPorta.Controls.Add(Me.lblParity)
        Me.gbSettPorta.Controls.Add(Me.lblBaudRate)
        Me.gbSettPorta.Controls.Add(Me.lblPortNumber)
        Me.gbSettPorta.Location = New System.Drawing.Point(9, 5)
        Me.gbSettPorta.Name = "gbSettPorta"
        Me.gbSettPorta.Size = New System.Drawing.Size(198, 97)
        Me.gbSettPorta.TabIndex = 7
        Me.gbSettPorta.TabStop = False
        '
        'lblPortaE
        '
        Me.lblPortaE.Location = New System.Drawing.Point(53, 56)
        Me.lblPortaE.Name = "lblPortaE"
        Me.lblPortaE.Size = New System.Drawing.Size(83, 17)
        Me.lblPortaE.TabIndex = 18
        '
        'lblPorta
        '
        Me.lblPorta.AutoSize = True
        Me.lblPorta.Location = New System.Drawing.Point(12, 57)
        Me.lblPorta.Name = "lblPorta"
        Me.lblPorta.Size = New System.Drawing.Size(35, 13)
        Me.lblPorta.TabIndex = 17
        Me.lblPorta.Text = "Porta:"
        '
        'lblIPAddress
        '
        Me.lblIPAddress.Location = New System.Drawing.Point(53, 28)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(91, 13)
        Me.lblIPAddress.TabIndex = 16
        '
        'lblIP
        '
        Me.lblIP.AutoSize = True
        Me.lblIP.Location = New System.Drawing.Point(12, 28)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(20, 13)
        Me.lblIP.TabIndex = 15
        Me.lblIP.Text = "IP:"
        '
        'cmbParity
        '
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Location = New System.Drawing.Point(77, 67)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(75, 21)
        Me.cmbParity.TabIndex = 14
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Location = New System.Drawing.Point(77, 40)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(75, 21)
        Me.cmbBaudRate.TabIndex = 13
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(77, 13)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(75, 21)
        Me.cmbPort.TabIndex = 12
        '
        'lblParity
        '
        Me.lblParity.AutoSize = True
        Me.lblParity.Location = New System.Drawing.Point(6, 70)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(52, 13)
        Me.lblParity.TabIndex = 11
        Me.lblParity.Text = "Paridade:"
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(6, 43)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRate.TabIndex = 10
        Me.lblBaudRate.Text = "Baud Rate:"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.Location = New System.Drawing.Point(6, 16)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(35, 13)
        Me.lblPortNumber.TabIndex = 9
        Me.lblPortNumber.Text = "Porta:"
        '
        'dgViewScan
        '
        Me.dgViewScan.AllowUserToAddRows = False
        Me.dgViewScan.AllowUserToDeleteRows = False
        Me.dgViewScan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgViewScan.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.dgViewScan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewScan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.TipoEquip, Me.Fabricante, Me.FirmwareVersion, Me.NumSerie, Me.Configuration, Me.DataHora, Me.Status})
        Me.dgViewScan.Location = New System.Drawing.Point(5, 220)
        Me.dgViewScan.MultiSelect = False
        Me.dgViewScan.Name = "dgViewScan"
        Me.dgViewScan.ReadOnly = True
        Me.dgViewScan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgViewScan.Size = New System.Drawing.Size(561, 209)
        Me.dgViewScan.TabIndex = 9
        '
        'ID
        '
        Me.ID.FillWeight = 44.58532!
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 30
        '
        'TipoEquip
        '
        Me.TipoEquip.FillWeight = 100.7228!
        Me.TipoEquip.HeaderText = "Tipo Equipamento"
        Me.TipoEquip.Name = "TipoEquip"
        Me.TipoEquip.ReadOnly = True
        Me.TipoEquip.Width = 75
        '
        'Fabricante
        '
        Me.Fabricante.FillWeight = 69.79376!
        Me.Fabricante.HeaderText = "Fabricante"
        Me.Fabricante.Name = "Fabricante"
        Me.Fabricante.ReadOnly = True
        Me.Fabricante.Width = 65
        '
        'FirmwareVersion
        '
        Me.FirmwareVersion.FillWeight = 70.41218!
        Me.FirmwareVersion.HeaderText = "Versão Firmware"
        Me.FirmwareVersion.Name = "FirmwareVersion"
        Me.FirmwareVersion.ReadOnly = True
        Me.FirmwareVersion.Width = 60
        '
        'NumSerie
        '
        Me.NumSerie.FillWeight = 81.8554!
        Me.NumSerie.HeaderText = "Número de Série"
        Me.NumSerie.Name = "NumSerie"
        Me.NumSerie.ReadOnly = True
        Me.NumSerie.Width = 65
        '
        'Configuration
        '
        Me.Configuration.FillWeight = 95.05074!
        Me.Configuration.HeaderText = "Configuração"
        Me.Configuration.Name = "Configuration"
        Me.Configuration.ReadOnly = True
        Me.Configuration.Width = 90
        '
        'DataHora
        '
        Me.DataHora.FillWeight = 100.5796!
        Me.DataHora.HeaderText = "Data/Hora"
        Me.DataHora.Name = "DataHora"
        Me.DataHora.ReadOnly = True
        Me.DataHora.Width = 120
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblInformation)
        Me.GroupBox1.Location = New System.Drawing.Point(111, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(179, 106)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'lblInformation
        '
        Me.lblInformation.Location = New System.Drawing.Point(6, 16)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(167, 87)
        Me.lblInformation.TabIndex = 0
        '
        'cmdCommPrm
        '
        Me.cmdCommPrm.Location = New System.Drawing.Point(471, 149)
        Me.cmdCommPrm.Name = "cmdCommPrm"
        Me.cmdCommPrm.Size = New System.Drawing.Size(95, 26)
        Me.cmdCommPrm.TabIndex = 12
        Me.cmdCommPrm.Text = "Com Prm"
        Me.cmdCommPrm.UseVisualStyleBackColor = True
        '
        'dgTotalEquip
        '
        Me.dgTotalEquip.AllowUserToAddRows = False
        Me.dgTotalEquip.AllowUserToDeleteRows = False
        Me.dgTotalEquip.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTotalEquip.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Equip, Me.Total})
        Me.dgTotalEquip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTotalEquip.Location = New System.Drawing.Point(3, 16)
        Me.dgTotalEquip.Name = "dgTotalEquip"
        Me.dgTotalEquip.ReadOnly = True
        Me.dgTotalEquip.RowHeadersWidth = 5
        Me.dgTotalEquip.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTotalEquip.Size = New System.Drawing.Size(162, 88)
        Me.dgTotalEquip.TabIndex = 13
        '
        'Equip
        '
        Me.Equip.HeaderText = "Equip"
        Me.Equip.Name = "Equip"
        Me.Equip.ReadOnly = True
        Me.Equip.Width = 80
        '
        'Total
        '
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 50
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgTotalEquip)
        Me.GroupBox2.Location = New System.Drawing.Point(296, 107)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 107)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'frmOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 430)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCommPrm)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgViewScan)
        Me.Controls.Add(Me.gbIDs)
        Me.Controls.Add(Me.gbSettPorta)
        Me.Controls.Add(Me.gbPrmComm)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdProcurar)
        Me.Controls.Add(Me.cmdUpl)
        Me.Controls.Add(Me.cmdDwl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOnline"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Procurar"
        Me.gbPrmComm.ResumeLayout(False)
        Me.gbPrmComm.PerformLayout()
        Me.gbIDs.ResumeLayout(False)
        Me.gbIDs.PerformLayout()
        CType(Me.nUpDownEndID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDownStartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDownEndereco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSettPorta.ResumeLayout(False)
        Me.gbSettPorta.PerformLayout()
        CType(Me.dgViewScan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgTotalEquip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDwl As System.Windows.Forms.Button
    Friend WithEvents cmdUpl As System.Windows.Forms.Button
    Friend WithEvents cmdProcurar As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Friend WithEvents gbPrmComm As System.Windows.Forms.GroupBox
    Friend WithEvents optEspecificar As System.Windows.Forms.RadioButton
    Friend WithEvents optPadrao As System.Windows.Forms.RadioButton
    Friend WithEvents gbIDs As System.Windows.Forms.GroupBox
    Friend WithEvents nUpDownEndereco As System.Windows.Forms.NumericUpDown
    Friend WithEvents optChecarde As System.Windows.Forms.RadioButton
    Friend WithEvents optEndereco As System.Windows.Forms.RadioButton
    Friend WithEvents lbla As System.Windows.Forms.Label
    Friend WithEvents nUpDownEndID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDownStartID As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbSettPorta As System.Windows.Forms.GroupBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents lblPortaE As System.Windows.Forms.Label
    Friend WithEvents lblPorta As System.Windows.Forms.Label
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents dgViewScan As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents cmdCommPrm As System.Windows.Forms.Button
    Friend WithEvents dgTotalEquip As System.Windows.Forms.DataGridView
    Friend WithEvents Equip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoEquip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fabricante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FirmwareVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Configuration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataHora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
