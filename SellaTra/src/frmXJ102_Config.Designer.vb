Partial Class frmXJ102_Config
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.nUpDwnLLow1 = New System.Windows.Forms.NumericUpDown()
        Me.tabXJ102 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.cmbSSR = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nUDPesoInstavel = New System.Windows.Forms.NumericUpDown()
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox()
        Me.optTempK = New System.Windows.Forms.RadioButton()
        Me.optTempF = New System.Windows.Forms.RadioButton()
        Me.optTempC = New System.Windows.Forms.RadioButton()
        Me.gbFiltro = New System.Windows.Forms.GroupBox()
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.cmbReleAss = New System.Windows.Forms.ComboBox()
        Me.tabRetrans = New System.Windows.Forms.TabPage()
        Me.gbTipoRetransmissao1 = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLHigh1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTRLow = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.cmbTRReferencia1 = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa1 = New System.Windows.Forms.ComboBox()
        Me.tabAlarmes = New System.Windows.Forms.TabPage()
        Me.tabAlarmesDetalhes = New System.Windows.Forms.TabControl()
        Me.tabAlame1 = New System.Windows.Forms.TabPage()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.nUpDowA1PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nUpDowA1SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabAlame2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nUpDowA2PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUpDowA2SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tabAlame3 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.nUpDowA3PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.nUpDowA3TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nUpDowA3SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nUpDowA3TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese3 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbAlarme3 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tabAlame4 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.nUpDowA4PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.nUpDowA4TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nUpDowA4SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nUpDowA4TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese4 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbAlarme4 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tabAlame5 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.nUpDowA5PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.nUpDowA5TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nUpDowA5SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nUpDowA5TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese5 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbAlarme5 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tabAlame6 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.nUpDowA6PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.nUpDowA6TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nUpDowA6SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nUpDowA6TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese6 = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbAlarme6 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tabAlame7 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.nUpDowA7PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.nUpDowA7TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nUpDowA7SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nUpDowA7TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese7 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbAlarme7 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.tabAlame8 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.nUpDowA8PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.nUpDowA8TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nUpDowA8SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.nUpDowA8TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese8 = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbAlarme8 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tabAlame9 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.nUpDowA9PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.nUpDowA9TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nUpDowA9SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.nUpDowA9TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese9 = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmbAlarme9 = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tabAlame10 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.nUpDowA10PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.nUpDowA10TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.nUpDowA10SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nUpDowA10TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese10 = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cmbAlarme10 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tabAlame11 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.nUpDowA11PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.nUpDowA11TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.nUpDowA11SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nUpDowA11TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese11 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmbAlarme11 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.tabAlame12 = New System.Windows.Forms.TabPage()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.nUpDowA12PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.nUpDowA12TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.nUpDowA12SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.nUpDowA12TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese12 = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.cmbAlarme12 = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.tabAlame13 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.nUpDowA13PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.nUpDowA13TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.nUpDowA13SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nUpDowA13TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese13 = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cmbAlarme13 = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.tabAlarme14 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.nUpDowA14PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.nUpDowA14TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nUpDowA14SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.nUpDowA14TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese14 = New System.Windows.Forms.NumericUpDown()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cmbAlarme14 = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.tabAlarme15 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.nUpDowA15PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.nUpDowA15TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.nUpDowA15SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.nUpDowA15TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese15 = New System.Windows.Forms.NumericUpDown()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmbAlarme15 = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.tabAlarme16 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.nUpDowA16PreMassa = New System.Windows.Forms.NumericUpDown()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.nUpDowA16TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.nUpDowA16SetPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.nUpDowA16TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese16 = New System.Windows.Forms.NumericUpDown()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cmbAlarme16 = New System.Windows.Forms.ComboBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.tabTara = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarResetPeso = New System.Windows.Forms.Button()
        Me.cmbResetPeso = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarTara = New System.Windows.Forms.Button()
        Me.VbStatusBalTarada = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmbTaraDestara = New System.Windows.Forms.ComboBox()
        Me.tabAmostragem = New System.Windows.Forms.TabPage()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.opt18bits = New System.Windows.Forms.RadioButton()
        Me.opt16bits = New System.Windows.Forms.RadioButton()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXJ102.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nUDPesoInstavel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempUnidades.SuspendLayout()
        Me.gbFiltro.SuspendLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        Me.tabRetrans.SuspendLayout()
        Me.gbTipoRetransmissao1.SuspendLayout()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarmes.SuspendLayout()
        Me.tabAlarmesDetalhes.SuspendLayout()
        Me.tabAlame1.SuspendLayout()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowA1PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUpDowA2PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nUpDowA3PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nUpDowA4PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.nUpDowA5PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nUpDowA6PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nUpDowA7PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.nUpDowA8PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.nUpDowA9PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.nUpDowA10PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.nUpDowA11PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.nUpDowA12PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame13.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.nUpDowA13PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme14.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.nUpDowA14PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme15.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.nUpDowA15PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme16.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.nUpDowA16PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTara.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAmostragem.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nUpDwnLLow1
        '
        Me.nUpDwnLLow1.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLow1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow1.Name = "nUpDwnLLow1"
        Me.nUpDwnLLow1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLow1.TabIndex = 10
        '
        'tabXJ102
        '
        Me.tabXJ102.Controls.Add(Me.tabEntrada)
        Me.tabXJ102.Controls.Add(Me.tabRetrans)
        Me.tabXJ102.Controls.Add(Me.tabAlarmes)
        Me.tabXJ102.Controls.Add(Me.tabTara)
        Me.tabXJ102.Controls.Add(Me.tabAmostragem)
        Me.tabXJ102.Location = New System.Drawing.Point(3, 3)
        Me.tabXJ102.Name = "tabXJ102"
        Me.tabXJ102.SelectedIndex = 0
        Me.tabXJ102.Size = New System.Drawing.Size(590, 435)
        Me.tabXJ102.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(582, 409)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Configuração"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.GroupBox21)
        Me.panelConfigCanal.Controls.Add(Me.GroupBox4)
        Me.panelConfigCanal.Controls.Add(Me.gbTempUnidades)
        Me.panelConfigCanal.Controls.Add(Me.gbFiltro)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(550, 375)
        Me.panelConfigCanal.TabIndex = 38
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.White
        Me.GroupBox21.Controls.Add(Me.cmbSSR)
        Me.GroupBox21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox21.Location = New System.Drawing.Point(18, 164)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox21.Size = New System.Drawing.Size(169, 77)
        Me.GroupBox21.TabIndex = 41
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Rele de Estado Sólido"
        '
        'cmbSSR
        '
        Me.cmbSSR.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSSR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSSR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSSR.Items.AddRange(New Object() {"NO (Open)", "NC (Closed)"})
        Me.cmbSSR.Location = New System.Drawing.Point(16, 34)
        Me.cmbSSR.Name = "cmbSSR"
        Me.cmbSSR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSSR.Size = New System.Drawing.Size(132, 21)
        Me.cmbSSR.TabIndex = 36
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nUDPesoInstavel)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(18, 86)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(169, 72)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Peso Instável (g)"
        '
        'nUDPesoInstavel
        '
        Me.nUDPesoInstavel.Location = New System.Drawing.Point(16, 30)
        Me.nUDPesoInstavel.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPesoInstavel.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPesoInstavel.Name = "nUDPesoInstavel"
        Me.nUDPesoInstavel.Size = New System.Drawing.Size(132, 20)
        Me.nUDPesoInstavel.TabIndex = 26
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempK)
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(193, 86)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(169, 72)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempK
        '
        Me.optTempK.AutoSize = True
        Me.optTempK.Location = New System.Drawing.Point(106, 31)
        Me.optTempK.Name = "optTempK"
        Me.optTempK.Size = New System.Drawing.Size(32, 17)
        Me.optTempK.TabIndex = 2
        Me.optTempK.TabStop = True
        Me.optTempK.Text = "K"
        Me.optTempK.UseVisualStyleBackColor = True
        '
        'optTempF
        '
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(63, 31)
        Me.optTempF.Name = "optTempF"
        Me.optTempF.Size = New System.Drawing.Size(35, 17)
        Me.optTempF.TabIndex = 1
        Me.optTempF.TabStop = True
        Me.optTempF.Text = "ºF"
        Me.optTempF.UseVisualStyleBackColor = True
        '
        'optTempC
        '
        Me.optTempC.AutoSize = True
        Me.optTempC.Location = New System.Drawing.Point(16, 31)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(36, 17)
        Me.optTempC.TabIndex = 0
        Me.optTempC.TabStop = True
        Me.optTempC.Text = "ºC"
        Me.optTempC.UseVisualStyleBackColor = True
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.nUDFiltroEntrada)
        Me.gbFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFiltro.Location = New System.Drawing.Point(193, 4)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(169, 76)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada - nº Amostras"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(16, 33)
        Me.nUDFiltroEntrada.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(122, 20)
        Me.nUDFiltroEntrada.TabIndex = 26
        Me.nUDFiltroEntrada.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.cmbReleAss)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(18, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(169, 77)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Associar Rele"
        '
        'cmbReleAss
        '
        Me.cmbReleAss.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReleAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbReleAss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbReleAss.Location = New System.Drawing.Point(16, 34)
        Me.cmbReleAss.Name = "cmbReleAss"
        Me.cmbReleAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbReleAss.Size = New System.Drawing.Size(132, 21)
        Me.cmbReleAss.TabIndex = 36
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(582, 409)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbTipoRetransmissao1
        '
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLLow1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLHigh1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRReferencia1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRFaixa1)
        Me.gbTipoRetransmissao1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao1.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissao1.Name = "gbTipoRetransmissao1"
        Me.gbTipoRetransmissao1.Size = New System.Drawing.Size(154, 195)
        Me.gbTipoRetransmissao1.TabIndex = 15
        Me.gbTipoRetransmissao1.TabStop = False
        Me.gbTipoRetransmissao1.Text = "Tipo Retransmissão"
        '
        'nUpDwnLHigh1
        '
        Me.nUpDwnLHigh1.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHigh1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHigh1.Name = "nUpDwnLHigh1"
        Me.nUpDwnLHigh1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHigh1.TabIndex = 9
        '
        'lblTRLow
        '
        Me.lblTRLow.AutoSize = True
        Me.lblTRLow.Location = New System.Drawing.Point(12, 150)
        Me.lblTRLow.Name = "lblTRLow"
        Me.lblTRLow.Size = New System.Drawing.Size(36, 13)
        Me.lblTRLow.TabIndex = 5
        Me.lblTRLow.Text = "L Low"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(12, 118)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(38, 13)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "L High"
        '
        'cmbTRReferencia1
        '
        Me.cmbTRReferencia1.FormattingEnabled = True
        Me.cmbTRReferencia1.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferencia1.Name = "cmbTRReferencia1"
        Me.cmbTRReferencia1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferencia1.TabIndex = 1
        '
        'cmbTRFaixa1
        '
        Me.cmbTRFaixa1.FormattingEnabled = True
        Me.cmbTRFaixa1.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixa1.Name = "cmbTRFaixa1"
        Me.cmbTRFaixa1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixa1.TabIndex = 0
        '
        'tabAlarmes
        '
        Me.tabAlarmes.Controls.Add(Me.tabAlarmesDetalhes)
        Me.tabAlarmes.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmes.Name = "tabAlarmes"
        Me.tabAlarmes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlarmes.Size = New System.Drawing.Size(582, 409)
        Me.tabAlarmes.TabIndex = 5
        Me.tabAlarmes.Text = "Alarmes"
        Me.tabAlarmes.UseVisualStyleBackColor = True
        '
        'tabAlarmesDetalhes
        '
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame1)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame2)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame3)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame4)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame5)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame6)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame7)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame8)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame9)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame10)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame11)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame12)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame13)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme14)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme15)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme16)
        Me.tabAlarmesDetalhes.Location = New System.Drawing.Point(6, 6)
        Me.tabAlarmesDetalhes.Name = "tabAlarmesDetalhes"
        Me.tabAlarmesDetalhes.SelectedIndex = 0
        Me.tabAlarmesDetalhes.Size = New System.Drawing.Size(559, 387)
        Me.tabAlarmesDetalhes.TabIndex = 0
        '
        'tabAlame1
        '
        Me.tabAlame1.Controls.Add(Me.gbAlarme1)
        Me.tabAlame1.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame1.Name = "tabAlame1"
        Me.tabAlame1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlame1.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame1.TabIndex = 0
        Me.tabAlame1.Text = "Alarme 1"
        Me.tabAlame1.UseVisualStyleBackColor = True
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 21)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(205, 224)
        Me.gbAlarme1.TabIndex = 32
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Configuração"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUpDowA1PreMassa)
        Me.picAlarm.Controls.Add(Me.Label88)
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera2)
        Me.picAlarm.Controls.Add(Me.Label6)
        Me.picAlarm.Controls.Add(Me.nUpDowA1SetPoint)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 19)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(181, 199)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowA1PreMassa
        '
        Me.nUpDowA1PreMassa.Location = New System.Drawing.Point(83, 161)
        Me.nUpDowA1PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA1PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA1PreMassa.Name = "nUpDowA1PreMassa"
        Me.nUpDowA1PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1PreMassa.TabIndex = 1001
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(4, 163)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(60, 13)
        Me.Label88.TabIndex = 1002
        Me.Label88.Text = "Pré Massa:"
        '
        'nUpDowA1TEspera2
        '
        Me.nUpDowA1TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA1TEspera2.Name = "nUpDowA1TEspera2"
        Me.nUpDowA1TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Tempo 2:"
        '
        'nUpDowA1SetPoint
        '
        Me.nUpDowA1SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA1SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA1SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA1SetPoint.Name = "nUpDowA1SetPoint"
        Me.nUpDowA1SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1SetPoint.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(3, 133)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowA1TEspera1
        '
        Me.nUpDowA1TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA1TEspera1.Name = "nUpDowA1TEspera1"
        Me.nUpDowA1TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1.TabIndex = 1000
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(52, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo 1:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabAlame2
        '
        Me.tabAlame2.Controls.Add(Me.GroupBox1)
        Me.tabAlame2.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame2.Name = "tabAlame2"
        Me.tabAlame2.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame2.TabIndex = 1
        Me.tabAlame2.Text = "Alarme 2"
        Me.tabAlame2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 220)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuração"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.nUpDowA2PreMassa)
        Me.Panel1.Controls.Add(Me.Label89)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.nUpDowA2SetPoint)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(181, 195)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUpDowA2PreMassa
        '
        Me.nUpDowA2PreMassa.Location = New System.Drawing.Point(82, 162)
        Me.nUpDowA2PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA2PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA2PreMassa.Name = "nUpDowA2PreMassa"
        Me.nUpDowA2PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2PreMassa.TabIndex = 1003
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(3, 164)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(60, 13)
        Me.Label89.TabIndex = 1004
        Me.Label89.Text = "Pré Massa:"
        '
        'nUpDowA2TEspera2
        '
        Me.nUpDowA2TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA2TEspera2.Name = "nUpDowA2TEspera2"
        Me.nUpDowA2TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Tempo 2:"
        '
        'nUpDowA2SetPoint
        '
        Me.nUpDowA2SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA2SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA2SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA2SetPoint.Name = "nUpDowA2SetPoint"
        Me.nUpDowA2SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2SetPoint.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Set Point:"
        '
        'nUpDowA2TEspera1
        '
        Me.nUpDowA2TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA2TEspera1.Name = "nUpDowA2TEspera1"
        Me.nUpDowA2TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1.TabIndex = 1000
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 21
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
