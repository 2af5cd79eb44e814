' Declares the designer-managed half of a configuration form that runs as an MDI child of the main
' window. Its controls are held in WithEvents fields so that Handles clauses can bind event
' handlers to them. The constructor builds the controls, attaches the form to the main window,
' shows that window and then runs the form's own setup routine. Two Boolean fields and three Int16
' fields declared at the end hold state shared across the form's event handling.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmConfigDM310
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The order matters: controls are created first, then parenting, then custom setup, so every
	''' later step can use the controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
		Me.MdiParent = My.Forms.frmMain
		' Shows the parent window so that the child has a visible container when it is displayed.
		My.Forms.frmMain.Show()
		' Runs only after InitializeComponent, because a call before it would find the control
		' fields still set to Nothing.
		Sub_InicializaForm()
	End Sub
 
    'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose, not during finalization,
		' when they may already be collected.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Always runs, whatever the value of Disposing, so the base form can release its window
		' handle.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdDownload As System.Windows.Forms.Button
	Public WithEvents cmdUpload As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmbAlarme As System.Windows.Forms.ComboBox
    Public WithEvents picAlarm As System.Windows.Forms.Panel
    ''' <summary>
    ''' ActiveX tab strips wrapped through interop, unlike the native WinForms controls around them.
    ''' </summary>
    Public WithEvents tabAlarm As AxMSComctlLib.AxTabStrip
	Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Public WithEvents cmbTipoSensor As System.Windows.Forms.ComboBox
	Public WithEvents fraInput As System.Windows.Forms.GroupBox
	Public WithEvents picConfig As System.Windows.Forms.Panel
	Public WithEvents tabConfig As AxMSComctlLib.AxTabStrip
	Public WithEvents imlCheckConfiguration As System.Windows.Forms.ImageList
    ''' <summary>
    ''' NumericUpDown values are Decimal. With Option Strict Off they can be assigned to narrower
    ''' numeric types without an explicit cast, and a value out of range fails at run time.
    ''' </summary>
    Friend WithEvents nUpDowOffSet As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowIndMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowSetPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowTEspera As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowHisterese As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents lblTipoSensor As System.Windows.Forms.Label
    Friend WithEvents lblIndicMax As System.Windows.Forms.Label
    Friend WithEvents lblPontoDecimal As System.Windows.Forms.Label
    Friend WithEvents lblIndicacaoMin As System.Windows.Forms.Label
    Friend WithEvents lblCondAlarme As System.Windows.Forms.Label
    Friend WithEvents lblHisterese As System.Windows.Forms.Label
    Friend WithEvents lblTempoEspera As System.Windows.Forms.Label
    Friend WithEvents lblSetPoint As System.Windows.Forms.Label
    Friend WithEvents gbSaida As System.Windows.Forms.GroupBox
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Combo box cells accept only values in the column's item list. Any other value makes the grid
    ''' raise its DataError event.
    ''' </summary>
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents gbTipoRetransmissao As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTRReferencia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixa As System.Windows.Forms.ComboBox
    Friend WithEvents lblTRLow As System.Windows.Forms.Label
    Friend WithEvents lblTRHigh As System.Windows.Forms.Label
    Friend WithEvents gbRRemotaLocal As System.Windows.Forms.GroupBox
    Friend WithEvents gbCmds As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRALAutoLocal As System.Windows.Forms.ComboBox
    Friend WithEvents nUpDwnLLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnLHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbRetransAutLoc As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVarredura As System.Windows.Forms.ComboBox
    Friend WithEvents lblVarredura As System.Windows.Forms.Label
    Friend WithEvents cmbCanalInicial As System.Windows.Forms.ComboBox
    Friend WithEvents lblCanalInicial As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbModoRele As System.Windows.Forms.GroupBox
    Friend WithEvents cmdModoRele2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdModoRele1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region

    'Variável usada para atualizar o form no método Activate
    Public fblnVemDoActivate As Boolean = False
    'variável usada para testar se chegou no método do ok antes do leave da textbox
    Dim fblnVemDoOk As Boolean = False
    'Variável criada para indicar se veio do Click das tabs, String para a função Update
    Dim fblnVemClickEvent As Boolean = False

    ''' <summary>
    ''' Instance fields start at zero for each new form and keep their values for as long as that
    ''' form exists. Int16 holds values from -32768 to 32767.
    ''' </summary>
    Dim fintCanalCopiado As Int16 = 0
    Dim fintAlarmeCopiado As Int16 = 0
    Dim fintCanalAnterior As Int16 = 0
End Class
