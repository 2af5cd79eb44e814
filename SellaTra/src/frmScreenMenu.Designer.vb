<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenMenu))
        Me.gbEditar = New System.Windows.Forms.GroupBox
        Me.txtTexto = New System.Windows.Forms.TextBox
        Me.txtLimMax = New System.Windows.Forms.TextBox
        Me.txtLimMin = New System.Windows.Forms.TextBox
        Me.lblTexto = New System.Windows.Forms.Label
        Me.lblLimMax = New System.Windows.Forms.Label
        Me.lblLimMin = New System.Windows.Forms.Label
        Me.cmbGetVariable = New MTGCComboBox
        Me.lblVar = New System.Windows.Forms.Label
        Me.chkAnimate = New System.Windows.Forms.CheckBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.gbEditar.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbEditar
        '
        Me.gbEditar.Controls.Add(Me.txtTexto)
        Me.gbEditar.Controls.Add(Me.txtLimMax)
        Me.gbEditar.Controls.Add(Me.txtLimMin)
        Me.gbEditar.Controls.Add(Me.lblTexto)
        Me.gbEditar.Controls.Add(Me.lblLimMax)
        Me.gbEditar.Controls.Add(Me.lblLimMin)
        Me.gbEditar.Controls.Add(Me.cmbGetVariable)
        Me.gbEditar.Controls.Add(Me.lblVar)
        Me.gbEditar.Location = New System.Drawing.Point(12, 39)
        Me.gbEditar.Name = "gbEditar"
        Me.gbEditar.Size = New System.Drawing.Size(260, 143)
        Me.gbEditar.TabIndex = 0
        Me.gbEditar.TabStop = False
        '
        'txtTexto
        '
        Me.txtTexto.Location = New System.Drawing.Point(94, 110)
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(157, 20)
        Me.txtTexto.TabIndex = 31
        '
        'txtLimMax
        '
        Me.txtLimMax.Location = New System.Drawing.Point(94, 84)
        Me.txtLimMax.Name = "txtLimMax"
        Me.txtLimMax.Size = New System.Drawing.Size(157, 20)
        Me.txtLimMax.TabIndex = 30
        '
        'txtLimMin
        '
        Me.txtLimMin.Location = New System.Drawing.Point(94, 58)
        Me.txtLimMin.Name = "txtLimMin"
        Me.txtLimMin.Size = New System.Drawing.Size(157, 20)
        Me.txtLimMin.TabIndex = 29
        '
        'lblTexto
        '
        Me.lblTexto.AutoSize = True
        Me.lblTexto.Location = New System.Drawing.Point(15, 111)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(37, 13)
        Me.lblTexto.TabIndex = 28
        Me.lblTexto.Text = "Texto:"
        '
        'lblLimMax
        '
        Me.lblLimMax.AutoSize = True
        Me.lblLimMax.Location = New System.Drawing.Point(15, 89)
        Me.lblLimMax.Name = "lblLimMax"
        Me.lblLimMax.Size = New System.Drawing.Size(60, 13)
        Me.lblLimMax.TabIndex = 27
        Me.lblLimMax.Text = "Limite Max:"
        '
        'lblLimMin
        '
        Me.lblLimMin.AutoSize = True
        Me.lblLimMin.Location = New System.Drawing.Point(15, 61)
        Me.lblLimMin.Name = "lblLimMin"
        Me.lblLimMin.Size = New System.Drawing.Size(57, 13)
        Me.lblLimMin.TabIndex = 26
        Me.lblLimMin.Text = "Limite Min:"
        '
        'cmbGetVariable
        '
        Me.cmbGetVariable.ArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cmbGetVariable.ArrowColor = System.Drawing.Color.Black
        Me.cmbGetVariable.BindedControl = CType(resources.GetObject("cmbGetVariable.BindedControl"), MTGCComboBox.ControlloAssociato)
        Me.cmbGetVariable.BorderStyle = MTGCComboBox.TipiBordi.NoBorder
        Me.cmbGetVariable.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbGetVariable.ColumnNum = 2
        Me.cmbGetVariable.ColumnWidth = "100; 100"
        Me.cmbGetVariable.DisabledArrowBoxColor = System.Drawing.SystemColors.Control
        Me.cmbGetVariable.DisabledArrowColor = System.Drawing.Color.LightGray
        Me.cmbGetVariable.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.cmbGetVariable.DisabledBorderColor = System.Drawing.SystemColors.InactiveBorder
        Me.cmbGetVariable.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbGetVariable.DisplayMember = "Text"
        Me.cmbGetVariable.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGetVariable.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmbGetVariable.DropDownForeColor = System.Drawing.Color.Black
        Me.cmbGetVariable.DropDownStyle = MTGCComboBox.CustomDropDownStyle.Normal
        Me.cmbGetVariable.DropDownWidth = 200
        Me.cmbGetVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGetVariable.GridLineColor = System.Drawing.Color.LightGray
        Me.cmbGetVariable.GridLineHorizontal = True
        Me.cmbGetVariable.GridLineVertical = True
        Me.cmbGetVariable.LoadingType = MTGCComboBox.CaricamentoCombo.LoadFromDB
        Me.cmbGetVariable.Location = New System.Drawing.Point(94, 30)
        Me.cmbGetVariable.ManagingFastMouseMoving = True
        Me.cmbGetVariable.ManagingFastMouseMovingInterval = 30
        Me.cmbGetVariable.Name = "cmbGetVariable"
        Me.cmbGetVariable.SelectedItem = Nothing
        Me.cmbGetVariable.SelectedValue = Nothing
        Me.cmbGetVariable.Size = New System.Drawing.Size(157, 22)
        Me.cmbGetVariable.TabIndex = 25
        '
        'lblVar
        '
        Me.lblVar.AutoSize = True
        Me.lblVar.Location = New System.Drawing.Point(15, 30)
        Me.lblVar.Name = "lblVar"
        Me.lblVar.Size = New System.Drawing.Size(48, 13)
        Me.lblVar.TabIndex = 0
        Me.lblVar.Text = "Variável:"
        '
        'chkAnimate
        '
        Me.chkAnimate.AutoSize = True
        Me.chkAnimate.Location = New System.Drawing.Point(12, 12)
        Me.chkAnimate.Name = "chkAnimate"
        Me.chkAnimate.Size = New System.Drawing.Size(101, 17)
        Me.chkAnimate.TabIndex = 1
        Me.chkAnimate.Text = "Objeto Animado"
        Me.chkAnimate.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(181, 188)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(91, 25)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'frmScreenMenu
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 225)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkAnimate)
        Me.Controls.Add(Me.gbEditar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScreenMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propriedade Objeto"
        Me.gbEditar.ResumeLayout(False)
        Me.gbEditar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbEditar As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnimate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents lblVar As System.Windows.Forms.Label
    Friend WithEvents cmbGetVariable As MTGCComboBox
    Friend WithEvents lblLimMax As System.Windows.Forms.Label
    Friend WithEvents lblLimMin As System.Windows.Forms.Label
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents txtLimMax As System.Windows.Forms.TextBox
    Friend WithEvents txtLimMin As System.Windows.Forms.TextBox
    Friend WithEvents lblTexto As System.Windows.Forms.Label

End Class
