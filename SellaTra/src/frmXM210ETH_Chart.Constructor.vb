Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Data
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmXM210ETH_Chart
    Inherits System.Windows.Forms.Form

    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton

    ' Instancia de los cursores de manipulacion de las graficas'

    Dim horzAxisCursor As New NAxisCursor ' Cursor horizontal de las lineas '
    ''' <summary>
    ''' Both axis cursors come from field initializers, which run before the constructor body, so
    ''' they already exist when Initialize is called.
    ''' </summary>
    Dim vertAxisCursor As New NAxisCursor ' Cursor vertical de las lineas '

    Public Sub New()

        ' Llamada al diseñador de windows form '

        InitializeComponent()

        ' Carga del formulario principal y propiedades '
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Inicialización '

        Call Initialize()

        ' Propiedades '

        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        ' Both labels start with the same time.
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' Inicializacion de las variables de graficas

        m_DataCursorTool = New NDataCursorTool()
        ' Initialize runs before these two assignments, so during Initialize both tools are still
        ' Nothing.
        m_DataZoomTool = New NDataZoomTool()

        ' Agrega  cualquier inicialización después de la llamada a InitializeComponent()

    End Sub
End Class
