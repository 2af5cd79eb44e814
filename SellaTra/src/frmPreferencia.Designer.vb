<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreferencia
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
        Me.tabPreferencia = New System.Windows.Forms.TabControl()
        Me.tabCalibracao = New System.Windows.Forms.TabPage()
        Me.gbCicloReal = New System.Windows.Forms.GroupBox()
        Me.lblCicloReal = New System.Windows.Forms.Label()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.chkGeraArquivo = New System.Windows.Forms.CheckBox()
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.tabAjusteTCP = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nUDAjusteTCPDL200 = New System.Windows.Forms.NumericUpDown()
        Me.tabPreferencia.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.gbCicloReal.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabAjusteTCP.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUDAjusteTCPDL200, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPreferencia
        '
        Me.tabPreferencia.Controls.Add(Me.tabCalibracao)
        Me.tabPreferencia.Controls.Add(Me.tabAjusteTCP)
        Me.tabPreferencia.Location = New System.Drawing.Point(3, 12)
        Me.tabPreferencia.Name = "tabPreferencia"
        Me.tabPreferencia.SelectedIndex = 0
        Me.tabPreferencia.Size = New System.Drawing.Size(384, 275)
        Me.tabPreferencia.TabIndex = 0
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.gbCicloReal)
        Me.tabCalibracao.Controls.Add(Me.gbCalibracao)
        Me.tabCalibracao.Location = New System.Drawing.Point(4, 22)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCalibracao.Size = New System.Drawing.Size(376, 249)
        Me.tabCalibracao.TabIndex = 0
        Me.tabCalibracao.Text = "Calibração"
        Me.tabCalibracao.UseVisualStyleBackColor = True
        '
        'gbCicloReal
        '
        Me.gbCicloReal.Controls.Add(Me.lblCicloReal)
        Me.gbCicloReal.Location = New System.Drawing.Point(199, 24)
        Me.gbCicloReal.Name = "gbCicloReal"
        Me.gbCicloReal.Size = New System.Drawing.Size(153, 91)
        Me.gbCicloReal.TabIndex = 1
        Me.gbCicloReal.TabStop = False
        Me.gbCicloReal.Text = "Ciclo real (s)"
        '
        'lblCicloReal
        '
        Me.lblCicloReal.BackColor = System.Drawing.Color.White
        Me.lblCicloReal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCicloReal.Location = New System.Drawing.Point(15, 39)
        Me.lblCicloReal.Name = "lblCicloReal"
        Me.lblCicloReal.Size = New System.Drawing.Size(105, 21)
        Me.lblCicloReal.TabIndex = 0
        Me.lblCicloReal.Text = "Ciclo real"
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.chkGeraArquivo)
        Me.gbCalibracao.Location = New System.Drawing.Point(15, 24)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(147, 91)
        Me.gbCalibracao.TabIndex = 0
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Gerar arquivo binário"
        '
        'chkGeraArquivo
        '
        Me.chkGeraArquivo.AutoSize = True
        Me.chkGeraArquivo.Location = New System.Drawing.Point(23, 39)
        Me.chkGeraArquivo.Name = "chkGeraArquivo"
        Me.chkGeraArquivo.Size = New System.Drawing.Size(90, 17)
        Me.chkGeraArquivo.TabIndex = 0
        Me.chkGeraArquivo.Text = "Gerar arquivo"
        Me.chkGeraArquivo.UseVisualStyleBackColor = True
        '
        'cmdSair
        '
        Me.cmdSair.Location = New System.Drawing.Point(303, 293)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(75, 23)
        Me.cmdSair.TabIndex = 1
        Me.cmdSair.Text = "Sair"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'tabAjusteTCP
        '
        Me.tabAjusteTCP.Controls.Add(Me.GroupBox1)
        Me.tabAjusteTCP.Location = New System.Drawing.Point(4, 22)
        Me.tabAjusteTCP.Name = "tabAjusteTCP"
        Me.tabAjusteTCP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAjusteTCP.Size = New System.Drawing.Size(376, 249)
        Me.tabAjusteTCP.TabIndex = 1
        Me.tabAjusteTCP.Text = "AjusteTCP/IP"
        Me.tabAjusteTCP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nUDAjusteTCPDL200)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 92)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ajuste tempo TCP/IP DL200"
        '
        'nUDAjusteTCPDL200
        '
        Me.nUDAjusteTCPDL200.Location = New System.Drawing.Point(32, 40)
        Me.nUDAjusteTCPDL200.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nUDAjusteTCPDL200.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDAjusteTCPDL200.Name = "nUDAjusteTCPDL200"
        Me.nUDAjusteTCPDL200.Size = New System.Drawing.Size(93, 20)
        Me.nUDAjusteTCPDL200.TabIndex = 0
        Me.nUDAjusteTCPDL200.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'frmPreferencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 324)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.tabPreferencia)
        Me.Name = "frmPreferencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preferência"
        Me.tabPreferencia.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.gbCicloReal.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.gbCalibracao.PerformLayout()
        Me.tabAjusteTCP.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nUDAjusteTCPDL200, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabPreferencia As System.Windows.Forms.TabControl
    Friend WithEvents tabCalibracao As System.Windows.Forms.TabPage
    Friend WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents chkGeraArquivo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Friend WithEvents gbCicloReal As System.Windows.Forms.GroupBox
    Friend WithEvents lblCicloReal As System.Windows.Forms.Label
    Friend WithEvents tabAjusteTCP As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDAjusteTCPDL200 As System.Windows.Forms.NumericUpDown
End Class
