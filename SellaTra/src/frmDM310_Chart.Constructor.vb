Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.System
Imports Nevron.UI.WinForm.Controls
Imports System.Drawing.Drawing2D

Partial Public Class frmDM310_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
    Dim horzAxisCursor As New NAxisCursor, vertAxisCursor As New NAxisCursor

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This form becomes a child window of frmMain, which must be an MDI container or the
        ' assignment throws. The parent is shown right after so the child has a visible host.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Runs after InitializeComponent, so the designer-created controls already exist here.
        Initialize()
        ' "HH" is a 24-hour clock, so 14:05:09 shows as 14:05:09. Both labels
        ' start at the same moment.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool

    End Sub

End Class
