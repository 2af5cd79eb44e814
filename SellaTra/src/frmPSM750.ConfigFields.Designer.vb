Partial Class frmPSM750
    Inherits System.Windows.Forms.Form

    Friend WithEvents tmrComm As System.Windows.Forms.Timer
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        VbWidgetPVSP.Widget.SetAllObjectsIsSelectable(False)

        Me.MdiParent = frmMain

        frmMain.Show()

        Call Sub_InicializaFormPSM750A()
        Call sub_UpdateLanguage_frmPSM750()

    End Sub
    Friend WithEvents tabMonitoracao As System.Windows.Forms.TabPage
    Friend WithEvents cmdLeitura As System.Windows.Forms.Button
    Friend WithEvents VbWidgetPVSP As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents tabComm As System.Windows.Forms.TabPage
    Friend WithEvents tabAlarmes As System.Windows.Forms.TabPage
    Friend WithEvents tabAtuadorSP As System.Windows.Forms.TabPage
    Friend WithEvents tabEntradaPV As System.Windows.Forms.TabPage
    Friend WithEvents gbEntradaPV As System.Windows.Forms.GroupBox
    Friend WithEvents txtRotMax As System.Windows.Forms.TextBox
    Friend WithEvents lblRotMax As System.Windows.Forms.Label
    Friend WithEvents txtRotMin As System.Windows.Forms.TextBox
    Friend WithEvents lblRotMin As System.Windows.Forms.Label
    Friend WithEvents txtFrequenciaPV As System.Windows.Forms.TextBox
    Friend WithEvents lblFrequenciaPV As System.Windows.Forms.Label
    Friend WithEvents txtFiltroPV As System.Windows.Forms.TextBox
    Friend WithEvents gbEnPV As System.Windows.Forms.GroupBox
    Friend WithEvents optInputPVAna As System.Windows.Forms.RadioButton
    Friend WithEvents optInputPVFreq As System.Windows.Forms.RadioButton
    Friend WithEvents lblFiltroFreq As System.Windows.Forms.Label
    Friend WithEvents tabPSM750Config As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gdbSelSP As System.Windows.Forms.GroupBox
    Friend WithEvents optManualSP As System.Windows.Forms.RadioButton
    Friend WithEvents optRemotoSP As System.Windows.Forms.RadioButton
    Friend WithEvents lblRotMinAtuadorFechaSP As System.Windows.Forms.Label
    Friend WithEvents txtRotFechaAtuador As System.Windows.Forms.TextBox
    Friend WithEvents lblRotFechaAtuador As System.Windows.Forms.Label
    Friend WithEvents txtRotProt As System.Windows.Forms.TextBox
    Friend WithEvents LblRotProt As System.Windows.Forms.Label
    Friend WithEvents txtZonaMorta As System.Windows.Forms.TextBox
    Friend WithEvents lblZonaMorta As System.Windows.Forms.Label
    Friend WithEvents txtTempReleDeslig As System.Windows.Forms.TextBox
    Friend WithEvents lblTempReleDeslig As System.Windows.Forms.Label
    Friend WithEvents txtTempReleLig As System.Windows.Forms.TextBox
    Friend WithEvents lblTempReleLig As System.Windows.Forms.Label
    Friend WithEvents txtTempExcursaoValSP As System.Windows.Forms.TextBox
    Friend WithEvents lblTempExcursaoValSP As System.Windows.Forms.Label
    Friend WithEvents txtRotMaxAtuadorAbertoSP As System.Windows.Forms.TextBox
    Friend WithEvents lblRotMaxAtuadoAbertoSP As System.Windows.Forms.Label
    Friend WithEvents txtRotMinAtuadorFechaSP As System.Windows.Forms.TextBox
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtBR As System.Windows.Forms.TextBox
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents txtParidade As System.Windows.Forms.TextBox
    Friend WithEvents lblParidade As System.Windows.Forms.Label
    Friend WithEvents gdbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gdbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbTipoAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAlarme1_High As System.Windows.Forms.RadioButton
    Friend WithEvents optAlarme1_Low As System.Windows.Forms.RadioButton
    Friend WithEvents optAlarme1_Off As System.Windows.Forms.RadioButton
    Friend WithEvents gbTipoAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents optAlarme2_High As System.Windows.Forms.RadioButton
    Friend WithEvents optAlarme2_Low As System.Windows.Forms.RadioButton
    Friend WithEvents optAlarme2_Off As System.Windows.Forms.RadioButton
    Friend WithEvents txtHistereseAlarme1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAlarme1histerese As System.Windows.Forms.Label
End Class
