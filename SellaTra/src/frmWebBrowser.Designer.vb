<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebBrowser))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Strip_Back = New System.Windows.Forms.ToolStripButton()
        Me.Strip_Forward = New System.Windows.Forms.ToolStripButton()
        Me.Strip_Print = New System.Windows.Forms.ToolStripButton()
        Me.Strip_txtURL = New System.Windows.Forms.ToolStripTextBox()
        Me.Strip_PrgBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Strip_StatusText = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 28)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(631, 356)
        Me.WebBrowser1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Strip_Back, Me.Strip_Forward, Me.Strip_Print, Me.Strip_txtURL, Me.Strip_PrgBar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(631, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Strip_Back
        '
        Me.Strip_Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Strip_Back.Image = CType(resources.GetObject("Strip_Back.Image"), System.Drawing.Image)
        Me.Strip_Back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Strip_Back.Name = "Strip_Back"
        Me.Strip_Back.Size = New System.Drawing.Size(23, 22)
        Me.Strip_Back.Text = "Voltar"
        '
        'Strip_Forward
        '
        Me.Strip_Forward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Strip_Forward.Image = CType(resources.GetObject("Strip_Forward.Image"), System.Drawing.Image)
        Me.Strip_Forward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Strip_Forward.Name = "Strip_Forward"
        Me.Strip_Forward.Size = New System.Drawing.Size(23, 22)
        Me.Strip_Forward.Text = "Avançar"
        '
        'Strip_Print
        '
        Me.Strip_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Strip_Print.Image = CType(resources.GetObject("Strip_Print.Image"), System.Drawing.Image)
        Me.Strip_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Strip_Print.Name = "Strip_Print"
        Me.Strip_Print.Size = New System.Drawing.Size(23, 22)
        Me.Strip_Print.Text = "Imprimir"
        '
        'Strip_txtURL
        '
        Me.Strip_txtURL.Name = "Strip_txtURL"
        Me.Strip_txtURL.Size = New System.Drawing.Size(300, 25)
        '
        'Strip_PrgBar
        '
        Me.Strip_PrgBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Strip_PrgBar.AutoSize = False
        Me.Strip_PrgBar.Name = "Strip_PrgBar"
        Me.Strip_PrgBar.Size = New System.Drawing.Size(120, 15)
        Me.Strip_PrgBar.Step = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Strip_StatusText})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 383)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(631, 25)
        Me.ToolStrip2.TabIndex = 5
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'Strip_StatusText
        '
        Me.Strip_StatusText.Name = "Strip_StatusText"
        Me.Strip_StatusText.Size = New System.Drawing.Size(0, 22)
        '
        'frmWebBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 408)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "frmWebBrowser"
        Me.Text = "www.vendor.example"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Strip_Back As System.Windows.Forms.ToolStripButton
    Friend WithEvents Strip_txtURL As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Strip_Forward As System.Windows.Forms.ToolStripButton
    Friend WithEvents Strip_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents Strip_PrgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Strip_StatusText As System.Windows.Forms.ToolStripLabel
End Class
