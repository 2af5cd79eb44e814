<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDL200_MonitoraStatus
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
        Me.gbStatusR1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra1 = FunWidgetLampada("VbWidgetSRegra1", 40, 18)
        Me.lblStatusRegra1 = New System.Windows.Forms.Label
        Me.gbStatusR2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra2 = FunWidgetLampada("VbWidgetSRegra2", 40, 18)
        Me.lblStatusRegra2 = New System.Windows.Forms.Label
        Me.gbStatusR3 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra3 = FunWidgetLampada("VbWidgetSRegra3", 40, 18)
        Me.lblStatusRegra3 = New System.Windows.Forms.Label
        Me.gbStatusR4 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra4 = FunWidgetLampada("VbWidgetSRegra4", 40, 18)
        Me.lblStatusRegra4 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'gbStatusR1
        '
        Me.lblStatusRegra1.Location = New System.Drawing.Point(6, 64)
        Me.lblStatusRegra1.Name = "lblStatusRegra1"
        Me.lblStatusRegra1.Size = New System.Drawing.Size(114, 13)
        Me.lblStatusRegra1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.gbStatusR1.Controls.Add(Me.VbWidgetSRegra1)
        Me.gbStatusR1.Controls.Add(Me.lblStatusRegra1)
        Me.gbStatusR1.Location = New System.Drawing.Point(7, 12)
        Me.gbStatusR1.Name = "gbStatusR1"
        Me.gbStatusR1.Size = New System.Drawing.Size(126, 86)
        Me.gbStatusR1.TabIndex = 0
        Me.gbStatusR1.TabStop = False
        Me.gbStatusR1.Text = "Status Log Regra 1"
        '
        'gbStatusR2
        '
        Me.lblStatusRegra2.Location = New System.Drawing.Point(6, 64)
        Me.lblStatusRegra2.Name = "lblStatusRegra2"
        Me.lblStatusRegra2.Size = New System.Drawing.Size(114, 13)
        Me.lblStatusRegra2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.gbStatusR2.Controls.Add(Me.VbWidgetSRegra2)
        Me.gbStatusR2.Controls.Add(Me.lblStatusRegra2)
        Me.gbStatusR2.Location = New System.Drawing.Point(139, 12)
        Me.gbStatusR2.Name = "gbStatusR2"
        Me.gbStatusR2.Size = New System.Drawing.Size(126, 86)
        Me.gbStatusR2.TabIndex = 1
        Me.gbStatusR2.TabStop = False
        Me.gbStatusR2.Text = "Status Log Regra 2"
        '
        'gbStatusR3
        '
        Me.lblStatusRegra3.Location = New System.Drawing.Point(6, 64)
        Me.lblStatusRegra3.Name = "lblStatusRegra3"
        Me.lblStatusRegra3.Size = New System.Drawing.Size(114, 13)
        Me.lblStatusRegra3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.gbStatusR3.Controls.Add(Me.VbWidgetSRegra3)
        Me.gbStatusR3.Controls.Add(Me.lblStatusRegra3)
        Me.gbStatusR3.Location = New System.Drawing.Point(271, 12)
        Me.gbStatusR3.Name = "gbStatusR3"
        Me.gbStatusR3.Size = New System.Drawing.Size(126, 86)
        Me.gbStatusR3.TabIndex = 2
        Me.gbStatusR3.TabStop = False
        Me.gbStatusR3.Text = "Status Log Regra 3"
        '
        'gbStatusR4
        '
        Me.lblStatusRegra4.Location = New System.Drawing.Point(6, 64)
        Me.lblStatusRegra4.Name = "lblStatusRegra4"
        Me.lblStatusRegra4.Size = New System.Drawing.Size(114, 13)
        Me.lblStatusRegra4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.gbStatusR4.Controls.Add(Me.VbWidgetSRegra4)
        Me.gbStatusR4.Controls.Add(Me.lblStatusRegra4)
        Me.gbStatusR4.Location = New System.Drawing.Point(403, 12)
        Me.gbStatusR4.Name = "gbStatusR4"
        Me.gbStatusR4.Size = New System.Drawing.Size(126, 86)
        Me.gbStatusR4.TabIndex = 3
        Me.gbStatusR4.TabStop = False
        Me.gbStatusR4.Text = "Status Log Regra 4"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(448, 106)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmDL200_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 142)
        Me.Controls.Add(Me.gbStatusR1)
        Me.Controls.Add(Me.gbStatusR2)
        Me.Controls.Add(Me.gbStatusR3)
        Me.Controls.Add(Me.gbStatusR4)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDL200_MonitoraStatus"
        Me.Text = "DL200 Status"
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

    Friend WithEvents gbStatusR1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra1 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra2 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra3 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra4 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
