<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXJ102_Dwl_Up
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdUpload = New System.Windows.Forms.Button()
        Me.gbPrmAtuais = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAtualIDP1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAtualBaudRateP1 = New System.Windows.Forms.TextBox()
        Me.lblParP1 = New System.Windows.Forms.Label()
        Me.txtAtualParidadeP1 = New System.Windows.Forms.TextBox()
        Me.lblFirmwareVersion = New System.Windows.Forms.Label()
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox()
        Me.gbPrmAtuais.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(40, 12)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(134, 26)
        Me.cmdDownload.TabIndex = 0
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(40, 48)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(134, 26)
        Me.cmdUpload.TabIndex = 1
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'gbPrmAtuais
        '
        Me.gbPrmAtuais.Controls.Add(Me.Label14)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualIDP1)
        Me.gbPrmAtuais.Controls.Add(Me.Label13)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualBaudRateP1)
        Me.gbPrmAtuais.Controls.Add(Me.lblParP1)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualParidadeP1)
        Me.gbPrmAtuais.Controls.Add(Me.lblFirmwareVersion)
        Me.gbPrmAtuais.Controls.Add(Me.txtFirmwareVersion)
        Me.gbPrmAtuais.Location = New System.Drawing.Point(8, 86)
        Me.gbPrmAtuais.Name = "gbPrmAtuais"
        Me.gbPrmAtuais.Size = New System.Drawing.Size(204, 150)
        Me.gbPrmAtuais.TabIndex = 2
        Me.gbPrmAtuais.TabStop = False
        Me.gbPrmAtuais.Text = "Parâmetros Atuais Porta"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "ID:"
        '
        'txtAtualIDP1
        '
        Me.txtAtualIDP1.Location = New System.Drawing.Point(93, 21)
        Me.txtAtualIDP1.Name = "txtAtualIDP1"
        Me.txtAtualIDP1.ReadOnly = True
        Me.txtAtualIDP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP1.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Baud Rate:"
        '
        'txtAtualBaudRateP1
        '
        Me.txtAtualBaudRateP1.Location = New System.Drawing.Point(93, 53)
        Me.txtAtualBaudRateP1.Name = "txtAtualBaudRateP1"
        Me.txtAtualBaudRateP1.ReadOnly = True
        Me.txtAtualBaudRateP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP1.TabIndex = 1
        '
        'lblParP1
        '
        Me.lblParP1.AutoSize = True
        Me.lblParP1.Location = New System.Drawing.Point(10, 88)
        Me.lblParP1.Name = "lblParP1"
        Me.lblParP1.Text = "Paridade:"
        '
        'txtAtualParidadeP1
        '
        Me.txtAtualParidadeP1.Location = New System.Drawing.Point(93, 85)
        Me.txtAtualParidadeP1.Name = "txtAtualParidadeP1"
        Me.txtAtualParidadeP1.ReadOnly = True
        Me.txtAtualParidadeP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP1.TabIndex = 2
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.AutoSize = True
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(7, 120)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Text = "Versão firmware:"
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(93, 117)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.ReadOnly = True
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(93, 20)
        Me.txtFirmwareVersion.TabIndex = 3
        '
        'frmXJ102_Dwl_Up
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(222, 246)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.cmdUpload)
        Me.Controls.Add(Me.gbPrmAtuais)
        Me.Name = "frmXJ102_Dwl_Up"
        Me.Text = "XJ102 Comunicação"
        Me.gbPrmAtuais.ResumeLayout(False)
        Me.gbPrmAtuais.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents gbPrmAtuais As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtAtualIDP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAtualBaudRateP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblParP1 As System.Windows.Forms.Label
    Friend WithEvents txtAtualParidadeP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblFirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
End Class
