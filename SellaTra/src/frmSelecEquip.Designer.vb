<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelecEquip
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdFechar As System.Windows.Forms.Button
    Public WithEvents cmbSelecEqui As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelecEquip))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdFechar = New System.Windows.Forms.Button
        Me.cmbSelecEqui = New System.Windows.Forms.ComboBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.lblTagEquip = New System.Windows.Forms.Label
        Me.txtTagEquip = New System.Windows.Forms.TextBox
        Me.gbEquip = New System.Windows.Forms.GroupBox
        Me.lUESelectDevice = New DevExpress.XtraEditors.LookUpEdit
        Me.comboTest = New MTGCComboBox
        Me.lblDataInicial = New System.Windows.Forms.Label
        Me.lblDataInicialI = New System.Windows.Forms.Label
        Me.lblDataFinalF = New System.Windows.Forms.Label
        Me.lblDataFinal = New System.Windows.Forms.Label
        Me.lblDataDwlD = New System.Windows.Forms.Label
        Me.lblDataDwl = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEquip.SuspendLayout()
        CType(Me.lUESelectDevice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFechar
        '
        Me.cmdFechar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFechar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFechar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFechar.Location = New System.Drawing.Point(512, 12)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFechar.Size = New System.Drawing.Size(70, 28)
        Me.cmdFechar.TabIndex = 3
        Me.cmdFechar.Text = "Ok"
        Me.cmdFechar.UseVisualStyleBackColor = False
        '
        'cmbSelecEqui
        '
        Me.cmbSelecEqui.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSelecEqui.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSelecEqui.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSelecEqui.Location = New System.Drawing.Point(460, 206)
        Me.cmbSelecEqui.Name = "cmbSelecEqui"
        Me.cmbSelecEqui.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSelecEqui.Size = New System.Drawing.Size(101, 21)
        Me.cmbSelecEqui.TabIndex = 0
        Me.cmbSelecEqui.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(6, 59)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(482, 72)
        Me.DataGridView1.TabIndex = 4
        '
        'lblTagEquip
        '
        Me.lblTagEquip.AutoSize = True
        Me.lblTagEquip.Location = New System.Drawing.Point(253, 23)
        Me.lblTagEquip.Name = "lblTagEquip"
        Me.lblTagEquip.Size = New System.Drawing.Size(94, 13)
        Me.lblTagEquip.TabIndex = 5
        Me.lblTagEquip.Text = "Tag Equipamento:"
        '
        'txtTagEquip
        '
        Me.txtTagEquip.Location = New System.Drawing.Point(353, 20)
        Me.txtTagEquip.MaxLength = 32
        Me.txtTagEquip.Name = "txtTagEquip"
        Me.txtTagEquip.Size = New System.Drawing.Size(135, 20)
        Me.txtTagEquip.TabIndex = 6
        '
        'gbEquip
        '
        Me.gbEquip.Controls.Add(Me.lUESelectDevice)
        Me.gbEquip.Controls.Add(Me.DataGridView1)
        Me.gbEquip.Controls.Add(Me.txtTagEquip)
        Me.gbEquip.Controls.Add(Me.lblTagEquip)
        Me.gbEquip.Location = New System.Drawing.Point(12, 12)
        Me.gbEquip.Name = "gbEquip"
        Me.gbEquip.Size = New System.Drawing.Size(494, 137)
        Me.gbEquip.TabIndex = 17
        Me.gbEquip.TabStop = False
        Me.gbEquip.Text = "Selecione um equipamento"
        '
        'lUESelectDevice
        '
        Me.lUESelectDevice.EditValue = "Name"
        Me.lUESelectDevice.Location = New System.Drawing.Point(6, 19)
        Me.lUESelectDevice.Name = "lUESelectDevice"
        Me.lUESelectDevice.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lUESelectDevice.Properties.Appearance.Options.UseFont = True
        Me.lUESelectDevice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lUESelectDevice.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Descricao", "Descricao", 56, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.lUESelectDevice.Properties.DropDownRows = 10
        Me.lUESelectDevice.Size = New System.Drawing.Size(168, 21)
        Me.lUESelectDevice.TabIndex = 24
        '
        'comboTest
        '
        Me.comboTest.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.comboTest.ArrowColor = System.Drawing.Color.Black
        Me.comboTest.BindedControl = CType(resources.GetObject("comboTest.BindedControl"), MTGCComboBox.ControlloAssociato)
        Me.comboTest.BorderStyle = MTGCComboBox.TipiBordi.Normale
        Me.comboTest.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.comboTest.ColumnNum = 2
        Me.comboTest.ColumnWidth = "100; 200"
        Me.comboTest.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.comboTest.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.comboTest.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.comboTest.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.comboTest.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.comboTest.DisplayMember = "Text"
        Me.comboTest.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboTest.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.comboTest.DropDownForeColor = System.Drawing.Color.Black
        Me.comboTest.DropDownStyle = MTGCComboBox.CustomDropDownStyle.DropDown
        Me.comboTest.DropDownWidth = 500
        Me.comboTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTest.GridLineColor = System.Drawing.Color.LightGray
        Me.comboTest.GridLineHorizontal = True
        Me.comboTest.GridLineVertical = True
        Me.comboTest.LoadingType = MTGCComboBox.CaricamentoCombo.PienoAccop
        Me.comboTest.Location = New System.Drawing.Point(285, 206)
        Me.comboTest.ManagingFastMouseMoving = True
        Me.comboTest.ManagingFastMouseMovingInterval = 30
        Me.comboTest.Name = "comboTest"
        Me.comboTest.SelectedItem = Nothing
        Me.comboTest.SelectedValue = Nothing
        Me.comboTest.Size = New System.Drawing.Size(158, 22)
        Me.comboTest.TabIndex = 24
        Me.comboTest.Visible = False
        '
        'lblDataInicial
        '
        Me.lblDataInicial.AutoSize = True
        Me.lblDataInicial.Location = New System.Drawing.Point(12, 168)
        Me.lblDataInicial.Name = "lblDataInicial"
        Me.lblDataInicial.Size = New System.Drawing.Size(63, 13)
        Me.lblDataInicial.TabIndex = 18
        Me.lblDataInicial.Text = "Data Inicial:"
        '
        'lblDataInicialI
        '
        Me.lblDataInicialI.AutoSize = True
        Me.lblDataInicialI.Location = New System.Drawing.Point(76, 168)
        Me.lblDataInicialI.Name = "lblDataInicialI"
        Me.lblDataInicialI.Size = New System.Drawing.Size(110, 13)
        Me.lblDataInicialI.TabIndex = 19
        Me.lblDataInicialI.Text = "28/08/2006 15:10:12"
        '
        'lblDataFinalF
        '
        Me.lblDataFinalF.AutoSize = True
        Me.lblDataFinalF.Location = New System.Drawing.Point(76, 196)
        Me.lblDataFinalF.Name = "lblDataFinalF"
        Me.lblDataFinalF.Size = New System.Drawing.Size(113, 13)
        Me.lblDataFinalF.TabIndex = 21
        Me.lblDataFinalF.Text = "28/08/2006  15:10:12"
        '
        'lblDataFinal
        '
        Me.lblDataFinal.AutoSize = True
        Me.lblDataFinal.Location = New System.Drawing.Point(12, 196)
        Me.lblDataFinal.Name = "lblDataFinal"
        Me.lblDataFinal.Size = New System.Drawing.Size(58, 13)
        Me.lblDataFinal.TabIndex = 20
        Me.lblDataFinal.Text = "Data Final:"
        '
        'lblDataDwlD
        '
        Me.lblDataDwlD.AutoSize = True
        Me.lblDataDwlD.Location = New System.Drawing.Point(390, 168)
        Me.lblDataDwlD.Name = "lblDataDwlD"
        Me.lblDataDwlD.Size = New System.Drawing.Size(110, 13)
        Me.lblDataDwlD.TabIndex = 23
        Me.lblDataDwlD.Text = "28/08/2006 15:10:12"
        '
        'lblDataDwl
        '
        Me.lblDataDwl.AutoSize = True
        Me.lblDataDwl.Location = New System.Drawing.Point(300, 168)
        Me.lblDataDwl.Name = "lblDataDwl"
        Me.lblDataDwl.Size = New System.Drawing.Size(84, 13)
        Me.lblDataDwl.TabIndex = 22
        Me.lblDataDwl.Text = "Data Download:"
        '
        'frmSelecEquip
        '
        Me.AcceptButton = Me.cmdFechar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(587, 239)
        Me.Controls.Add(Me.cmbSelecEqui)
        Me.Controls.Add(Me.comboTest)
        Me.Controls.Add(Me.lblDataDwlD)
        Me.Controls.Add(Me.lblDataDwl)
        Me.Controls.Add(Me.lblDataFinalF)
        Me.Controls.Add(Me.lblDataFinal)
        Me.Controls.Add(Me.lblDataInicialI)
        Me.Controls.Add(Me.lblDataInicial)
        Me.Controls.Add(Me.gbEquip)
        Me.Controls.Add(Me.cmdFechar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelecEquip"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecione Equipamento"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEquip.ResumeLayout(False)
        Me.gbEquip.PerformLayout()
        CType(Me.lUESelectDevice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblTagEquip As System.Windows.Forms.Label
    Friend WithEvents txtTagEquip As System.Windows.Forms.TextBox
    Friend WithEvents gbEquip As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataInicial As System.Windows.Forms.Label
    Friend WithEvents lblDataInicialI As System.Windows.Forms.Label
    Friend WithEvents lblDataFinalF As System.Windows.Forms.Label
    Friend WithEvents lblDataFinal As System.Windows.Forms.Label
    Friend WithEvents lblDataDwlD As System.Windows.Forms.Label
    Friend WithEvents lblDataDwl As System.Windows.Forms.Label
    Friend WithEvents comboTest As MTGCComboBox
    Friend WithEvents lUESelectDevice As DevExpress.XtraEditors.LookUpEdit
#End Region 
End Class
