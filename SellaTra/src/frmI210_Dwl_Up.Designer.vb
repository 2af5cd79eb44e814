<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmI210_Dwl_Up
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmI210_Dwl_Up))
        Me.gbPrmAtuais = New System.Windows.Forms.GroupBox
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox
        Me.lblFirmwareVersion = New System.Windows.Forms.Label
        Me.txtAtualParidadeP1 = New System.Windows.Forms.TextBox
        Me.txtAtualBaudRateP1 = New System.Windows.Forms.TextBox
        Me.txtAtualIDP1 = New System.Windows.Forms.TextBox
        Me.lblParP1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.picUpload = New System.Windows.Forms.PictureBox
        Me.cmdUpload = New System.Windows.Forms.Button
        Me.picDwl = New System.Windows.Forms.PictureBox
        Me.gbPrmAtuais.SuspendLayout()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbPrmAtuais
        '
        Me.gbPrmAtuais.Controls.Add(Me.txtFirmwareVersion)
        Me.gbPrmAtuais.Controls.Add(Me.lblFirmwareVersion)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualParidadeP1)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualBaudRateP1)
        Me.gbPrmAtuais.Controls.Add(Me.txtAtualIDP1)
        Me.gbPrmAtuais.Controls.Add(Me.lblParP1)
        Me.gbPrmAtuais.Controls.Add(Me.Label13)
        Me.gbPrmAtuais.Controls.Add(Me.Label14)
        Me.gbPrmAtuais.Location = New System.Drawing.Point(8, 139)
        Me.gbPrmAtuais.Name = "gbPrmAtuais"
        Me.gbPrmAtuais.Size = New System.Drawing.Size(204, 162)
        Me.gbPrmAtuais.TabIndex = 29
        Me.gbPrmAtuais.TabStop = False
        Me.gbPrmAtuais.Text = "Parâmetros Atuais Porta"
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.AcceptsReturn = True
        Me.txtFirmwareVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirmwareVersion.BackColor = System.Drawing.SystemColors.Control
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(93, 121)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.ReadOnly = True
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(72, 20)
        Me.txtFirmwareVersion.TabIndex = 17
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFirmwareVersion.AutoSize = True
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(7, 124)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Size = New System.Drawing.Size(85, 13)
        Me.lblFirmwareVersion.TabIndex = 15
        Me.lblFirmwareVersion.Text = "Versão firmware:"
        '
        'txtAtualParidadeP1
        '
        Me.txtAtualParidadeP1.AcceptsReturn = True
        Me.txtAtualParidadeP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP1.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidadeP1.Name = "txtAtualParidadeP1"
        Me.txtAtualParidadeP1.ReadOnly = True
        Me.txtAtualParidadeP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP1.TabIndex = 5
        '
        'txtAtualBaudRateP1
        '
        Me.txtAtualBaudRateP1.AcceptsReturn = True
        Me.txtAtualBaudRateP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP1.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRateP1.Name = "txtAtualBaudRateP1"
        Me.txtAtualBaudRateP1.ReadOnly = True
        Me.txtAtualBaudRateP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP1.TabIndex = 4
        '
        'txtAtualIDP1
        '
        Me.txtAtualIDP1.AcceptsReturn = True
        Me.txtAtualIDP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP1.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP1.Name = "txtAtualIDP1"
        Me.txtAtualIDP1.ReadOnly = True
        Me.txtAtualIDP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP1.TabIndex = 3
        '
        'lblParP1
        '
        Me.lblParP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParP1.AutoSize = True
        Me.lblParP1.Location = New System.Drawing.Point(12, 94)
        Me.lblParP1.Name = "lblParP1"
        Me.lblParP1.Size = New System.Drawing.Size(52, 13)
        Me.lblParP1.TabIndex = 2
        Me.lblParP1.Text = "Paridade:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Baud Rate:"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "ID:"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(66, 10)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(134, 26)
        Me.cmdDownload.TabIndex = 25
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'picUpload
        '
        Me.picUpload.Image = CType(resources.GetObject("picUpload.Image"), System.Drawing.Image)
        Me.picUpload.Location = New System.Drawing.Point(8, 79)
        Me.picUpload.Name = "picUpload"
        Me.picUpload.Size = New System.Drawing.Size(41, 41)
        Me.picUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUpload.TabIndex = 28
        Me.picUpload.TabStop = False
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(66, 90)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(134, 26)
        Me.cmdUpload.TabIndex = 26
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'picDwl
        '
        Me.picDwl.Image = CType(resources.GetObject("picDwl.Image"), System.Drawing.Image)
        Me.picDwl.Location = New System.Drawing.Point(8, 5)
        Me.picDwl.Name = "picDwl"
        Me.picDwl.Size = New System.Drawing.Size(41, 41)
        Me.picDwl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDwl.TabIndex = 27
        Me.picDwl.TabStop = False
        '
        'frmI210_Dwl_Up
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(231, 316)
        Me.Controls.Add(Me.gbPrmAtuais)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.picUpload)
        Me.Controls.Add(Me.cmdUpload)
        Me.Controls.Add(Me.picDwl)
        Me.Name = "frmI210_Dwl_Up"
        Me.Text = "I210 Comunicação"
        Me.gbPrmAtuais.ResumeLayout(False)
        Me.gbPrmAtuais.PerformLayout()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbPrmAtuais As System.Windows.Forms.GroupBox
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblFirmwareVersion As System.Windows.Forms.Label
    Friend WithEvents txtAtualParidadeP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualBaudRateP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualIDP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblParP1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents picUpload As System.Windows.Forms.PictureBox
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents picDwl As System.Windows.Forms.PictureBox
End Class
