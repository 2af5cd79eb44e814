<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTesteChar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTesteChar))
        Me.NChartControl1 = New Nevron.Chart.WinForm.NChartControl
        Me.SuspendLayout()
        '
        'NChartControl1
        '
        Me.NChartControl1.AutoRefresh = False
        Me.NChartControl1.BackColor = System.Drawing.SystemColors.Control
        Me.NChartControl1.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.NChartControl1.Location = New System.Drawing.Point(21, 16)
        Me.NChartControl1.Name = "NChartControl1"
        Me.NChartControl1.Size = New System.Drawing.Size(509, 400)
        Me.NChartControl1.State = CType(resources.GetObject("NChartControl1.State"), Nevron.Chart.WinForm.NState)
        Me.NChartControl1.TabIndex = 0
        Me.NChartControl1.Text = "NChartControl1"
        '
        'frmTesteChar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 434)
        Me.Controls.Add(Me.NChartControl1)
        Me.Name = "frmTesteChar"
        Me.Text = "frmTesteChar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NChartControl1 As Nevron.Chart.WinForm.NChartControl
End Class
