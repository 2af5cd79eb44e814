<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplash
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents tmrSplash As System.Windows.Forms.Timer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrSplash = New System.Windows.Forms.Timer(Me.components)
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblPlatform = New System.Windows.Forms.Label
        Me.lblCompanyProduct = New System.Windows.Forms.Label
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblDescricao = New System.Windows.Forms.Label
        Me.lblLANNETOR = New System.Windows.Forms.Label
        Me.lblCopyrights = New System.Windows.Forms.Label
        Me.lblBETA = New System.Windows.Forms.Label
        Me.lblBuild = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tmrSplash
        '
        Me.tmrSplash.Enabled = True
        Me.tmrSplash.Interval = 3000
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.SystemColors.Control
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(273, 531)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(236, 17)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Tag = "Copyright"
        Me.lblCopyright.Text = "Copyright LANNETOR Automação Industrial Ltda 2006"
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Location = New System.Drawing.Point(273, 549)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(161, 17)
        Me.lblCompany.TabIndex = 5
        Me.lblCompany.Tag = "Company"
        Me.lblCompany.Text = "Company"
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning.Location = New System.Drawing.Point(47, 575)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(457, 13)
        Me.lblWarning.TabIndex = 3
        Me.lblWarning.Tag = "Warning"
        Me.lblWarning.Text = "Warning"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(257, 163)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(219, 15)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Tag = "Version"
        Me.lblVersion.Text = "Versão"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPlatform
        '
        Me.lblPlatform.AutoSize = True
        Me.lblPlatform.BackColor = System.Drawing.Color.Transparent
        Me.lblPlatform.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPlatform.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlatform.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlatform.Location = New System.Drawing.Point(367, 122)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPlatform.Size = New System.Drawing.Size(109, 17)
        Me.lblPlatform.TabIndex = 7
        Me.lblPlatform.Tag = "Platform"
        Me.lblPlatform.Text = "Windows 8"
        Me.lblPlatform.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCompanyProduct
        '
        Me.lblCompanyProduct.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyProduct.Font = New System.Drawing.Font("Wide Latin", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyProduct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyProduct.Location = New System.Drawing.Point(105, 32)
        Me.lblCompanyProduct.Name = "lblCompanyProduct"
        Me.lblCompanyProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyProduct.Size = New System.Drawing.Size(98, 25)
        Me.lblCompanyProduct.TabIndex = 8
        Me.lblCompanyProduct.Tag = "CompanyProduct"
        Me.lblCompanyProduct.Text = "LANNETOR"
        '
        'lblProductName
        '
        Me.lblProductName.BackColor = System.Drawing.Color.Transparent
        Me.lblProductName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProductName.Font = New System.Drawing.Font("BankGothic Lt BT", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProductName.Location = New System.Drawing.Point(325, 80)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProductName.Size = New System.Drawing.Size(151, 19)
        Me.lblProductName.TabIndex = 9
        Me.lblProductName.Tag = "Product"
        Me.lblProductName.Text = "SellaTra"
        Me.lblProductName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDescricao
        '
        Me.lblDescricao.BackColor = System.Drawing.Color.Transparent
        Me.lblDescricao.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricao.Location = New System.Drawing.Point(281, 207)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(195, 62)
        Me.lblDescricao.TabIndex = 10
        Me.lblDescricao.Text = "Ferramenta de Configuração para Equipamentos LANNETOR"
        Me.lblDescricao.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLANNETOR
        '
        Me.lblLANNETOR.BackColor = System.Drawing.Color.Transparent
        Me.lblLANNETOR.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLANNETOR.Location = New System.Drawing.Point(194, 35)
        Me.lblLANNETOR.Name = "lblLANNETOR"
        Me.lblLANNETOR.Size = New System.Drawing.Size(282, 18)
        Me.lblLANNETOR.TabIndex = 11
        Me.lblLANNETOR.Text = " Automação Industrial Ltda"
        '
        'lblCopyrights
        '
        Me.lblCopyrights.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyrights.Font = New System.Drawing.Font("BankGothic Lt BT", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyrights.Location = New System.Drawing.Point(178, 284)
        Me.lblCopyrights.Name = "lblCopyrights"
        Me.lblCopyrights.Size = New System.Drawing.Size(298, 13)
        Me.lblCopyrights.TabIndex = 12
        Me.lblCopyrights.Text = "Copyright © 2015 - LANNETOR Automação"
        Me.lblCopyrights.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBETA
        '
        Me.lblBETA.BackColor = System.Drawing.Color.Transparent
        Me.lblBETA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBETA.Font = New System.Drawing.Font("BankGothic Lt BT", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBETA.ForeColor = System.Drawing.Color.Red
        Me.lblBETA.Location = New System.Drawing.Point(204, 69)
        Me.lblBETA.Name = "lblBETA"
        Me.lblBETA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBETA.Size = New System.Drawing.Size(130, 34)
        Me.lblBETA.TabIndex = 14
        Me.lblBETA.Tag = "Product"
        Me.lblBETA.Text = "BETA"
        Me.lblBETA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBuild
        '
        Me.lblBuild.AutoSize = True
        Me.lblBuild.BackColor = System.Drawing.Color.Transparent
        Me.lblBuild.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBuild.Font = New System.Drawing.Font("BankGothic Lt BT", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuild.ForeColor = System.Drawing.Color.Red
        Me.lblBuild.Location = New System.Drawing.Point(233, 122)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBuild.Size = New System.Drawing.Size(52, 16)
        Me.lblBuild.TabIndex = 15
        Me.lblBuild.Tag = "Platform"
        Me.lblBuild.Text = "Build"
        Me.lblBuild.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(488, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBuild)
        Me.Controls.Add(Me.lblBETA)
        Me.Controls.Add(Me.lblCopyrights)
        Me.Controls.Add(Me.lblLANNETOR)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblCompanyProduct)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblPlatform)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblWarning)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents lblCompany As System.Windows.Forms.Label
	Public WithEvents lblWarning As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblPlatform As System.Windows.Forms.Label
	Public WithEvents lblCompanyProduct As System.Windows.Forms.Label
	Public WithEvents lblProductName As System.Windows.Forms.Label
	Friend WithEvents lblDescricao As System.Windows.Forms.Label
	Friend WithEvents lblLANNETOR As System.Windows.Forms.Label
	Friend WithEvents lblCopyrights As System.Windows.Forms.Label
    Public WithEvents lblBETA As System.Windows.Forms.Label
    Public WithEvents lblBuild As System.Windows.Forms.Label
#End Region 
End Class
