Partial Class frmXM210Calibration
    Inherits System.Windows.Forms.Form

    'Inicializar o formulário e seus controles (Mudar as configurações em propriedades)
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdResetCalib = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.gbTemp = New System.Windows.Forms.GroupBox()
        Me.txtPT100_1Temp_In = New System.Windows.Forms.TextBox()
        Me.cmdPT100_1Temp = New System.Windows.Forms.Button()
        Me.txtPT100_1Temp_Out = New System.Windows.Forms.TextBox()
        Me.gbEscala = New System.Windows.Forms.GroupBox()
        Me.lbl10V = New System.Windows.Forms.Label()
        Me.lbl5V = New System.Windows.Forms.Label()
        Me.lbl88_75mV = New System.Windows.Forms.Label()
        Me.lbl44_35mV = New System.Windows.Forms.Label()
        Me.txtZero10V = New System.Windows.Forms.TextBox()
        Me.txtZero5V = New System.Windows.Forms.TextBox()
        Me.txtZero88mV = New System.Windows.Forms.TextBox()
        Me.txtZero44mV = New System.Windows.Forms.TextBox()
        Me.cmdZero = New System.Windows.Forms.Button()
        Me.gbEscala44mV = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSpanAD44mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan44mV = New System.Windows.Forms.Button()
        Me.txtSpan44mV = New System.Windows.Forms.TextBox()
        Me.gbEscala10V = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox()
        Me.cmdSpan10V = New System.Windows.Forms.Button()
        Me.txtSpan10V = New System.Windows.Forms.TextBox()
        Me.gbEscala88mV = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSpanAD88mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan88mV = New System.Windows.Forms.Button()
        Me.txtSpan88mV = New System.Windows.Forms.TextBox()
        Me.gbSaidaAnalogica = New System.Windows.Forms.GroupBox()
        Me.txtSpanSAnaCorrenteAD = New System.Windows.Forms.TextBox()
        Me.txtSpanSAnaCorrente = New System.Windows.Forms.TextBox()
        Me.txtSpanSAnaTensaoAD = New System.Windows.Forms.TextBox()
        Me.cmdSpanSAnaCorrente = New System.Windows.Forms.Button()
        Me.txtSpanSAnaTensao = New System.Windows.Forms.TextBox()
        Me.cmdSpanSAnaTensao = New System.Windows.Forms.Button()
        Me.txtZeroSaidaAnaAD = New System.Windows.Forms.TextBox()
        Me.txtZeroSaidaAna = New System.Windows.Forms.TextBox()
        Me.cmdZeroSaidaAnalogica = New System.Windows.Forms.Button()
        Me.gbEscala5V = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox()
        Me.cmdSpan5V = New System.Windows.Forms.Button()
        Me.txtSpan5V = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA = New System.Windows.Forms.TextBox()
        Me.gbTRefAD = New System.Windows.Forms.GroupBox()
        Me.cmdTensaoRefAD = New System.Windows.Forms.Button()
        Me.txtTensaoRefAD = New System.Windows.Forms.TextBox()
        Me.tabCorrente = New System.Windows.Forms.TabPage()
        Me.tabCorrente20mA = New System.Windows.Forms.TabControl()
        Me.tabSpan20mA = New System.Windows.Forms.TabPage()
        Me.gbEscalaCorrente20mV_C1 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C1 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C16 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C16 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C16 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C16 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C2 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C2 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C2 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C15 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C15 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C15 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C15 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C3 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C3 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C3 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C3 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C14 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C14 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C14 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C14 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C4 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C4 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C4 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C4 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C13 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C13 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C13 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C13 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C5 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C5 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C5 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C5 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C12 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C12 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C12 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C12 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C6 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C6 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C6 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C6 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C11 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C11 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C11 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C11 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C7 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C7 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C7 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C7 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C10 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C10 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C10 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C10 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C8 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C8 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C8 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C8 = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C9 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C9 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C9 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C9 = New System.Windows.Forms.TextBox()
        Me.tabZero20mA = New System.Windows.Forms.TabPage()
        Me.gbZeroCorrente20mV_C1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C1 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C16 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C16 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C16 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C16 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C2 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C2 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C2 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C15 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C15 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C15 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C15 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C3 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C3 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C3 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C14 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C14 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C14 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C14 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C4 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C4 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C4 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C4 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C13 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C13 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C13 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C13 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C5 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C5 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C5 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C5 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C12 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C12 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C12 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C12 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C6 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C6 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C6 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C6 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C11 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C11 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C11 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C11 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C7 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C7 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C7 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C7 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C10 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C10 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C10 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C10 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C8 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C8 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C8 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C8 = New System.Windows.Forms.TextBox()
        Me.gbZeroCorrente20mV_C9 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtZeroCorrenteAD_20mA_C9 = New System.Windows.Forms.TextBox()
        Me.cmdZeroCorrente_20mA_C9 = New System.Windows.Forms.Button()
        Me.txtZeroCorrente_20mA_C9 = New System.Windows.Forms.TextBox()
        Me.tabPT100_1 = New System.Windows.Forms.TabPage()
        Me.tabPT100 = New System.Windows.Forms.TabControl()
        Me.tabPT100Zero = New System.Windows.Forms.TabPage()
        Me.gbZeroPT100_C16 = New System.Windows.Forms.GroupBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C16_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C16 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C16 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C15 = New System.Windows.Forms.GroupBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C15_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C15 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C15 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C1 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C1_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C14 = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C14_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C14 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C14 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C13 = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C13_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C13 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C13 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C12 = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C12_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C12 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C12 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C11 = New System.Windows.Forms.GroupBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C11_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C11 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C11 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C10 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C10_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C10 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C10 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C5 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C5_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C5 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C5 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C9 = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C9_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C9 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C9 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C4 = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C4_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C4 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C4 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C8 = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C8_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C8 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C8 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C3 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C3_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C3 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C3 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C7 = New System.Windows.Forms.GroupBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C7_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C7 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C7 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C2 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C2_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C2 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C2 = New System.Windows.Forms.Button()
        Me.gbZeroPT100_C6 = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C6_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C6 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C6 = New System.Windows.Forms.Button()
        Me.tabCorrentePT100 = New System.Windows.Forms.TabPage()
        Me.gbCurrPT100_C16 = New System.Windows.Forms.GroupBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C16 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C16 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C15 = New System.Windows.Forms.GroupBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C15 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C15 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C14 = New System.Windows.Forms.GroupBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C14 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C14 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C13 = New System.Windows.Forms.GroupBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C13 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C13 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C12 = New System.Windows.Forms.GroupBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C12 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C12 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C11 = New System.Windows.Forms.GroupBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C11 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C11 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C10 = New System.Windows.Forms.GroupBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C10 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C10 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C9 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C9 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C9 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C8 = New System.Windows.Forms.GroupBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C8 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C8 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C7 = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C7 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C7 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C6 = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C6 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C6 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C5 = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C5 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C5 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C4 = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C4 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C4 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C3 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C3 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C2 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C2 = New System.Windows.Forms.TextBox()
        Me.gbCurrPT100_C1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdCorrentePT100_C1 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_800_C1 = New System.Windows.Forms.TextBox()
        Me.tabReadCanais = New System.Windows.Forms.TabPage()
        Me.gbPT100_1Canais = New System.Windows.Forms.GroupBox()
        Me.cmdLerPT100_1 = New System.Windows.Forms.Button()
        Me.dgPT100_Canais = New System.Windows.Forms.DataGridView()
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabOutrasEscalas = New System.Windows.Forms.TabPage()
        Me.gbEscalaPT620mV = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD620mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button()
        Me.txtSpanPT100_620mV = New System.Windows.Forms.TextBox()
        Me.gbSpanPT100Linha = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD75mV_Linha = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_1_Linha = New System.Windows.Forms.Button()
        Me.txtSpanPT100_75mV_Linha = New System.Windows.Forms.TextBox()
        Me.tabArquivo = New System.Windows.Forms.TabPage()
        Me.gbArquivo = New System.Windows.Forms.GroupBox()
        Me.txtPathArquivoCal = New System.Windows.Forms.TextBox()
        Me.lblAcessadoEm = New System.Windows.Forms.Label()
        Me.lblModificadoEm = New System.Windows.Forms.Label()
        Me.lblCriadoEm = New System.Windows.Forms.Label()
        Me.lblTamanho = New System.Windows.Forms.Label()
        Me.lblArquiAcess = New System.Windows.Forms.Label()
        Me.lblArquivoMod = New System.Windows.Forms.Label()
        Me.lblArquivoCriado = New System.Windows.Forms.Label()
        Me.lblTam = New System.Windows.Forms.Label()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.gbTemp.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala44mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbEscala88mV.SuspendLayout()
        Me.gbSaidaAnalogica.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.gbEscalaCorrente20mV.SuspendLayout()
        Me.gbTRefAD.SuspendLayout()
        Me.tabCorrente.SuspendLayout()
        Me.tabCorrente20mA.SuspendLayout()
        Me.tabSpan20mA.SuspendLayout()
        Me.gbEscalaCorrente20mV_C1.SuspendLayout()
        Me.gbEscalaCorrente20mV_C16.SuspendLayout()
        Me.gbEscalaCorrente20mV_C2.SuspendLayout()
        Me.gbEscalaCorrente20mV_C15.SuspendLayout()
        Me.gbEscalaCorrente20mV_C3.SuspendLayout()
        Me.gbEscalaCorrente20mV_C14.SuspendLayout()
        Me.gbEscalaCorrente20mV_C4.SuspendLayout()
        Me.gbEscalaCorrente20mV_C13.SuspendLayout()
        Me.gbEscalaCorrente20mV_C5.SuspendLayout()
        Me.gbEscalaCorrente20mV_C12.SuspendLayout()
        Me.gbEscalaCorrente20mV_C6.SuspendLayout()
        Me.gbEscalaCorrente20mV_C11.SuspendLayout()
        Me.gbEscalaCorrente20mV_C7.SuspendLayout()
        Me.gbEscalaCorrente20mV_C10.SuspendLayout()
        Me.gbEscalaCorrente20mV_C8.SuspendLayout()
        Me.gbEscalaCorrente20mV_C9.SuspendLayout()
        Me.tabZero20mA.SuspendLayout()
        Me.gbZeroCorrente20mV_C1.SuspendLayout()
        Me.gbZeroCorrente20mV_C16.SuspendLayout()
        Me.gbZeroCorrente20mV_C2.SuspendLayout()
        Me.gbZeroCorrente20mV_C15.SuspendLayout()
        Me.gbZeroCorrente20mV_C3.SuspendLayout()
        Me.gbZeroCorrente20mV_C14.SuspendLayout()
        Me.gbZeroCorrente20mV_C4.SuspendLayout()
        Me.gbZeroCorrente20mV_C13.SuspendLayout()
        Me.gbZeroCorrente20mV_C5.SuspendLayout()
        Me.gbZeroCorrente20mV_C12.SuspendLayout()
        Me.gbZeroCorrente20mV_C6.SuspendLayout()
        Me.gbZeroCorrente20mV_C11.SuspendLayout()
        Me.gbZeroCorrente20mV_C7.SuspendLayout()
        Me.gbZeroCorrente20mV_C10.SuspendLayout()
        Me.gbZeroCorrente20mV_C8.SuspendLayout()
        Me.gbZeroCorrente20mV_C9.SuspendLayout()
        Me.tabPT100_1.SuspendLayout()
        Me.tabPT100.SuspendLayout()
        Me.tabPT100Zero.SuspendLayout()
        Me.gbZeroPT100_C16.SuspendLayout()
        Me.gbZeroPT100_C15.SuspendLayout()
        Me.gbZeroPT100_C1.SuspendLayout()
        Me.gbZeroPT100_C14.SuspendLayout()
        Me.gbZeroPT100_C13.SuspendLayout()
        Me.gbZeroPT100_C12.SuspendLayout()
        Me.gbZeroPT100_C11.SuspendLayout()
        Me.gbZeroPT100_C10.SuspendLayout()
        Me.gbZeroPT100_C5.SuspendLayout()
        Me.gbZeroPT100_C9.SuspendLayout()
        Me.gbZeroPT100_C4.SuspendLayout()
        Me.gbZeroPT100_C8.SuspendLayout()
        Me.gbZeroPT100_C3.SuspendLayout()
        Me.gbZeroPT100_C7.SuspendLayout()
        Me.gbZeroPT100_C2.SuspendLayout()
        Me.gbZeroPT100_C6.SuspendLayout()
        Me.tabCorrentePT100.SuspendLayout()
        Me.gbCurrPT100_C16.SuspendLayout()
        Me.gbCurrPT100_C15.SuspendLayout()
        Me.gbCurrPT100_C14.SuspendLayout()
        Me.gbCurrPT100_C13.SuspendLayout()
        Me.gbCurrPT100_C12.SuspendLayout()
        Me.gbCurrPT100_C11.SuspendLayout()
        Me.gbCurrPT100_C10.SuspendLayout()
        Me.gbCurrPT100_C9.SuspendLayout()
        Me.gbCurrPT100_C8.SuspendLayout()
        Me.gbCurrPT100_C7.SuspendLayout()
        Me.gbCurrPT100_C6.SuspendLayout()
        Me.gbCurrPT100_C5.SuspendLayout()
        Me.gbCurrPT100_C4.SuspendLayout()
        Me.gbCurrPT100_C3.SuspendLayout()
        Me.gbCurrPT100_C2.SuspendLayout()
        Me.gbCurrPT100_C1.SuspendLayout()
        Me.tabReadCanais.SuspendLayout()
        Me.gbPT100_1Canais.SuspendLayout()
        CType(Me.dgPT100_Canais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOutrasEscalas.SuspendLayout()
        Me.gbEscalaPT620mV.SuspendLayout()
        Me.gbSpanPT100Linha.SuspendLayout()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnADLogger)
        Me.GroupBox1.Controls.Add(Me.cmdSalvar)
        Me.GroupBox1.Controls.Add(Me.cmdResetCalib)
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Location = New System.Drawing.Point(439, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 55)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(217, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(19, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(118, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(316, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(9, 64)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(859, 533)
        Me.gbCalibracao.TabIndex = 9
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabCorrente)
        Me.tabCalibracao.Controls.Add(Me.tabPT100_1)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(842, 501)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox5)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(834, 475)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox5.Location = New System.Drawing.Point(370, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(15, 31)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 13)
        Me.lbInfoSerial.TabIndex = 9
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(23, 16)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(150, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(12, 65)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(12, 27)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(83, 27)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(83, 65)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala44mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala88mV)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogica)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Controls.Add(Me.gbEscalaCorrente20mV)
        Me.tabGeral.Controls.Add(Me.gbTRefAD)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(834, 475)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_In)
        Me.gbTemp.Controls.Add(Me.cmdPT100_1Temp)
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_Out)
        Me.gbTemp.Location = New System.Drawing.Point(202, 238)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Size = New System.Drawing.Size(191, 78)
        Me.gbTemp.TabIndex = 87
        Me.gbTemp.TabStop = False
        Me.gbTemp.Text = "Temperatura ºC"
        '
        'txtPT100_1Temp_In
        '
        Me.txtPT100_1Temp_In.Location = New System.Drawing.Point(66, 20)
        Me.txtPT100_1Temp_In.Name = "txtPT100_1Temp_In"
        Me.txtPT100_1Temp_In.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_In.TabIndex = 55
        '
        'cmdPT100_1Temp
        '
        Me.cmdPT100_1Temp.Location = New System.Drawing.Point(6, 19)
        Me.cmdPT100_1Temp.Name = "cmdPT100_1Temp"
        Me.cmdPT100_1Temp.Size = New System.Drawing.Size(50, 23)
        Me.cmdPT100_1Temp.TabIndex = 54
        Me.cmdPT100_1Temp.Text = "Enviar"
        Me.cmdPT100_1Temp.UseVisualStyleBackColor = True
        '
        'txtPT100_1Temp_Out
        '
        Me.txtPT100_1Temp_Out.Location = New System.Drawing.Point(66, 46)
        Me.txtPT100_1Temp_Out.Name = "txtPT100_1Temp_Out"
        Me.txtPT100_1Temp_Out.ReadOnly = True
        Me.txtPT100_1Temp_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_Out.TabIndex = 38
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl88_75mV)
        Me.gbEscala.Controls.Add(Me.lbl44_35mV)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero88mV)
        Me.gbEscala.Controls.Add(Me.txtZero44mV)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(190, 179)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais"
        '
        'lbl10V
        '
        Me.lbl10V.AutoSize = True
        Me.lbl10V.Location = New System.Drawing.Point(143, 27)
        Me.lbl10V.Name = "lbl10V"
        Me.lbl10V.Size = New System.Drawing.Size(26, 13)
        Me.lbl10V.TabIndex = 30
        Me.lbl10V.Text = "10V"
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = True
        Me.lbl5V.Location = New System.Drawing.Point(143, 53)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(20, 13)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl88_75mV
        '
        Me.lbl88_75mV.AutoSize = True
        Me.lbl88_75mV.Location = New System.Drawing.Point(143, 79)
        Me.lbl88_75mV.Name = "lbl88_75mV"
        Me.lbl88_75mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl88_75mV.TabIndex = 27
        Me.lbl88_75mV.Text = "88mV"
        '
        'lbl44_35mV
        '
        Me.lbl44_35mV.AutoSize = True
        Me.lbl44_35mV.Location = New System.Drawing.Point(143, 105)
        Me.lbl44_35mV.Name = "lbl44_35mV"
        Me.lbl44_35mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl44_35mV.TabIndex = 26
        Me.lbl44_35mV.Text = "44mV"
        '
        'txtZero10V
        '
        Me.txtZero10V.Location = New System.Drawing.Point(62, 24)
        Me.txtZero10V.Name = "txtZero10V"
        Me.txtZero10V.ReadOnly = True
        Me.txtZero10V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero10V.TabIndex = 25
        '
        'txtZero5V
        '
        Me.txtZero5V.Location = New System.Drawing.Point(62, 50)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = True
        Me.txtZero5V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero88mV
        '
        Me.txtZero88mV.Location = New System.Drawing.Point(62, 76)
        Me.txtZero88mV.Name = "txtZero88mV"
        Me.txtZero88mV.ReadOnly = True
        Me.txtZero88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero88mV.TabIndex = 22
        '
        'txtZero44mV
        '
        Me.txtZero44mV.Location = New System.Drawing.Point(62, 102)
        Me.txtZero44mV.Name = "txtZero44mV"
        Me.txtZero44mV.ReadOnly = True
        Me.txtZero44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero44mV.TabIndex = 21
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(6, 22)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(50, 23)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = True
        '
        'gbEscala44mV
        '
        Me.gbEscala44mV.Controls.Add(Me.Label4)
        Me.gbEscala44mV.Controls.Add(Me.txtSpanAD44mV)
        Me.gbEscala44mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala44mV.Controls.Add(Me.txtSpan44mV)
        Me.gbEscala44mV.Location = New System.Drawing.Point(6, 191)
        Me.gbEscala44mV.Name = "gbEscala44mV"
        Me.gbEscala44mV.Size = New System.Drawing.Size(190, 74)
        Me.gbEscala44mV.TabIndex = 63
        Me.gbEscala44mV.TabStop = False
        Me.gbEscala44mV.Text = "Escala 44mV (35mV)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(147, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD44mV
        '
        Me.txtSpanAD44mV.Location = New System.Drawing.Point(62, 18)
        Me.txtSpanAD44mV.Name = "txtSpanAD44mV"
        Me.txtSpanAD44mV.ReadOnly = True
        Me.txtSpanAD44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD44mV.TabIndex = 48
        '
        'cmdSpan44mV
        '
        Me.cmdSpan44mV.Location = New System.Drawing.Point(6, 16)
        Me.cmdSpan44mV.Name = "cmdSpan44mV"
        Me.cmdSpan44mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan44mV.TabIndex = 47
        Me.cmdSpan44mV.Text = "Span"
        Me.cmdSpan44mV.UseVisualStyleBackColor = True
        '
        'txtSpan44mV
        '
        Me.txtSpan44mV.Location = New System.Drawing.Point(62, 43)
        Me.txtSpan44mV.Name = "txtSpan44mV"
        Me.txtSpan44mV.ReadOnly = True
        Me.txtSpan44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan44mV.TabIndex = 13
        Me.txtSpan44mV.Visible = False
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(202, 88)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(149, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(66, 20)
        Me.txtSpanAD10V.Name = "txtSpanAD10V"
        Me.txtSpanAD10V.ReadOnly = True
        Me.txtSpanAD10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD10V.TabIndex = 52
        '
        'cmdSpan10V
        '
        Me.cmdSpan10V.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan10V.Name = "cmdSpan10V"
        Me.cmdSpan10V.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan10V.TabIndex = 51
        Me.cmdSpan10V.Text = "Span"
        Me.cmdSpan10V.UseVisualStyleBackColor = True
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(66, 44)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V.TabIndex = 3
        Me.txtSpan10V.Visible = False
        '
        'gbEscala88mV
        '
        Me.gbEscala88mV.Controls.Add(Me.Label7)
        Me.gbEscala88mV.Controls.Add(Me.txtSpanAD88mV)
        Me.gbEscala88mV.Controls.Add(Me.cmdSpan88mV)
        Me.gbEscala88mV.Controls.Add(Me.txtSpan88mV)
        Me.gbEscala88mV.Location = New System.Drawing.Point(6, 271)
        Me.gbEscala88mV.Name = "gbEscala88mV"
        Me.gbEscala88mV.Size = New System.Drawing.Size(190, 73)
        Me.gbEscala88mV.TabIndex = 62
        Me.gbEscala88mV.TabStop = False
        Me.gbEscala88mV.Text = "Escala 88mV (75mV)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(147, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD88mV
        '
        Me.txtSpanAD88mV.Location = New System.Drawing.Point(62, 21)
        Me.txtSpanAD88mV.Name = "txtSpanAD88mV"
        Me.txtSpanAD88mV.ReadOnly = True
        Me.txtSpanAD88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD88mV.TabIndex = 50
        '
        'cmdSpan88mV
        '
        Me.cmdSpan88mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan88mV.Name = "cmdSpan88mV"
        Me.cmdSpan88mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan88mV.TabIndex = 49
        Me.cmdSpan88mV.Text = "Span"
        Me.cmdSpan88mV.UseVisualStyleBackColor = True
        '
        'txtSpan88mV
        '
        Me.txtSpan88mV.Location = New System.Drawing.Point(62, 46)
        Me.txtSpan88mV.Name = "txtSpan88mV"
        Me.txtSpan88mV.ReadOnly = True
        Me.txtSpan88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan88mV.TabIndex = 11
        Me.txtSpan88mV.Visible = False
        '
        'gbSaidaAnalogica
        '
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaCorrenteAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaTensaoAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanSAnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaTensao)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanSAnaTensao)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtZeroSaidaAnaAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtZeroSaidaAna)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdZeroSaidaAnalogica)
        Me.gbSaidaAnalogica.Location = New System.Drawing.Point(399, 6)
        Me.gbSaidaAnalogica.Name = "gbSaidaAnalogica"
        Me.gbSaidaAnalogica.Size = New System.Drawing.Size(203, 179)
        Me.gbSaidaAnalogica.TabIndex = 67
        Me.gbSaidaAnalogica.TabStop = False
        Me.gbSaidaAnalogica.Text = " Saída Analógica"
        '
        'txtSpanSAnaCorrenteAD
        '
        Me.txtSpanSAnaCorrenteAD.AcceptsReturn = True
        Me.txtSpanSAnaCorrenteAD.Location = New System.Drawing.Point(79, 152)
        Me.txtSpanSAnaCorrenteAD.Name = "txtSpanSAnaCorrenteAD"
        Me.txtSpanSAnaCorrenteAD.ReadOnly = True
        Me.txtSpanSAnaCorrenteAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrenteAD.TabIndex = 71
        '
        'txtSpanSAnaCorrente
        '
        Me.txtSpanSAnaCorrente.AcceptsReturn = True
        Me.txtSpanSAnaCorrente.Location = New System.Drawing.Point(79, 126)
        Me.txtSpanSAnaCorrente.Name = "txtSpanSAnaCorrente"
        Me.txtSpanSAnaCorrente.ReadOnly = True
        Me.txtSpanSAnaCorrente.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrente.TabIndex = 31
        '
        'txtSpanSAnaTensaoAD
        '
        Me.txtSpanSAnaTensaoAD.Location = New System.Drawing.Point(79, 99)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
