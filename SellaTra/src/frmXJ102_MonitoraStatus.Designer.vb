<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXJ102_MonitoraStatus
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
        Dim intAlarme As Integer
        Dim lblAlarme As System.Windows.Forms.Label
        Me.gbAlarmes = New System.Windows.Forms.GroupBox
        Me.gbStatusFalha = New System.Windows.Forms.GroupBox
        Me.lblStatusMem = New System.Windows.Forms.Label
        Me.lblStatusSensor = New System.Windows.Forms.Label
        Me.gbReles = New System.Windows.Forms.GroupBox
        Me.lblRele1 = New System.Windows.Forms.Label
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbAlarmes.SuspendLayout()
        Me.gbStatusFalha.SuspendLayout()
        Me.gbReles.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAlarmes: lamps of alarms 1 to 16, two rows of eight
        '
        For intAlarme = 1 To 16
            lblAlarme = New System.Windows.Forms.Label
            lblAlarme.Location = New System.Drawing.Point(8 + ((intAlarme - 1) Mod 8) * 50, 18 + ((intAlarme - 1) \ 8) * 62)
            lblAlarme.Size = New System.Drawing.Size(46, 13)
            lblAlarme.Text = "Al " & intAlarme
            lblAlarme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            fwdgAlarme(intAlarme) = FunWidgetLampada("VbWidgetAl" & intAlarme, 8 + ((intAlarme - 1) Mod 8) * 50, 32 + ((intAlarme - 1) \ 8) * 62)
            Me.gbAlarmes.Controls.Add(lblAlarme)
            Me.gbAlarmes.Controls.Add(fwdgAlarme(intAlarme))
        Next
        Me.gbAlarmes.Location = New System.Drawing.Point(7, 12)
        Me.gbAlarmes.Name = "gbAlarmes"
        Me.gbAlarmes.Size = New System.Drawing.Size(412, 144)
        Me.gbAlarmes.TabIndex = 0
        Me.gbAlarmes.TabStop = False
        Me.gbAlarmes.Text = "Alarmes"
        '
        'gbStatusFalha
        '
        Me.VbWidgetStatusMem = FunWidgetLampada("VbWidgetStatusMem", 10, 32)
        Me.VbWidgetStatusSensor = FunWidgetLampada("VbWidgetStatusSensor", 66, 32)
        Me.lblStatusMem.Location = New System.Drawing.Point(6, 18)
        Me.lblStatusMem.Name = "lblStatusMem"
        Me.lblStatusMem.Size = New System.Drawing.Size(54, 13)
        Me.lblStatusMem.Text = "Memória"
        Me.lblStatusSensor.Location = New System.Drawing.Point(62, 18)
        Me.lblStatusSensor.Name = "lblStatusSensor"
        Me.lblStatusSensor.Size = New System.Drawing.Size(54, 13)
        Me.lblStatusSensor.Text = "Sensor"
        Me.gbStatusFalha.Controls.Add(Me.lblStatusMem)
        Me.gbStatusFalha.Controls.Add(Me.VbWidgetStatusMem)
        Me.gbStatusFalha.Controls.Add(Me.lblStatusSensor)
        Me.gbStatusFalha.Controls.Add(Me.VbWidgetStatusSensor)
        Me.gbStatusFalha.Location = New System.Drawing.Point(7, 162)
        Me.gbStatusFalha.Name = "gbStatusFalha"
        Me.gbStatusFalha.Size = New System.Drawing.Size(124, 82)
        Me.gbStatusFalha.TabIndex = 1
        Me.gbStatusFalha.TabStop = False
        Me.gbStatusFalha.Text = "Status Falha"
        '
        'gbReles
        '
        Me.VbWidgetRele1 = FunWidgetLampada("VbWidgetRele1", 10, 32)
        Me.lblRele1.Location = New System.Drawing.Point(6, 18)
        Me.lblRele1.Name = "lblRele1"
        Me.lblRele1.Size = New System.Drawing.Size(54, 13)
        Me.lblRele1.Text = "Rele 1"
        Me.cmdResetRele1.Location = New System.Drawing.Point(66, 15)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 0
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        Me.cmdForceRele1.Location = New System.Drawing.Point(66, 48)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 1
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        Me.gbReles.Controls.Add(Me.lblRele1)
        Me.gbReles.Controls.Add(Me.VbWidgetRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele1)
        Me.gbReles.Controls.Add(Me.cmdForceRele1)
        Me.gbReles.Location = New System.Drawing.Point(137, 162)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(160, 82)
        Me.gbReles.TabIndex = 2
        Me.gbReles.TabStop = False
        Me.gbReles.Text = "Reles"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(336, 215)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmXJ102_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 252)
        Me.Controls.Add(Me.gbAlarmes)
        Me.Controls.Add(Me.gbStatusFalha)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmXJ102_MonitoraStatus"
        Me.Text = "XJ102 Status"
        Me.gbAlarmes.ResumeLayout(False)
        Me.gbStatusFalha.ResumeLayout(False)
        Me.gbReles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' A status lamp like the other status screens': one StopLight with one bulb, red when active.
    ''' </summary>
    Private Function FunWidgetLampada(ByVal pstrNome As String, ByVal pintX As Integer, ByVal pintY As Integer) As GraphicsServer.GSNet.Widgets.VBWidgetWin
        Dim wdgLampada As New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Dim stpLampada As New GraphicsServer.GSNet.Widgets.StopLight
        Dim bulLampada As New GraphicsServer.GSNet.Widgets.Bulb

        CType(wdgLampada, System.ComponentModel.ISupportInitialize).BeginInit()
        wdgLampada.EnableCopyButton = False
        wdgLampada.EnablePrintButton = False
        wdgLampada.EnableSaveButton = False
        wdgLampada.Enabled = False
        wdgLampada.Location = New System.Drawing.Point(pintX, pintY)
        wdgLampada.Name = pstrNome
        wdgLampada.Size = New System.Drawing.Size(46, 40)
        bulLampada.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        bulLampada.ActiveFill.Color = System.Drawing.Color.Red
        bulLampada.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SolidColor
        bulLampada.InactiveFill.Color = System.Drawing.Color.Gainsboro
        stpLampada.BulbList.Add(bulLampada)
        stpLampada.Location = New System.Drawing.Point(-18, -18)
        stpLampada.Size = New System.Drawing.Size(79, 77)
        wdgLampada.Widget.DeviceList.Add(stpLampada)
        wdgLampada.Widget.Size = New System.Drawing.Size(100, 100)
        CType(wdgLampada, System.ComponentModel.ISupportInitialize).EndInit()
        Return wdgLampada
    End Function

    Friend fwdgAlarme(16) As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarmes As System.Windows.Forms.GroupBox
    Friend WithEvents gbStatusFalha As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusMem As System.Windows.Forms.Label
    Friend WithEvents VbWidgetStatusMem As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusSensor As System.Windows.Forms.Label
    Friend WithEvents VbWidgetStatusSensor As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents lblRele1 As System.Windows.Forms.Label
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
