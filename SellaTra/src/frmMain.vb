' Declares the main window's designer-held controls and components: menu items, toolbar buttons,
' status-bar labels, separators, a help provider, Windows Forms timers and BackgroundWorker
' instances, plus one Win32 message constant. Each control field is declared WithEvents, so any
' method with a Handles clause naming it is wired to its events automatically when the field is
' assigned. Dispose releases the components container before letting the base Form tear down its
' window and child controls.
Imports System.Media.SystemSounds
Imports System.Threading
Imports System.ComponentModel
Imports VBChart


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields must be assigned before their events fire; reassigning one moves every
    ''' Handles-bound handler to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents mnuGrafico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents stBarLblStatusIDEquip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MnuMonitAlarms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLangPortuguese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLangEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGoOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These are System.Windows.Forms timers, so their Tick events run on the UI thread and can
    ''' touch controls directly, but a long Tick handler blocks the window while it runs.
    ''' </summary>
    Friend WithEvents tmrOnLineComm As System.Windows.Forms.Timer
    Friend WithEvents _tbToolBar_Online As System.Windows.Forms.ToolStripButton
    Friend WithEvents sbarLbl_Rx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbarLbl_Tx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrFormShow As System.Windows.Forms.Timer
    Friend WithEvents _tbToolBar_Download As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tbToolBar_Web As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWebBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tbToolBar_Grafico As System.Windows.Forms.ToolStripButton
    Friend WithEvents _tbToolBar_Monitoracao As System.Windows.Forms.ToolStripButton
    Friend WithEvents _tbToolBar_Configuracao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents stBarLblStatusTypeComm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MnuCalibracao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEquipamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stBarLblStatusBetaVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuPreferencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHistoryFilePath1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistoryFilePath2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistoryFilePath3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SepHistoryFilePath3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHistoryFilePath0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tbToolBar_Exportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrReadModbusTable As System.Windows.Forms.Timer
    ''' <summary>
    ''' BackgroundWorker DoWork runs on a thread-pool thread, so it must not touch controls;
    ''' ProgressChanged and RunWorkerCompleted are raised back on the creating UI thread, which is
    ''' where control updates belong.
    ''' </summary>
    Friend WithEvents bgwThread_Comm_1B As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_11 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_03 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_03_PSM750A As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGateway As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _tbToolBar_Gateway As System.Windows.Forms.ToolStripButton
    Friend WithEvents bgwThread_Comm_Status_DL200 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwThread_Comm_Upload_DL200 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuADLogger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' The value &amp;HC7 (199) is the Win32 edit-control undo message; the S suffix types the
    ''' literal as Short so it matches the constant's declared type.
    ''' </summary>
    Const EM_UNDO As Short = &HC7S

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only created when the designer adds container-owned components, so it can
        ' be Nothing; disposing is False when called from a finalizer, and managed objects must
        ' not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, whether or not components existed, so the form's window handle and child
        ' controls are released in both the explicit-dispose and finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
