<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSD3000_WizardLinPasso2
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSD3000_WizardLinPasso2))
        Me.cmdPasso2Cancelar = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPasso2Avancar = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPasso2Retornar = New DevExpress.XtraEditors.SimpleButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.cmbLog = New System.Windows.Forms.Button
        Me.cmdLogAtualizar = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cmdNovo = New System.Windows.Forms.Button
        Me.cmdExistente = New System.Windows.Forms.Button
        Me.cmdExportar = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.dgLog = New System.Windows.Forms.DataGridView
        Me.colIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCanalCorrente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColTempInt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBrixMel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBrixMassa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPureza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPasso2Cancelar
        '
        Me.cmdPasso2Cancelar.Image = CType(resources.GetObject("cmdPasso2Cancelar.Image"), System.Drawing.Image)
        Me.cmdPasso2Cancelar.Location = New System.Drawing.Point(5, 517)
        Me.cmdPasso2Cancelar.Name = "cmdPasso2Cancelar"
        Me.cmdPasso2Cancelar.Size = New System.Drawing.Size(105, 30)
        Me.cmdPasso2Cancelar.TabIndex = 3
        Me.cmdPasso2Cancelar.Text = "Cancelar"
        '
        'cmdPasso2Avancar
        '
        Me.cmdPasso2Avancar.Image = CType(resources.GetObject("cmdPasso2Avancar.Image"), System.Drawing.Image)
        Me.cmdPasso2Avancar.Location = New System.Drawing.Point(470, 517)
        Me.cmdPasso2Avancar.Name = "cmdPasso2Avancar"
        Me.cmdPasso2Avancar.Size = New System.Drawing.Size(105, 30)
        Me.cmdPasso2Avancar.TabIndex = 2
        Me.cmdPasso2Avancar.Text = "Avançar"
        '
        'cmdPasso2Retornar
        '
        Me.cmdPasso2Retornar.Image = CType(resources.GetObject("cmdPasso2Retornar.Image"), System.Drawing.Image)
        Me.cmdPasso2Retornar.Location = New System.Drawing.Point(359, 517)
        Me.cmdPasso2Retornar.Name = "cmdPasso2Retornar"
        Me.cmdPasso2Retornar.Size = New System.Drawing.Size(105, 30)
        Me.cmdPasso2Retornar.TabIndex = 4
        Me.cmdPasso2Retornar.Text = "Retornar"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmbLog)
        Me.GroupBox12.Controls.Add(Me.cmdLogAtualizar)
        Me.GroupBox12.Location = New System.Drawing.Point(458, 144)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(111, 79)
        Me.GroupBox12.TabIndex = 21
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Registro"
        '
        'cmbLog
        '
        Me.cmbLog.Location = New System.Drawing.Point(15, 19)
        Me.cmbLog.Name = "cmbLog"
        Me.cmbLog.Size = New System.Drawing.Size(84, 23)
        Me.cmbLog.TabIndex = 6
        Me.cmbLog.Text = "Registrar"
        Me.cmbLog.UseVisualStyleBackColor = True
        '
        'cmdLogAtualizar
        '
        Me.cmdLogAtualizar.Location = New System.Drawing.Point(15, 47)
        Me.cmdLogAtualizar.Name = "cmdLogAtualizar"
        Me.cmdLogAtualizar.Size = New System.Drawing.Size(84, 23)
        Me.cmdLogAtualizar.TabIndex = 13
        Me.cmdLogAtualizar.Text = "Atualizar"
        Me.cmdLogAtualizar.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cmdNovo)
        Me.GroupBox11.Controls.Add(Me.cmdExistente)
        Me.GroupBox11.Location = New System.Drawing.Point(43, 144)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(108, 79)
        Me.GroupBox11.TabIndex = 20
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Arquivo"
        '
        'cmdNovo
        '
        Me.cmdNovo.Location = New System.Drawing.Point(12, 19)
        Me.cmdNovo.Name = "cmdNovo"
        Me.cmdNovo.Size = New System.Drawing.Size(84, 23)
        Me.cmdNovo.TabIndex = 12
        Me.cmdNovo.Text = "Novo"
        Me.cmdNovo.UseVisualStyleBackColor = True
        '
        'cmdExistente
        '
        Me.cmdExistente.Location = New System.Drawing.Point(12, 47)
        Me.cmdExistente.Name = "cmdExistente"
        Me.cmdExistente.Size = New System.Drawing.Size(84, 23)
        Me.cmdExistente.TabIndex = 7
        Me.cmdExistente.Text = "Existente"
        Me.cmdExistente.UseVisualStyleBackColor = True
        '
        'cmdExportar
        '
        Me.cmdExportar.Location = New System.Drawing.Point(491, 474)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(84, 23)
        Me.cmdExportar.TabIndex = 17
        Me.cmdExportar.Text = "Exportar"
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(43, 118)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(526, 20)
        Me.txtFilePath.TabIndex = 19
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(2, 120)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(38, 13)
        Me.lblFile.TabIndex = 18
        Me.lblFile.Text = "Nome:"
        '
        'dgLog
        '
        Me.dgLog.AllowUserToAddRows = False
        Me.dgLog.AllowUserToDeleteRows = False
        Me.dgLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIndex, Me.colTag, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.colCanalCorrente, Me.ColTempInt, Me.colBrixMel, Me.colBrixMassa, Me.colPol, Me.colPureza})
        Me.dgLog.Location = New System.Drawing.Point(5, 229)
        Me.dgLog.MultiSelect = False
        Me.dgLog.Name = "dgLog"
        Me.dgLog.Size = New System.Drawing.Size(570, 227)
        Me.dgLog.TabIndex = 16
        '
        'colIndex
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.colIndex.DefaultCellStyle = DataGridViewCellStyle6
        Me.colIndex.HeaderText = "Index"
        Me.colIndex.Name = "colIndex"
        Me.colIndex.Width = 50
        '
        'colTag
        '
        Me.colTag.HeaderText = "TAG"
        Me.colTag.Name = "colTag"
        Me.colTag.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn5.HeaderText = "XS"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn6.HeaderText = "RS"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 60
        '
        'colCanalCorrente
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.colCanalCorrente.DefaultCellStyle = DataGridViewCellStyle9
        Me.colCanalCorrente.HeaderText = "Canal Corrente"
        Me.colCanalCorrente.Name = "colCanalCorrente"
        Me.colCanalCorrente.Width = 60
        '
        'ColTempInt
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.ColTempInt.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColTempInt.HeaderText = "Temp Interna"
        Me.ColTempInt.Name = "ColTempInt"
        Me.ColTempInt.Width = 60
        '
        'colBrixMel
        '
        Me.colBrixMel.HeaderText = "ºBrix Mel"
        Me.colBrixMel.Name = "colBrixMel"
        Me.colBrixMel.Width = 60
        '
        'colBrixMassa
        '
        Me.colBrixMassa.HeaderText = "ºBrix Massa"
        Me.colBrixMassa.Name = "colBrixMassa"
        Me.colBrixMassa.Width = 60
        '
        'colPol
        '
        Me.colPol.HeaderText = "Pol"
        Me.colPol.Name = "colPol"
        Me.colPol.Width = 60
        '
        'colPureza
        '
        Me.colPureza.HeaderText = "Pureza"
        Me.colPureza.Name = "colPureza"
        Me.colPureza.Width = 60
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(511, 77)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Nesta fase, o objetivo é a coleta de dados. As amostras coletadas para a determina" & _
            "ção do ºBrix deve ser associada aos valores de XS e RS."
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(8, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(533, 103)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmSD3000_WizardLinPasso2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 559)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.cmdExportar)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.dgLog)
        Me.Controls.Add(Me.cmdPasso2Retornar)
        Me.Controls.Add(Me.cmdPasso2Cancelar)
        Me.Controls.Add(Me.cmdPasso2Avancar)
        Me.Controls.Add(Me.Button1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSD3000_WizardLinPasso2"
        Me.Text = "Guia de Ajuda Linearização Brix - Passo 2"
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdPasso2Cancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPasso2Avancar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPasso2Retornar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLog As System.Windows.Forms.Button
    Friend WithEvents cmdLogAtualizar As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNovo As System.Windows.Forms.Button
    Friend WithEvents cmdExistente As System.Windows.Forms.Button
    Friend WithEvents cmdExportar As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents dgLog As System.Windows.Forms.DataGridView
    Friend WithEvents colIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCanalCorrente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTempInt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrixMel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrixMassa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPureza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
