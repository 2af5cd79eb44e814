<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmonitoracao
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tmrCyclic = New System.Windows.Forms.Timer(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdCyclic = New System.Windows.Forms.Button
        Me.cmdRead = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.colEndModbus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMnemonico = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblNumOfRegistries = New System.Windows.Forms.Label
        Me.cmbExportToExcel = New System.Windows.Forms.Button
        Me.lblErros = New System.Windows.Forms.Label
        Me.txtErros = New System.Windows.Forms.TextBox
        Me.txtTx = New System.Windows.Forms.TextBox
        Me.LblTx = New System.Windows.Forms.Label
        Me.gbErros = New System.Windows.Forms.GroupBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbErros.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrCyclic
        '
        Me.tmrCyclic.Interval = 400
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(751, 557)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 24)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Sair"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdCyclic
        '
        Me.cmdCyclic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCyclic.Location = New System.Drawing.Point(670, 557)
        Me.cmdCyclic.Name = "cmdCyclic"
        Me.cmdCyclic.Size = New System.Drawing.Size(75, 24)
        Me.cmdCyclic.TabIndex = 2
        Me.cmdCyclic.Text = "Cíclico"
        Me.cmdCyclic.UseVisualStyleBackColor = True
        '
        'cmdRead
        '
        Me.cmdRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRead.Location = New System.Drawing.Point(589, 557)
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.Size = New System.Drawing.Size(75, 24)
        Me.cmdRead.TabIndex = 3
        Me.cmdRead.Text = "Ler"
        Me.cmdRead.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEndModbus, Me.colValor, Me.colTimeStamp, Me.colMnemonico, Me.colDescricao})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(821, 528)
        Me.DataGridView1.TabIndex = 4
        '
        'colEndModbus
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.colEndModbus.DefaultCellStyle = DataGridViewCellStyle2
        Me.colEndModbus.HeaderText = "Endereço Modbus"
        Me.colEndModbus.Name = "colEndModbus"
        Me.colEndModbus.ReadOnly = True
        Me.colEndModbus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEndModbus.Width = 110
        '
        'colValor
        '
        Me.colValor.HeaderText = "Valor"
        Me.colValor.Name = "colValor"
        Me.colValor.ReadOnly = True
        Me.colValor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time Stamp"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTimeStamp.Width = 130
        '
        'colMnemonico
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.colMnemonico.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMnemonico.HeaderText = "Mnemônico"
        Me.colMnemonico.Name = "colMnemonico"
        Me.colMnemonico.ReadOnly = True
        Me.colMnemonico.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colDescricao
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.colDescricao.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDescricao.HeaderText = "Descrição"
        Me.colDescricao.Name = "colDescricao"
        Me.colDescricao.ReadOnly = True
        Me.colDescricao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDescricao.Width = 300
        '
        'lblNumOfRegistries
        '
        Me.lblNumOfRegistries.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumOfRegistries.AutoSize = True
        Me.lblNumOfRegistries.Location = New System.Drawing.Point(168, 562)
        Me.lblNumOfRegistries.Name = "lblNumOfRegistries"
        Me.lblNumOfRegistries.Size = New System.Drawing.Size(64, 13)
        Me.lblNumOfRegistries.TabIndex = 5
        Me.lblNumOfRegistries.Text = "total registro"
        '
        'cmbExportToExcel
        '
        Me.cmbExportToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbExportToExcel.Location = New System.Drawing.Point(12, 557)
        Me.cmbExportToExcel.Name = "cmbExportToExcel"
        Me.cmbExportToExcel.Size = New System.Drawing.Size(132, 24)
        Me.cmbExportToExcel.TabIndex = 6
        Me.cmbExportToExcel.Text = "Exportar MS Excel"
        Me.cmbExportToExcel.UseVisualStyleBackColor = True
        '
        'lblErros
        '
        Me.lblErros.AutoSize = True
        Me.lblErros.Location = New System.Drawing.Point(11, 16)
        Me.lblErros.Name = "lblErros"
        Me.lblErros.Size = New System.Drawing.Size(34, 13)
        Me.lblErros.TabIndex = 7
        Me.lblErros.Text = "Erros:"
        '
        'txtErros
        '
        Me.txtErros.Location = New System.Drawing.Point(57, 14)
        Me.txtErros.Name = "txtErros"
        Me.txtErros.ReadOnly = True
        Me.txtErros.Size = New System.Drawing.Size(54, 20)
        Me.txtErros.TabIndex = 8
        Me.txtErros.Text = "0"
        '
        'txtTx
        '
        Me.txtTx.Location = New System.Drawing.Point(145, 14)
        Me.txtTx.Name = "txtTx"
        Me.txtTx.ReadOnly = True
        Me.txtTx.Size = New System.Drawing.Size(54, 20)
        Me.txtTx.TabIndex = 10
        Me.txtTx.Text = "0"
        '
        'LblTx
        '
        Me.LblTx.AutoSize = True
        Me.LblTx.Location = New System.Drawing.Point(117, 17)
        Me.LblTx.Name = "LblTx"
        Me.LblTx.Size = New System.Drawing.Size(22, 13)
        Me.LblTx.TabIndex = 9
        Me.LblTx.Text = "Tx:"
        '
        'gbErros
        '
        Me.gbErros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbErros.Controls.Add(Me.cmdClear)
        Me.gbErros.Controls.Add(Me.txtErros)
        Me.gbErros.Controls.Add(Me.txtTx)
        Me.gbErros.Controls.Add(Me.lblErros)
        Me.gbErros.Controls.Add(Me.LblTx)
        Me.gbErros.Location = New System.Drawing.Point(295, 546)
        Me.gbErros.Name = "gbErros"
        Me.gbErros.Size = New System.Drawing.Size(273, 39)
        Me.gbErros.TabIndex = 11
        Me.gbErros.TabStop = False
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(215, 11)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(52, 24)
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "Limpar"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'frmmonitoracao
        '
        Me.AcceptButton = Me.cmdRead
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(841, 597)
        Me.Controls.Add(Me.gbErros)
        Me.Controls.Add(Me.cmbExportToExcel)
        Me.Controls.Add(Me.lblNumOfRegistries)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdRead)
        Me.Controls.Add(Me.cmdCyclic)
        Me.Controls.Add(Me.cmdClose)
        Me.Name = "frmmonitoracao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitoração"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbErros.ResumeLayout(False)
        Me.gbErros.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrCyclic As System.Windows.Forms.Timer
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCyclic As System.Windows.Forms.Button
    Friend WithEvents cmdRead As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblNumOfRegistries As System.Windows.Forms.Label
    Friend WithEvents cmbExportToExcel As System.Windows.Forms.Button
    Friend WithEvents lblErros As System.Windows.Forms.Label
    Friend WithEvents txtErros As System.Windows.Forms.TextBox
    Friend WithEvents txtTx As System.Windows.Forms.TextBox
    Friend WithEvents LblTx As System.Windows.Forms.Label
    Friend WithEvents gbErros As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents colEndModbus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMnemonico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescricao As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
