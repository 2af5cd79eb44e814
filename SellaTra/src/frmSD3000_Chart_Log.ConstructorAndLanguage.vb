' Builds a chart-logging form and applies its localized captions. The constructor first calls
' InitializeComponent, which must run first because every later step touches the controls it
' creates. It then attaches the form as an MDI child of frmMain, runs Initialize, stamps both time
' labels with the current clock, and creates the data cursor and zoom tools. It ends by calling
' sub_UpdateLanguage_frmSD3000_Chart_Log. That method looks up each caption with GetStrings, using
' a fixed base index plus gintLanguage.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports VBChart
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.Shapes
Imports SellaTra.Form_Extensions

Partial Public Class frmSD3000_Chart_Log
    Inherits System.Windows.Forms.Form

    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoY As System.Windows.Forms.Label
    Private WithEvents lblEixoX As System.Windows.Forms.Label
    Private WithEvents gbSyncMouseEvent As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblModoEixoVert As System.Windows.Forms.Label
    Private WithEvents lblModoEixoHoriz As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblInteratividade As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents lblSelecPen As System.Windows.Forms.Label
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdImprimir As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents txtAxisX As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents lblEixoXPen As System.Windows.Forms.Label

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The parent is assigned before frmMain is shown, so the form already belongs to the MDI
        ' container when that window appears.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Initialize runs before the time labels and chart tools are set, so anything it assigns
        ' to those members is replaced by the lines below.
        Call Initialize()

        ' Both labels start from the same moment.
        Me.lblTimeInicial.Text = Format(Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Now, "HH:mm:ss")

        ' Each form instance gets its own new cursor and zoom tool, replacing any that Initialize
        ' may already have set.
        Me.m_DataCursorTool = New NDataCursorTool()
        Me.m_DataZoomTool = New NDataZoomTool()

        'Atualiza Linguagem de Objetos
        sub_UpdateLanguage_frmSD3000_Chart_Log()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Simple Variables"

    'Cursor de eixos
    Public horzAxisCursor As NAxisCursor = New NAxisCursor()
    ''' <summary>
    ''' Both axis cursors are created when the object is built, so they exist before the constructor
    ''' body runs.
    ''' </summary>
    Public vertAxisCursor As NAxisCursor = New NAxisCursor()

    'The data cursor tool

    'The data zoom tool

#End Region

    '************************************************
    '************************************************

    Public Sub sub_UpdateLanguage_frmSD3000_Chart_Log()
        ' Any exception stops the remaining assignments, and the catch hides it. Captions set
        ' before the failure keep their new text, and the rest keep their designer text.
        Try
            '############################################
            '# ATUALIZAR  Linguagem de Objetos
            '############################################

            optMinutos.Text = GetStrings(572 + gintLanguage)
            optHoras.Text = GetStrings(573 + gintLanguage)
            optDias.Text = GetStrings(574 + gintLanguage)

            lblEixoX.Text = GetStrings(575 + gintLanguage)
            lblEixoY.Text = GetStrings(576 + gintLanguage)

            cmdSaveChart.Text = GetStrings(577 + gintLanguage)
            cmdImprimir.Text = GetStrings(578 + gintLanguage)

            lblDuracao.Text = GetStrings(579 + gintLanguage)
            cmdIniciar.Text = GetStrings(580 + gintLanguage)
            cmdParar.Text = GetStrings(581 + gintLanguage)
            cmdHistorico.Text = GetStrings(582 + gintLanguage)

            gbPenas.Text = GetStrings(583 + gintLanguage)
            chkCanalXS.Text = GetStrings(584 + gintLanguage)
            chkCanalRS.Text = GetStrings(585 + gintLanguage)

            ' The base numbers jump from 585 to 591, so indexes 586 to 590 are never read here.
            chkTAMB.Text = GetStrings(591 + gintLanguage)
            lblEixoXPen.Text = GetStrings(592 + gintLanguage)

            gbTools.Text = GetStrings(593 + gintLanguage)
            chkShowScale.Text = GetStrings(594 + gintLanguage)
            ResetAxesButton.Text = GetStrings(595 + gintLanguage)

            lblInteratividade.Text = GetStrings(596 + gintLanguage)
            lblSelecPen.Text = GetStrings(597 + gintLanguage)
            lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)
            lblModoEixoVert.Text = GetStrings(599 + gintLanguage)
            gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)


        Catch ex As Exception
            'Nao Atualiza Lingua
        End Try


    End Sub

End Class
