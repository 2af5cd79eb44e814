Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKM710Chart_teste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKM710Chart_teste))
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.cmdParar = New System.Windows.Forms.Button()
        Me.chkMarcador = New System.Windows.Forms.CheckBox()
        Me.chkValor = New System.Windows.Forms.CheckBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.ShowScrollbarCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.AutoSmallChangeCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.BottomAxisPageSizeNumericUpDown = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.SmallChangeNumericUpDown = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.StartDateTimePicker = New Nevron.UI.WinForm.Controls.NDateTimePicker()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.MinuteCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.DayCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.SecondCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.HourCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        CType(Me.BottomAxisPageSizeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallChangeNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartControl
        '
        Me.chartControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartControl.AutoRefresh = False
        Me.chartControl.BackColor = System.Drawing.SystemColors.Control
        Me.chartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.chartControl.Location = New System.Drawing.Point(-1, -1)
        Me.chartControl.Name = "chartControl"
        Me.chartControl.Size = New System.Drawing.Size(602, 502)
        Me.chartControl.State = CType(resources.GetObject("chartControl.State"), Nevron.Chart.WinForm.NState)
        Me.chartControl.TabIndex = 14
        Me.chartControl.Text = "NChartControl1"
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(743, 148)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 15
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(743, 181)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 16
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'chkMarcador
        '
        Me.chkMarcador.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMarcador.AutoSize = True
        Me.chkMarcador.Location = New System.Drawing.Point(610, 202)
        Me.chkMarcador.Name = "chkMarcador"
        Me.chkMarcador.Size = New System.Drawing.Size(71, 17)
        Me.chkMarcador.TabIndex = 17
        Me.chkMarcador.Text = "Marcador"
        Me.chkMarcador.UseVisualStyleBackColor = True
        '
        'chkValor
        '
        Me.chkValor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkValor.AutoSize = True
        Me.chkValor.Location = New System.Drawing.Point(610, 225)
        Me.chkValor.Name = "chkValor"
        Me.chkValor.Size = New System.Drawing.Size(87, 17)
        Me.chkValor.TabIndex = 18
        Me.chkValor.Text = "Mostrar valor"
        Me.chkValor.UseVisualStyleBackColor = True
        '
        'label11
        '
        Me.label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label11.Location = New System.Drawing.Point(607, 80)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(66, 16)
        Me.label11.TabIndex = 21
        Me.label11.Text = "Data:"
        '
        'label14
        '
        Me.label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label14.Location = New System.Drawing.Point(604, 16)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(107, 16)
        Me.label14.TabIndex = 19
        Me.label14.Text = "Janela (em minutos)"
        '
        'label4
        '
        Me.label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label4.Location = New System.Drawing.Point(604, 46)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(130, 16)
        Me.label4.TabIndex = 25
        Me.label4.Text = "Passo Janela:"
        '
        'ShowScrollbarCheckBox
        '
        Me.ShowScrollbarCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowScrollbarCheckBox.ButtonProperties.BorderOffset = 2
        Me.ShowScrollbarCheckBox.Location = New System.Drawing.Point(610, 142)
        Me.ShowScrollbarCheckBox.Name = "ShowScrollbarCheckBox"
        Me.ShowScrollbarCheckBox.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Blue
        Me.ShowScrollbarCheckBox.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.MenuText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Black
        Me.ShowScrollbarCheckBox.Palette.SecondaryBorder = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ShowScrollbarCheckBox.Palette.WindowText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ShowScrollbarCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.ShowScrollbarCheckBox.TabIndex = 28
        Me.ShowScrollbarCheckBox.Text = "Show Scrollbar"
        '
        'AutoSmallChangeCheckBox
        '
        Me.AutoSmallChangeCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AutoSmallChangeCheckBox.ButtonProperties.BorderOffset = 2
        Me.AutoSmallChangeCheckBox.Location = New System.Drawing.Point(610, 172)
        Me.AutoSmallChangeCheckBox.Name = "AutoSmallChangeCheckBox"
        Me.AutoSmallChangeCheckBox.Size = New System.Drawing.Size(127, 24)
        Me.AutoSmallChangeCheckBox.TabIndex = 30
        Me.AutoSmallChangeCheckBox.Text = "Auto Small Change"
        '
        'BottomAxisPageSizeNumericUpDown
        '
        Me.BottomAxisPageSizeNumericUpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomAxisPageSizeNumericUpDown.Location = New System.Drawing.Point(743, 12)
        Me.BottomAxisPageSizeNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.BottomAxisPageSizeNumericUpDown.Name = "BottomAxisPageSizeNumericUpDown"
        Me.BottomAxisPageSizeNumericUpDown.Size = New System.Drawing.Size(67, 20)
        Me.BottomAxisPageSizeNumericUpDown.TabIndex = 31
        Me.BottomAxisPageSizeNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'SmallChangeNumericUpDown
        '
        Me.SmallChangeNumericUpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SmallChangeNumericUpDown.Location = New System.Drawing.Point(743, 42)
        Me.SmallChangeNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SmallChangeNumericUpDown.Name = "SmallChangeNumericUpDown"
        Me.SmallChangeNumericUpDown.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Blue
        Me.SmallChangeNumericUpDown.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.MenuText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Black
        Me.SmallChangeNumericUpDown.Palette.SecondaryBorder = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.SmallChangeNumericUpDown.Palette.WindowText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SmallChangeNumericUpDown.Size = New System.Drawing.Size(67, 20)
        Me.SmallChangeNumericUpDown.TabIndex = 32
        Me.SmallChangeNumericUpDown.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'StartDateTimePicker
        '
        Me.StartDateTimePicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StartDateTimePicker.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.StartDateTimePicker.CalendarForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StartDateTimePicker.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.StartDateTimePicker.CalendarTitleBackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.StartDateTimePicker.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.StartDateTimePicker.CalendarTrailingForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.StartDateTimePicker.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StartDateTimePicker.Location = New System.Drawing.Point(610, 99)
        Me.StartDateTimePicker.Name = "StartDateTimePicker"
        Me.StartDateTimePicker.Size = New System.Drawing.Size(195, 21)
        Me.StartDateTimePicker.TabIndex = 33
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(743, 214)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 34
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'MinuteCheckBox
        '
        Me.MinuteCheckBox.ButtonProperties.BorderOffset = 2
        Me.MinuteCheckBox.Location = New System.Drawing.Point(607, 275)
        Me.MinuteCheckBox.Name = "MinuteCheckBox"
        Me.MinuteCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MinuteCheckBox.TabIndex = 39
        Me.MinuteCheckBox.Text = "Minute"
        '
        'DayCheckBox
        '
        Me.DayCheckBox.ButtonProperties.BorderOffset = 2
        Me.DayCheckBox.Location = New System.Drawing.Point(607, 305)
        Me.DayCheckBox.Name = "DayCheckBox"
        Me.DayCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.DayCheckBox.TabIndex = 40
        Me.DayCheckBox.Text = "Day"
        '
        'SecondCheckBox
        '
        Me.SecondCheckBox.ButtonProperties.BorderOffset = 2
        Me.SecondCheckBox.Location = New System.Drawing.Point(717, 275)
        Me.SecondCheckBox.Name = "SecondCheckBox"
        Me.SecondCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.SecondCheckBox.TabIndex = 41
        Me.SecondCheckBox.Text = "Second"
        '
        'HourCheckBox
        '
        Me.HourCheckBox.ButtonProperties.BorderOffset = 2
        Me.HourCheckBox.Location = New System.Drawing.Point(717, 305)
        Me.HourCheckBox.Name = "HourCheckBox"
        Me.HourCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.HourCheckBox.TabIndex = 42
        Me.HourCheckBox.Text = "Hour"
        '
        'frmKM710Chart_teste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 513)
        Me.Controls.Add(Me.HourCheckBox)
        Me.Controls.Add(Me.SecondCheckBox)
        Me.Controls.Add(Me.DayCheckBox)
        Me.Controls.Add(Me.MinuteCheckBox)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.StartDateTimePicker)
        Me.Controls.Add(Me.SmallChangeNumericUpDown)
        Me.Controls.Add(Me.BottomAxisPageSizeNumericUpDown)
        Me.Controls.Add(Me.AutoSmallChangeCheckBox)
        Me.Controls.Add(Me.ShowScrollbarCheckBox)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.label14)
        Me.Controls.Add(Me.chkValor)
        Me.Controls.Add(Me.chkMarcador)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.chartControl)
        Me.Name = "frmKM710Chart"
        Me.Text = "KM710"
        CType(Me.BottomAxisPageSizeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallChangeNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents chkMarcador As System.Windows.Forms.CheckBox
    Friend WithEvents chkValor As System.Windows.Forms.CheckBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents ShowScrollbarCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents AutoSmallChangeCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents BottomAxisPageSizeNumericUpDown As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents SmallChangeNumericUpDown As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents StartDateTimePicker As Nevron.UI.WinForm.Controls.NDateTimePicker
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Private WithEvents MinuteCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents DayCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents SecondCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents HourCheckBox As Nevron.UI.WinForm.Controls.NCheckBox

End Class
