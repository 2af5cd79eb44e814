<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLME200_Interfaces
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLME200_Interfaces))
        Me.dgViewInterfaces = New System.Windows.Forms.DataGridView
        Me.Col_IP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Mac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Description = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdLocalizar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblIPSelecionado = New System.Windows.Forms.Label
        CType(Me.dgViewInterfaces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgViewInterfaces
        '
        Me.dgViewInterfaces.AllowUserToAddRows = False
        Me.dgViewInterfaces.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewInterfaces.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewInterfaces.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewInterfaces.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_IP, Me.Col_Mac, Me.Col_Description})
        Me.dgViewInterfaces.Location = New System.Drawing.Point(12, 12)
        Me.dgViewInterfaces.MultiSelect = False
        Me.dgViewInterfaces.Name = "dgViewInterfaces"
        Me.dgViewInterfaces.ReadOnly = True
        Me.dgViewInterfaces.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgViewInterfaces.Size = New System.Drawing.Size(518, 248)
        Me.dgViewInterfaces.TabIndex = 0
        '
        'Col_IP
        '
        Me.Col_IP.HeaderText = "IP Address"
        Me.Col_IP.Name = "Col_IP"
        Me.Col_IP.ReadOnly = True
        '
        'Col_Mac
        '
        Me.Col_Mac.HeaderText = "Mac Address"
        Me.Col_Mac.Name = "Col_Mac"
        Me.Col_Mac.ReadOnly = True
        '
        'Col_Description
        '
        Me.Col_Description.HeaderText = "Descrição"
        Me.Col_Description.Name = "Col_Description"
        Me.Col_Description.ReadOnly = True
        Me.Col_Description.Width = 250
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(422, 280)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(108, 24)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Exit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdLocalizar
        '
        Me.cmdLocalizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLocalizar.Image = CType(resources.GetObject("cmdLocalizar.Image"), System.Drawing.Image)
        Me.cmdLocalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLocalizar.Location = New System.Drawing.Point(298, 280)
        Me.cmdLocalizar.Name = "cmdLocalizar"
        Me.cmdLocalizar.Size = New System.Drawing.Size(108, 24)
        Me.cmdLocalizar.TabIndex = 12
        Me.cmdLocalizar.Text = "Atualizar"
        Me.cmdLocalizar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblIPSelecionado)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 268)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 44)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "IP selecionado"
        '
        'lblIPSelecionado
        '
        Me.lblIPSelecionado.AutoSize = True
        Me.lblIPSelecionado.Location = New System.Drawing.Point(31, 18)
        Me.lblIPSelecionado.Name = "lblIPSelecionado"
        Me.lblIPSelecionado.Size = New System.Drawing.Size(86, 13)
        Me.lblIPSelecionado.TabIndex = 0
        Me.lblIPSelecionado.Text = "lblIPSelecionado"
        '
        'frmLME200_Interfaces
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 316)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdLocalizar)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.dgViewInterfaces)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLME200_Interfaces"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecione Interfaces"
        CType(Me.dgViewInterfaces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgViewInterfaces As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdLocalizar As System.Windows.Forms.Button
    Friend WithEvents Col_IP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Mac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIPSelecionado As System.Windows.Forms.Label
End Class
