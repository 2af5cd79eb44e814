<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSD3000_GrafBRIX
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
        Me.m_ChartControlBrix = New Nevron.Chart.WinForm.NChartControl()
        Me.SuspendLayout()
        '
        'm_ChartControlBrix
        '
        Me.m_ChartControlBrix.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControlBrix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.m_ChartControlBrix.Location = New System.Drawing.Point(0, 0)
        Me.m_ChartControlBrix.Name = "m_ChartControlBrix"
        Me.m_ChartControlBrix.Size = New System.Drawing.Size(600, 400)
        Me.m_ChartControlBrix.TabIndex = 0
        '
        'frmSD3000_GrafBRIX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.m_ChartControlBrix)
        Me.Name = "frmSD3000_GrafBRIX"
        Me.Text = "Gráfico Brix"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents m_ChartControlBrix As Nevron.Chart.WinForm.NChartControl
End Class
