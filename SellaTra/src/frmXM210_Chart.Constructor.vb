Partial Public Class frmXM210_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton

    Dim horzAxisCursor As New Nevron.Chart.NAxisCursor
    Dim vertAxisCursor As New Nevron.Chart.NAxisCursor

    ''' <summary>
    ''' Makes the form a child window of frmMain and shows that parent, so opening this chart also
    ''' brings up the main window.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Runs after InitializeComponent, so the designer-created controls already exist when it
        ' is called.
        Me.Initialize()

        ' Both labels start at the same moment.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool
    End Sub

End Class
