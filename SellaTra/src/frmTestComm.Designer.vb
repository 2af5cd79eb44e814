<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestComm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdClean As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtRec As System.Windows.Forms.TextBox
    Public WithEvents fraReceber As System.Windows.Forms.GroupBox
    Public WithEvents txtSend As System.Windows.Forms.TextBox
    Public WithEvents fraSend As System.Windows.Forms.GroupBox
    Public WithEvents cmdSend As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClean = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.fraReceber = New System.Windows.Forms.GroupBox
        Me.txtRec = New System.Windows.Forms.TextBox
        Me.fraSend = New System.Windows.Forms.GroupBox
        Me.txtSend = New System.Windows.Forms.TextBox
        Me.cmdSend = New System.Windows.Forms.Button
        Me.chkProfibus = New System.Windows.Forms.CheckBox
        Me.gbSelectCommand = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTimer = New System.Windows.Forms.TextBox
        Me.cmdCyclic = New System.Windows.Forms.Button
        Me.cb = New System.Windows.Forms.ComboBox
        Me.tmrProfibus = New System.Windows.Forms.Timer(Me.components)
        Me.fraReceber.SuspendLayout()
        Me.fraSend.SuspendLayout()
        Me.gbSelectCommand.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClean
        '
        Me.cmdClean.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClean.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClean.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClean.Location = New System.Drawing.Point(448, 250)
        Me.cmdClean.Name = "cmdClean"
        Me.cmdClean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClean.Size = New System.Drawing.Size(82, 34)
        Me.cmdClean.TabIndex = 2
        Me.cmdClean.Text = "Limpar"
        Me.cmdClean.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(529, 250)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(82, 34)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Sair"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'fraReceber
        '
        Me.fraReceber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraReceber.BackColor = System.Drawing.SystemColors.Control
        Me.fraReceber.Controls.Add(Me.txtRec)
        Me.fraReceber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraReceber.Location = New System.Drawing.Point(360, 15)
        Me.fraReceber.Name = "fraReceber"
        Me.fraReceber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReceber.Size = New System.Drawing.Size(343, 146)
        Me.fraReceber.TabIndex = 6
        Me.fraReceber.TabStop = False
        Me.fraReceber.Text = "Resposta"
        '
        'txtRec
        '
        Me.txtRec.AcceptsReturn = True
        Me.txtRec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRec.BackColor = System.Drawing.SystemColors.Window
        Me.txtRec.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRec.Location = New System.Drawing.Point(12, 21)
        Me.txtRec.MaxLength = 0
        Me.txtRec.Multiline = True
        Me.txtRec.Name = "txtRec"
        Me.txtRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRec.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRec.Size = New System.Drawing.Size(319, 110)
        Me.txtRec.TabIndex = 1
        '
        'fraSend
        '
        Me.fraSend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraSend.BackColor = System.Drawing.SystemColors.Control
        Me.fraSend.Controls.Add(Me.txtSend)
        Me.fraSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSend.Location = New System.Drawing.Point(6, 15)
        Me.fraSend.Name = "fraSend"
        Me.fraSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSend.Size = New System.Drawing.Size(337, 146)
        Me.fraSend.TabIndex = 5
        Me.fraSend.TabStop = False
        Me.fraSend.Text = "Comando"
        '
        'txtSend
        '
        Me.txtSend.AcceptsReturn = True
        Me.txtSend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSend.BackColor = System.Drawing.SystemColors.Window
        Me.txtSend.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSend.Location = New System.Drawing.Point(12, 21)
        Me.txtSend.MaxLength = 0
        Me.txtSend.Multiline = True
        Me.txtSend.Name = "txtSend"
        Me.txtSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSend.Size = New System.Drawing.Size(307, 110)
        Me.txtSend.TabIndex = 0
        '
        'cmdSend
        '
        Me.cmdSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSend.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSend.Location = New System.Drawing.Point(610, 250)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSend.Size = New System.Drawing.Size(82, 34)
        Me.cmdSend.TabIndex = 4
        Me.cmdSend.Text = "Enviar"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'chkProfibus
        '
        Me.chkProfibus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProfibus.AutoSize = True
        Me.chkProfibus.Location = New System.Drawing.Point(18, 167)
        Me.chkProfibus.Name = "chkProfibus"
        Me.chkProfibus.Size = New System.Drawing.Size(64, 17)
        Me.chkProfibus.TabIndex = 7
        Me.chkProfibus.Text = "Profibus"
        Me.chkProfibus.UseVisualStyleBackColor = True
        '
        'gbSelectCommand
        '
        Me.gbSelectCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelectCommand.Controls.Add(Me.Label1)
        Me.gbSelectCommand.Controls.Add(Me.txtTimer)
        Me.gbSelectCommand.Controls.Add(Me.cmdCyclic)
        Me.gbSelectCommand.Controls.Add(Me.cb)
        Me.gbSelectCommand.Location = New System.Drawing.Point(37, 190)
        Me.gbSelectCommand.Name = "gbSelectCommand"
        Me.gbSelectCommand.Size = New System.Drawing.Size(306, 94)
        Me.gbSelectCommand.TabIndex = 8
        Me.gbSelectCommand.TabStop = False
        Me.gbSelectCommand.Text = "Selecionar commando"
        Me.gbSelectCommand.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(161, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Timer"
        '
        'txtTimer
        '
        Me.txtTimer.Location = New System.Drawing.Point(210, 66)
        Me.txtTimer.Name = "txtTimer"
        Me.txtTimer.Size = New System.Drawing.Size(77, 20)
        Me.txtTimer.TabIndex = 10
        Me.txtTimer.Text = "100"
        '
        'cmdCyclic
        '
        Me.cmdCyclic.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCyclic.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCyclic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCyclic.Location = New System.Drawing.Point(206, 21)
        Me.cmdCyclic.Name = "cmdCyclic"
        Me.cmdCyclic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCyclic.Size = New System.Drawing.Size(82, 34)
        Me.cmdCyclic.TabIndex = 9
        Me.cmdCyclic.Text = "Ciclico"
        Me.cmdCyclic.UseVisualStyleBackColor = False
        '
        'cb
        '
        Me.cb.FormattingEnabled = True
        Me.cb.Items.AddRange(New Object() {"1 - Diagnostic Response", "2 - Set Parametrization", "3 - FDL_Status"})
        Me.cb.Location = New System.Drawing.Point(8, 28)
        Me.cb.Name = "cb"
        Me.cb.Size = New System.Drawing.Size(186, 21)
        Me.cb.TabIndex = 0
        '
        'tmrProfibus
        '
        '
        'frmTestComm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(722, 309)
        Me.Controls.Add(Me.gbSelectCommand)
        Me.Controls.Add(Me.chkProfibus)
        Me.Controls.Add(Me.cmdClean)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraReceber)
        Me.Controls.Add(Me.fraSend)
        Me.Controls.Add(Me.cmdSend)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Name = "frmTestComm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicação"
        Me.fraReceber.ResumeLayout(False)
        Me.fraReceber.PerformLayout()
        Me.fraSend.ResumeLayout(False)
        Me.fraSend.PerformLayout()
        Me.gbSelectCommand.ResumeLayout(False)
        Me.gbSelectCommand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkProfibus As System.Windows.Forms.CheckBox
    Friend WithEvents gbSelectCommand As System.Windows.Forms.GroupBox
    Friend WithEvents cb As System.Windows.Forms.ComboBox
    Public WithEvents cmdCyclic As System.Windows.Forms.Button
    Friend WithEvents tmrProfibus As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTimer As System.Windows.Forms.TextBox
End Class
