' Declares the designer-side half of the frmLME200 form: its controls (a gateway tree view,
' DevExpress tab pages for channels, network, Modbus and system settings, a Winsock UDP control
' and two timers) and its fields for network addresses, per-channel control arrays and resize
' proportions. The constructor builds the controls, runs Form_Initialize_Renamed, then attaches
' the form as an MDI child of frmMain. Dispose releases the designer component container before
' the base form.
Option Strict Off


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmLME200
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents tmrProgress As System.Windows.Forms.Timer
    ''' <summary>
    ''' ActiveX Winsock control, declared WithEvents so its events can be bound with Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents SckUDP As AxMSWinsockLib.AxWinsock
    Public WithEvents tmrSendCmd As System.Windows.Forms.Timer
    Public WithEvents trwGate As System.Windows.Forms.TreeView
    Public WithEvents gbFind As System.Windows.Forms.GroupBox
    Friend WithEvents tabCanal3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCanal4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInterfaces As System.Windows.Forms.Button
    Friend WithEvents tabGeneral As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabNetwork As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabGenModbus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabSystem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TSL_InterfaceCard As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL_Infomation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nUDOffset_cmd As System.Windows.Forms.NumericUpDown

    Dim DiscoveryPort As Int32
    ''' <summary>
    ''' A fixed port. DiscoveryPort and ServerPort, by contrast, are variables that stay zero until
    ''' assigned.
    ''' </summary>
    Const ResponsePort As Int32 = 4048
    Dim ServerIP As String
    Dim ServerPort As Int32
    Dim fstrIPAddressC As String
    Dim fstrMaskC As String
    Dim fstrGatewayC As String

    Private nodx As System.Windows.Forms.TreeNode
    Dim msngStartTime As Single
    Const intSeconds As Short = 1
    Private fblnDataArrivalState As Boolean = False

    Dim fintID As Integer = 0

    'Vetores de controles para Gerenciar Canais
    Private ftxtTimeOut() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These arrays have no size here and stay Nothing until assigned, so indexing them earlier
    ''' throws a NullReferenceException.
    ''' </summary>
    Private fcmbParidade() As System.Windows.Forms.ComboBox
    Private fcmbFlagByPass() As System.Windows.Forms.ComboBox
    Private fcmbBR() As System.Windows.Forms.ComboBox
    Private fnUDEndInit() As System.Windows.Forms.NumericUpDown
    Private fnUDEndFinal() As System.Windows.Forms.NumericUpDown
    Private fnUDOffsetCmd() As System.Windows.Forms.NumericUpDown
    Private fintVarAdress() As Integer

    'Variаveis relacionadas ao redimensionamento do Formulario (tela)
    'Armazena as coordenadas do ControlEventsMouse
    Public fintCTRLDATAARRIVED_X As Integer = 0
    Public fintCTRLDATAARRIVED_Y As Integer = 0

    Private ProportionsArray() As CtrlProportions

    Private flngLeftCoord As Integer

    Private noSelected As System.Windows.Forms.TreeNode

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent so that the controls it may touch already exist.
        Form_Initialize_Renamed()
        ' frmMain must be an MDI container or this assignment throws; showing it afterwards keeps
        ' the parent visible for the child.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only a call with Disposing set releases the components container; a call with False
        ' skips it and leaves cleanup to the base class.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
End Class
