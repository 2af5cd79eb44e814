Partial Class frmXM152_Config
    Inherits System.Windows.Forms.Form

    'OBS.: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tabConfig = New System.Windows.Forms.TabPage()
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox()
        Me.optTempK_C1 = New System.Windows.Forms.RadioButton()
        Me.optTempF_C1 = New System.Windows.Forms.RadioButton()
        Me.optTempC_C1 = New System.Windows.Forms.RadioButton()
        Me.tabCanal5 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada_C5 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut_C5 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow_C5 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin_C5 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal_C5 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.nUpDowOffSet_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cmbTipoSensor_C5 = New System.Windows.Forms.ComboBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.nUpDowA2TEspera2_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cmbAlarme2_C5 = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.nUpDowA1TEspera2_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1_C5 = New System.Windows.Forms.NumericUpDown()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.cmbAlarme1_C5 = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.tabCanal4 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada_C4 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut_C4 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow_C4 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin_C4 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal_C4 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nUpDowOffSet_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbTipoSensor_C4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.nUpDowA2TEspera2_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmbAlarme2_C4 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.nUpDowA1TEspera2_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1_C4 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cmbAlarme1_C4 = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.tabCanal3 = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada_C3 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut_C3 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow_C3 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin_C3 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal_C3 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nUpDowOffSet_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbTipoSensor_C3 = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.nUpDowA2TEspera2_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbAlarme2_C3 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.nUpDowA1TEspera2_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1_C3 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbAlarme1_C3 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.tabCanal2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada_C2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut_C2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow_C2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin_C2 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal_C2 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nUpDowOffSet_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbTipoSensor_C2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.nUpDowA2TEspera2_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbAlarme2_C2 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.nUpDowA1TEspera2_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1_C2 = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbAlarme1_C2 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tabCanal1 = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada_C1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut_C1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh_C1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow_C1 = New System.Windows.Forms.NumericUpDown()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin_C1 = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal_C1 = New System.Windows.Forms.ComboBox()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.nUpDowOffSet_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTipoSensor = New System.Windows.Forms.Label()
        Me.cmbTipoSensor_C1 = New System.Windows.Forms.ComboBox()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nUpDowA2TEspera2_C1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint2 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera2 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese2 = New System.Windows.Forms.Label()
        Me.cmbAlarme2_C1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme2 = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.nUpDowA1TEspera2_C1 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1_C1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1_C1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabXM152 = New System.Windows.Forms.TabControl()
        Me.tabRele = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optTipoResetRele2_ChaveFrontal = New System.Windows.Forms.RadioButton()
        Me.optTipoResetRele2_CondAlarm = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optTipoResetRele1_ChaveFrontal = New System.Windows.Forms.RadioButton()
        Me.optTipoResetRele1_CondAlarm = New System.Windows.Forms.RadioButton()
        Me.gbSaida = New System.Windows.Forms.GroupBox()
        Me.dgViewSaida = New System.Windows.Forms.DataGridView()
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alarme_1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Alarme_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfig.SuspendLayout()
        Me.gbTempUnidades.SuspendLayout()
        Me.tabCanal5.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nUDFiltroEntrada_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.nUpDowBOHigh_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox23.SuspendLayout()
        CType(Me.nUpDowIndMin_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.nUpDowA2TEspera2_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.nUpDowA1TEspera2_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1_C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.nUDFiltroEntrada_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nUpDowBOHigh_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.nUpDowIndMin_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.nUpDowA2TEspera2_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.nUpDowA1TEspera2_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1_C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nUDFiltroEntrada_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nUpDowBOHigh_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nUpDowIndMin_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nUpDowA2TEspera2_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.nUpDowA1TEspera2_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1_C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nUDFiltroEntrada_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUpDowBOHigh_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nUpDowIndMin_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nUpDowA2TEspera2_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.nUpDowA1TEspera2_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCanal1.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nUDFiltroEntrada_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUpDowBOHigh_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUpDowA2TEspera2_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowA1TEspera2_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXM152.SuspendLayout()
        Me.tabRele.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbSaida.SuspendLayout()
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(489, 25)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdfechar.TabIndex = 5
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'errProvTextoIndicativo
        '
        Me.errProvTextoIndicativo.ContainerControl = Me
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.gbTempUnidades)
        Me.tabConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Size = New System.Drawing.Size(465, 409)
        Me.tabConfig.TabIndex = 5
        Me.tabConfig.Text = "Config"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempK_C1)
        Me.gbTempUnidades.Controls.Add(Me.optTempF_C1)
        Me.gbTempUnidades.Controls.Add(Me.optTempC_C1)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(17, 21)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(88, 137)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempK_C1
        '
        Me.optTempK_C1.AutoSize = True
        Me.optTempK_C1.Location = New System.Drawing.Point(20, 93)
        Me.optTempK_C1.Name = "optTempK_C1"
        Me.optTempK_C1.Size = New System.Drawing.Size(32, 17)
        Me.optTempK_C1.TabIndex = 2
        Me.optTempK_C1.TabStop = True
        Me.optTempK_C1.Text = "K"
        Me.optTempK_C1.UseVisualStyleBackColor = True
        '
        'optTempF_C1
        '
        Me.optTempF_C1.AutoSize = True
        Me.optTempF_C1.Location = New System.Drawing.Point(20, 60)
        Me.optTempF_C1.Name = "optTempF_C1"
        Me.optTempF_C1.Size = New System.Drawing.Size(35, 17)
        Me.optTempF_C1.TabIndex = 1
        Me.optTempF_C1.TabStop = True
        Me.optTempF_C1.Text = "ºF"
        Me.optTempF_C1.UseVisualStyleBackColor = True
        '
        'optTempC_C1
        '
        Me.optTempC_C1.AutoSize = True
        Me.optTempC_C1.Location = New System.Drawing.Point(20, 30)
        Me.optTempC_C1.Name = "optTempC_C1"
        Me.optTempC_C1.Size = New System.Drawing.Size(36, 17)
        Me.optTempC_C1.TabIndex = 0
        Me.optTempC_C1.TabStop = True
        Me.optTempC_C1.Text = "ºC"
        Me.optTempC_C1.UseVisualStyleBackColor = True
        '
        'tabCanal5
        '
        Me.tabCanal5.Controls.Add(Me.Panel11)
        Me.tabCanal5.Location = New System.Drawing.Point(4, 22)
        Me.tabCanal5.Name = "tabCanal5"
        Me.tabCanal5.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCanal5.Size = New System.Drawing.Size(465, 409)
        Me.tabCanal5.TabIndex = 4
        Me.tabCanal5.Text = "Canal 4"
        Me.tabCanal5.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.Controls.Add(Me.GroupBox21)
        Me.Panel11.Controls.Add(Me.GroupBox20)
        Me.Panel11.Controls.Add(Me.GroupBox23)
        Me.Panel11.Controls.Add(Me.GroupBox24)
        Me.Panel11.Controls.Add(Me.GroupBox25)
        Me.Panel11.Location = New System.Drawing.Point(16, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(550, 397)
        Me.Panel11.TabIndex = 39
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label73)
        Me.GroupBox21.Controls.Add(Me.nUDFiltroEntrada_C5)
        Me.GroupBox21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox21.Location = New System.Drawing.Point(231, 144)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox21.TabIndex = 38
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Filtro Entrada"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(123, 24)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 13)
        Me.Label73.TabIndex = 38
        Me.Label73.Text = "segundos"
        '
        'nUDFiltroEntrada_C5
        '
        Me.nUDFiltroEntrada_C5.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada_C5.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada_C5.Name = "nUDFiltroEntrada_C5"
        Me.nUDFiltroEntrada_C5.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada_C5.TabIndex = 26
        Me.nUDFiltroEntrada_C5.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.cmbTipoBurnOut_C5)
        Me.GroupBox20.Controls.Add(Me.Label60)
        Me.GroupBox20.Controls.Add(Me.nUpDowBOHigh_C5)
        Me.GroupBox20.Controls.Add(Me.Label61)
        Me.GroupBox20.Controls.Add(Me.nUpDowBOLow_C5)
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox20.Location = New System.Drawing.Point(231, 3)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(206, 135)
        Me.GroupBox20.TabIndex = 36
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Burn Out"
        '
        'cmbTipoBurnOut_C5
        '
        Me.cmbTipoBurnOut_C5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut_C5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut_C5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut_C5.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut_C5.Name = "cmbTipoBurnOut_C5"
        Me.cmbTipoBurnOut_C5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut_C5.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut_C5.TabIndex = 37
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 87)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(32, 13)
        Me.Label60.TabIndex = 38
        Me.Label60.Text = "High:"
        '
        'nUpDowBOHigh_C5
        '
        Me.nUpDowBOHigh_C5.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh_C5.Name = "nUpDowBOHigh_C5"
        Me.nUpDowBOHigh_C5.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh_C5.TabIndex = 40
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 48)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(30, 13)
        Me.Label61.TabIndex = 37
        Me.Label61.Text = "Low:"
        '
        'nUpDowBOLow_C5
        '
        Me.nUpDowBOLow_C5.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow_C5.Name = "nUpDowBOLow_C5"
        Me.nUpDowBOLow_C5.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow_C5.TabIndex = 39
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.White
        Me.GroupBox23.Controls.Add(Me.nUpDowIndMin_C5)
        Me.GroupBox23.Controls.Add(Me.nUpDowIndMax_C5)
        Me.GroupBox23.Controls.Add(Me.Label63)
        Me.GroupBox23.Controls.Add(Me.Label64)
        Me.GroupBox23.Controls.Add(Me.cmbPontoDecimal_C5)
        Me.GroupBox23.Controls.Add(Me.Label65)
        Me.GroupBox23.Controls.Add(Me.Label66)
        Me.GroupBox23.Controls.Add(Me.nUpDowOffSet_C5)
        Me.GroupBox23.Controls.Add(Me.Label67)
        Me.GroupBox23.Controls.Add(Me.cmbTipoSensor_C5)
        Me.GroupBox23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox23.Location = New System.Drawing.Point(18, 3)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox23.Size = New System.Drawing.Size(205, 195)
        Me.GroupBox23.TabIndex = 15
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Entradas"
        '
        'nUpDowIndMin_C5
        '
        Me.nUpDowIndMin_C5.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin_C5.Name = "nUpDowIndMin_C5"
        Me.nUpDowIndMin_C5.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin_C5.TabIndex = 36
        '
        'nUpDowIndMax_C5
        '
        Me.nUpDowIndMax_C5.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax_C5.Name = "nUpDowIndMax_C5"
        Me.nUpDowIndMax_C5.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax_C5.TabIndex = 35
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(13, 129)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(66, 13)
        Me.Label63.TabIndex = 34
        Me.Label63.Text = "Un Eng Min:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(13, 103)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(69, 13)
        Me.Label64.TabIndex = 33
        Me.Label64.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal_C5
        '
        Me.cmbPontoDecimal_C5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal_C5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal_C5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal_C5.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal_C5.Name = "cmbPontoDecimal_C5"
        Me.cmbPontoDecimal_C5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal_C5.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal_C5.TabIndex = 3
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(13, 76)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(79, 13)
        Me.Label65.TabIndex = 32
        Me.Label65.Text = "Ponto Decimal:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(13, 49)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(38, 13)
        Me.Label66.TabIndex = 31
        Me.Label66.Text = "Offset:"
        '
        'nUpDowOffSet_C5
        '
        Me.nUpDowOffSet_C5.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet_C5.Name = "nUpDowOffSet_C5"
        Me.nUpDowOffSet_C5.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet_C5.TabIndex = 30
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(13, 19)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(71, 13)
        Me.Label67.TabIndex = 22
        Me.Label67.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor_C5
        '
        Me.cmbTipoSensor_C5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor_C5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor_C5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor_C5.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor_C5.Name = "cmbTipoSensor_C5"
        Me.cmbTipoSensor_C5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor_C5.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor_C5.TabIndex = 1
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Panel12)
        Me.GroupBox24.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox24.Location = New System.Drawing.Point(231, 199)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(206, 190)
        Me.GroupBox24.TabIndex = 32
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Alarme 2"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.nUpDowA2TEspera2_C5)
        Me.Panel12.Controls.Add(Me.Label50)
        Me.Panel12.Controls.Add(Me.nUpDowSetPoint2_C5)
        Me.Panel12.Controls.Add(Me.Label69)
        Me.Panel12.Controls.Add(Me.nUpDowA2TEspera1_C5)
        Me.Panel12.Controls.Add(Me.Label70)
        Me.Panel12.Controls.Add(Me.nUpDowHisterese2_C5)
        Me.Panel12.Controls.Add(Me.Label71)
        Me.Panel12.Controls.Add(Me.cmbAlarme2_C5)
        Me.Panel12.Controls.Add(Me.Label72)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel12.Location = New System.Drawing.Point(15, 19)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel12.Size = New System.Drawing.Size(185, 165)
        Me.Panel12.TabIndex = 29
        Me.Panel12.TabStop = True
        '
        'nUpDowA2TEspera2_C5
        '
        Me.nUpDowA2TEspera2_C5.Location = New System.Drawing.Point(93, 99)
        Me.nUpDowA2TEspera2_C5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2_C5.Name = "nUpDowA2TEspera2_C5"
        Me.nUpDowA2TEspera2_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2_C5.TabIndex = 23
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 101)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(88, 13)
        Me.Label50.TabIndex = 24
        Me.Label50.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint2_C5
        '
        Me.nUpDowSetPoint2_C5.Location = New System.Drawing.Point(93, 127)
        Me.nUpDowSetPoint2_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2_C5.Name = "nUpDowSetPoint2_C5"
        Me.nUpDowSetPoint2_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2_C5.TabIndex = 11
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 129)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(53, 13)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "Set Point:"
        '
        'nUpDowA2TEspera1_C5
        '
        Me.nUpDowA2TEspera1_C5.Location = New System.Drawing.Point(93, 72)
        Me.nUpDowA2TEspera1_C5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1_C5.Name = "nUpDowA2TEspera1_C5"
        Me.nUpDowA2TEspera1_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1_C5.TabIndex = 10
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 74)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(88, 13)
        Me.Label70.TabIndex = 21
        Me.Label70.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese2_C5
        '
        Me.nUpDowHisterese2_C5.Location = New System.Drawing.Point(93, 41)
        Me.nUpDowHisterese2_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2_C5.Name = "nUpDowHisterese2_C5"
        Me.nUpDowHisterese2_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2_C5.TabIndex = 8
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(3, 43)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 13)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "Histerese:"
        '
        'cmbAlarme2_C5
        '
        Me.cmbAlarme2_C5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2_C5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2_C5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2_C5.Location = New System.Drawing.Point(93, 9)
        Me.cmbAlarme2_C5.Name = "cmbAlarme2_C5"
        Me.cmbAlarme2_C5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2_C5.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2_C5.TabIndex = 8
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(3, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 13)
        Me.Label72.TabIndex = 19
        Me.Label72.Text = "Cond Alarme:"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Panel13)
        Me.GroupBox25.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox25.Location = New System.Drawing.Point(18, 199)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(205, 190)
        Me.GroupBox25.TabIndex = 31
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Alarme 1"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Controls.Add(Me.nUpDowA1TEspera2_C5)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.nUpDowSetPoint1_C5)
        Me.Panel13.Controls.Add(Me.Label74)
        Me.Panel13.Controls.Add(Me.nUpDowA1TEspera1_C5)
        Me.Panel13.Controls.Add(Me.Label75)
        Me.Panel13.Controls.Add(Me.nUpDowHisterese1_C5)
        Me.Panel13.Controls.Add(Me.Label76)
        Me.Panel13.Controls.Add(Me.cmbAlarme1_C5)
        Me.Panel13.Controls.Add(Me.Label77)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel13.Location = New System.Drawing.Point(15, 19)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel13.Size = New System.Drawing.Size(181, 165)
        Me.Panel13.TabIndex = 29
        Me.Panel13.TabStop = True
        '
        'nUpDowA1TEspera2_C5
        '
        Me.nUpDowA1TEspera2_C5.Location = New System.Drawing.Point(91, 104)
        Me.nUpDowA1TEspera2_C5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2_C5.Name = "nUpDowA1TEspera2_C5"
        Me.nUpDowA1TEspera2_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2_C5.TabIndex = 23
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 106)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(88, 13)
        Me.Label44.TabIndex = 24
        Me.Label44.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint1_C5
        '
        Me.nUpDowSetPoint1_C5.Location = New System.Drawing.Point(91, 132)
        Me.nUpDowSetPoint1_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1_C5.Name = "nUpDowSetPoint1_C5"
        Me.nUpDowSetPoint1_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1_C5.TabIndex = 11
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(3, 134)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(53, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Set Point:"
        '
        'nUpDowA1TEspera1_C5
        '
        Me.nUpDowA1TEspera1_C5.Location = New System.Drawing.Point(91, 72)
        Me.nUpDowA1TEspera1_C5.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1_C5.Name = "nUpDowA1TEspera1_C5"
        Me.nUpDowA1TEspera1_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1_C5.TabIndex = 10
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 74)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(88, 13)
        Me.Label75.TabIndex = 21
        Me.Label75.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese1_C5
        '
        Me.nUpDowHisterese1_C5.Location = New System.Drawing.Point(91, 41)
        Me.nUpDowHisterese1_C5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1_C5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1_C5.Name = "nUpDowHisterese1_C5"
        Me.nUpDowHisterese1_C5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1_C5.TabIndex = 8
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 43)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(54, 13)
        Me.Label76.TabIndex = 20
        Me.Label76.Text = "Histerese:"
        '
        'cmbAlarme1_C5
        '
        Me.cmbAlarme1_C5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1_C5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1_C5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1_C5.Location = New System.Drawing.Point(91, 9)
        Me.cmbAlarme1_C5.Name = "cmbAlarme1_C5"
        Me.cmbAlarme1_C5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1_C5.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1_C5.TabIndex = 8
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(3, 12)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(70, 13)
        Me.Label77.TabIndex = 19
        Me.Label77.Text = "Cond Alarme:"
        '
        'tabCanal4
        '
        Me.tabCanal4.Controls.Add(Me.Panel8)
        Me.tabCanal4.Location = New System.Drawing.Point(4, 22)
        Me.tabCanal4.Name = "tabCanal4"
        Me.tabCanal4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCanal4.Size = New System.Drawing.Size(465, 409)
        Me.tabCanal4.TabIndex = 3
        Me.tabCanal4.Text = "Canal 3"
        Me.tabCanal4.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.GroupBox16)
        Me.Panel8.Controls.Add(Me.GroupBox14)
        Me.Panel8.Controls.Add(Me.GroupBox17)
        Me.Panel8.Controls.Add(Me.GroupBox18)
        Me.Panel8.Controls.Add(Me.GroupBox19)
        Me.Panel8.Location = New System.Drawing.Point(16, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(550, 397)
        Me.Panel8.TabIndex = 39
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label68)
        Me.GroupBox16.Controls.Add(Me.nUDFiltroEntrada_C4)
        Me.GroupBox16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox16.Location = New System.Drawing.Point(231, 144)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox16.TabIndex = 38
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Filtro Entrada"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(123, 24)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(53, 13)
        Me.Label68.TabIndex = 38
        Me.Label68.Text = "segundos"
        '
        'nUDFiltroEntrada_C4
        '
        Me.nUDFiltroEntrada_C4.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada_C4.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada_C4.Name = "nUDFiltroEntrada_C4"
        Me.nUDFiltroEntrada_C4.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada_C4.TabIndex = 26
        Me.nUDFiltroEntrada_C4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.cmbTipoBurnOut_C4)
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.nUpDowBOHigh_C4)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Controls.Add(Me.nUpDowBOLow_C4)
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox14.Location = New System.Drawing.Point(231, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(206, 132)
        Me.GroupBox14.TabIndex = 36
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Burn Out"
        '
        'cmbTipoBurnOut_C4
        '
        Me.cmbTipoBurnOut_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut_C4.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut_C4.Name = "cmbTipoBurnOut_C4"
        Me.cmbTipoBurnOut_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut_C4.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut_C4.TabIndex = 37
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 87)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(32, 13)
        Me.Label42.TabIndex = 38
        Me.Label42.Text = "High:"
        '
        'nUpDowBOHigh_C4
        '
        Me.nUpDowBOHigh_C4.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh_C4.Name = "nUpDowBOHigh_C4"
        Me.nUpDowBOHigh_C4.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh_C4.TabIndex = 40
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 13)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "Low:"
        '
        'nUpDowBOLow_C4
        '
        Me.nUpDowBOLow_C4.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow_C4.Name = "nUpDowBOLow_C4"
        Me.nUpDowBOLow_C4.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow_C4.TabIndex = 39
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.White
        Me.GroupBox17.Controls.Add(Me.nUpDowIndMin_C4)
        Me.GroupBox17.Controls.Add(Me.nUpDowIndMax_C4)
        Me.GroupBox17.Controls.Add(Me.Label45)
        Me.GroupBox17.Controls.Add(Me.Label46)
        Me.GroupBox17.Controls.Add(Me.cmbPontoDecimal_C4)
        Me.GroupBox17.Controls.Add(Me.Label47)
        Me.GroupBox17.Controls.Add(Me.Label48)
        Me.GroupBox17.Controls.Add(Me.nUpDowOffSet_C4)
        Me.GroupBox17.Controls.Add(Me.Label49)
        Me.GroupBox17.Controls.Add(Me.cmbTipoSensor_C4)
        Me.GroupBox17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox17.Location = New System.Drawing.Point(18, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox17.Size = New System.Drawing.Size(205, 195)
        Me.GroupBox17.TabIndex = 15
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Entradas"
        '
        'nUpDowIndMin_C4
        '
        Me.nUpDowIndMin_C4.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin_C4.Name = "nUpDowIndMin_C4"
        Me.nUpDowIndMin_C4.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin_C4.TabIndex = 36
        '
        'nUpDowIndMax_C4
        '
        Me.nUpDowIndMax_C4.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax_C4.Name = "nUpDowIndMax_C4"
        Me.nUpDowIndMax_C4.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax_C4.TabIndex = 35
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(13, 129)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(66, 13)
        Me.Label45.TabIndex = 34
        Me.Label45.Text = "Un Eng Min:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 103)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 13)
        Me.Label46.TabIndex = 33
        Me.Label46.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal_C4
        '
        Me.cmbPontoDecimal_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal_C4.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal_C4.Name = "cmbPontoDecimal_C4"
        Me.cmbPontoDecimal_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal_C4.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal_C4.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 76)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(79, 13)
        Me.Label47.TabIndex = 32
        Me.Label47.Text = "Ponto Decimal:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(13, 49)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(38, 13)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "Offset:"
        '
        'nUpDowOffSet_C4
        '
        Me.nUpDowOffSet_C4.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet_C4.Name = "nUpDowOffSet_C4"
        Me.nUpDowOffSet_C4.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet_C4.TabIndex = 30
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 19)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(71, 13)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor_C4
        '
        Me.cmbTipoSensor_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor_C4.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor_C4.Name = "cmbTipoSensor_C4"
        Me.cmbTipoSensor_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor_C4.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor_C4.TabIndex = 1
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Panel9)
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox18.Location = New System.Drawing.Point(231, 199)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(206, 190)
        Me.GroupBox18.TabIndex = 32
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Alarme 2"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.nUpDowA2TEspera2_C4)
        Me.Panel9.Controls.Add(Me.Label37)
        Me.Panel9.Controls.Add(Me.nUpDowSetPoint2_C4)
        Me.Panel9.Controls.Add(Me.Label51)
        Me.Panel9.Controls.Add(Me.nUpDowA2TEspera1_C4)
        Me.Panel9.Controls.Add(Me.Label52)
        Me.Panel9.Controls.Add(Me.nUpDowHisterese2_C4)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Controls.Add(Me.cmbAlarme2_C4)
        Me.Panel9.Controls.Add(Me.Label54)
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel9.Location = New System.Drawing.Point(15, 19)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel9.Size = New System.Drawing.Size(185, 165)
        Me.Panel9.TabIndex = 29
        Me.Panel9.TabStop = True
        '
        'nUpDowA2TEspera2_C4
        '
        Me.nUpDowA2TEspera2_C4.Location = New System.Drawing.Point(92, 104)
        Me.nUpDowA2TEspera2_C4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2_C4.Name = "nUpDowA2TEspera2_C4"
        Me.nUpDowA2TEspera2_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2_C4.TabIndex = 23
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 106)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(88, 13)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint2_C4
        '
        Me.nUpDowSetPoint2_C4.Location = New System.Drawing.Point(92, 133)
        Me.nUpDowSetPoint2_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2_C4.Name = "nUpDowSetPoint2_C4"
        Me.nUpDowSetPoint2_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2_C4.TabIndex = 11
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 135)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 13)
        Me.Label51.TabIndex = 22
        Me.Label51.Text = "Set Point:"
        '
        'nUpDowA2TEspera1_C4
        '
        Me.nUpDowA2TEspera1_C4.Location = New System.Drawing.Point(92, 72)
        Me.nUpDowA2TEspera1_C4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1_C4.Name = "nUpDowA2TEspera1_C4"
        Me.nUpDowA2TEspera1_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1_C4.TabIndex = 10
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 74)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(88, 13)
        Me.Label52.TabIndex = 21
        Me.Label52.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese2_C4
        '
        Me.nUpDowHisterese2_C4.Location = New System.Drawing.Point(92, 41)
        Me.nUpDowHisterese2_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2_C4.Name = "nUpDowHisterese2_C4"
        Me.nUpDowHisterese2_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2_C4.TabIndex = 8
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 43)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 13)
        Me.Label53.TabIndex = 20
        Me.Label53.Text = "Histerese:"
        '
        'cmbAlarme2_C4
        '
        Me.cmbAlarme2_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2_C4.Location = New System.Drawing.Point(92, 9)
        Me.cmbAlarme2_C4.Name = "cmbAlarme2_C4"
        Me.cmbAlarme2_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2_C4.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2_C4.TabIndex = 8
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 12)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 13)
        Me.Label54.TabIndex = 19
        Me.Label54.Text = "Cond Alarme:"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Panel10)
        Me.GroupBox19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox19.Location = New System.Drawing.Point(18, 199)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(205, 190)
        Me.GroupBox19.TabIndex = 31
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Alarme 1"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.nUpDowA1TEspera2_C4)
        Me.Panel10.Controls.Add(Me.Label32)
        Me.Panel10.Controls.Add(Me.nUpDowSetPoint1_C4)
        Me.Panel10.Controls.Add(Me.Label56)
        Me.Panel10.Controls.Add(Me.nUpDowA1TEspera1_C4)
        Me.Panel10.Controls.Add(Me.Label57)
        Me.Panel10.Controls.Add(Me.nUpDowHisterese1_C4)
        Me.Panel10.Controls.Add(Me.Label58)
        Me.Panel10.Controls.Add(Me.cmbAlarme1_C4)
        Me.Panel10.Controls.Add(Me.Label59)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel10.Location = New System.Drawing.Point(15, 19)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel10.Size = New System.Drawing.Size(181, 165)
        Me.Panel10.TabIndex = 29
        Me.Panel10.TabStop = True
        '
        'nUpDowA1TEspera2_C4
        '
        Me.nUpDowA1TEspera2_C4.Location = New System.Drawing.Point(89, 102)
        Me.nUpDowA1TEspera2_C4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2_C4.Name = "nUpDowA1TEspera2_C4"
        Me.nUpDowA1TEspera2_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2_C4.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 104)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(88, 13)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint1_C4
        '
        Me.nUpDowSetPoint1_C4.Location = New System.Drawing.Point(91, 131)
        Me.nUpDowSetPoint1_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1_C4.Name = "nUpDowSetPoint1_C4"
        Me.nUpDowSetPoint1_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1_C4.TabIndex = 11
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 133)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 13)
        Me.Label56.TabIndex = 22
        Me.Label56.Text = "Set Point:"
        '
        'nUpDowA1TEspera1_C4
        '
        Me.nUpDowA1TEspera1_C4.Location = New System.Drawing.Point(91, 72)
        Me.nUpDowA1TEspera1_C4.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1_C4.Name = "nUpDowA1TEspera1_C4"
        Me.nUpDowA1TEspera1_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1_C4.TabIndex = 10
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 74)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(88, 13)
        Me.Label57.TabIndex = 21
        Me.Label57.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese1_C4
        '
        Me.nUpDowHisterese1_C4.Location = New System.Drawing.Point(91, 41)
        Me.nUpDowHisterese1_C4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1_C4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1_C4.Name = "nUpDowHisterese1_C4"
        Me.nUpDowHisterese1_C4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1_C4.TabIndex = 8
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 43)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 13)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "Histerese:"
        '
        'cmbAlarme1_C4
        '
        Me.cmbAlarme1_C4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1_C4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1_C4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1_C4.Location = New System.Drawing.Point(91, 9)
        Me.cmbAlarme1_C4.Name = "cmbAlarme1_C4"
        Me.cmbAlarme1_C4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1_C4.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1_C4.TabIndex = 8
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 12)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(70, 13)
        Me.Label59.TabIndex = 19
        Me.Label59.Text = "Cond Alarme:"
        '
        'tabCanal3
        '
        Me.tabCanal3.Controls.Add(Me.Panel5)
        Me.tabCanal3.Location = New System.Drawing.Point(4, 22)
        Me.tabCanal3.Name = "tabCanal3"
        Me.tabCanal3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCanal3.Size = New System.Drawing.Size(465, 409)
        Me.tabCanal3.TabIndex = 2
        Me.tabCanal3.Text = "Canal 2"
        Me.tabCanal3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.GroupBox15)
        Me.Panel5.Controls.Add(Me.GroupBox8)
        Me.Panel5.Controls.Add(Me.GroupBox11)
        Me.Panel5.Controls.Add(Me.GroupBox12)
        Me.Panel5.Controls.Add(Me.GroupBox13)
        Me.Panel5.Location = New System.Drawing.Point(16, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(550, 397)
        Me.Panel5.TabIndex = 39
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label62)
        Me.GroupBox15.Controls.Add(Me.nUDFiltroEntrada_C3)
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox15.Location = New System.Drawing.Point(231, 147)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox15.TabIndex = 38
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Filtro Entrada"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(123, 24)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 13)
        Me.Label62.TabIndex = 38
        Me.Label62.Text = "segundos"
        '
        'nUDFiltroEntrada_C3
        '
        Me.nUDFiltroEntrada_C3.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada_C3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada_C3.Name = "nUDFiltroEntrada_C3"
        Me.nUDFiltroEntrada_C3.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada_C3.TabIndex = 26
        Me.nUDFiltroEntrada_C3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbTipoBurnOut_C3)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.nUpDowBOHigh_C3)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.nUpDowBOLow_C3)
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox8.Location = New System.Drawing.Point(231, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(206, 138)
        Me.GroupBox8.TabIndex = 36
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Burn Out"
        '
        'cmbTipoBurnOut_C3
        '
        Me.cmbTipoBurnOut_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut_C3.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut_C3.Name = "cmbTipoBurnOut_C3"
        Me.cmbTipoBurnOut_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut_C3.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut_C3.TabIndex = 37
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 13)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "High:"
        '
        'nUpDowBOHigh_C3
        '
        Me.nUpDowBOHigh_C3.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh_C3.Name = "nUpDowBOHigh_C3"
        Me.nUpDowBOHigh_C3.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh_C3.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "Low:"
        '
        'nUpDowBOLow_C3
        '
        Me.nUpDowBOLow_C3.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow_C3.Name = "nUpDowBOLow_C3"
        Me.nUpDowBOLow_C3.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow_C3.TabIndex = 39
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.White
        Me.GroupBox11.Controls.Add(Me.nUpDowIndMin_C3)
        Me.GroupBox11.Controls.Add(Me.nUpDowIndMax_C3)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.cmbPontoDecimal_C3)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.nUpDowOffSet_C3)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.cmbTipoSensor_C3)
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox11.Location = New System.Drawing.Point(18, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox11.Size = New System.Drawing.Size(205, 198)
        Me.GroupBox11.TabIndex = 15
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Entradas"
        '
        'nUpDowIndMin_C3
        '
        Me.nUpDowIndMin_C3.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin_C3.Name = "nUpDowIndMin_C3"
        Me.nUpDowIndMin_C3.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin_C3.TabIndex = 36
        '
        'nUpDowIndMax_C3
        '
        Me.nUpDowIndMax_C3.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax_C3.Name = "nUpDowIndMax_C3"
        Me.nUpDowIndMax_C3.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax_C3.TabIndex = 35
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 129)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 13)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "Un Eng Min:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 103)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal_C3
        '
        Me.cmbPontoDecimal_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal_C3.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal_C3.Name = "cmbPontoDecimal_C3"
        Me.cmbPontoDecimal_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal_C3.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal_C3.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(13, 76)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(79, 13)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "Ponto Decimal:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 49)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 13)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "Offset:"
        '
        'nUpDowOffSet_C3
        '
        Me.nUpDowOffSet_C3.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet_C3.Name = "nUpDowOffSet_C3"
        Me.nUpDowOffSet_C3.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet_C3.TabIndex = 30
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(13, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 13)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor_C3
        '
        Me.cmbTipoSensor_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor_C3.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor_C3.Name = "cmbTipoSensor_C3"
        Me.cmbTipoSensor_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor_C3.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor_C3.TabIndex = 1
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel6)
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox12.Location = New System.Drawing.Point(231, 199)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(206, 190)
        Me.GroupBox12.TabIndex = 32
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Alarme 2"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.nUpDowA2TEspera2_C3)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.nUpDowSetPoint2_C3)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.nUpDowA2TEspera1_C3)
        Me.Panel6.Controls.Add(Me.Label34)
        Me.Panel6.Controls.Add(Me.nUpDowHisterese2_C3)
        Me.Panel6.Controls.Add(Me.Label35)
        Me.Panel6.Controls.Add(Me.cmbAlarme2_C3)
        Me.Panel6.Controls.Add(Me.Label36)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel6.Location = New System.Drawing.Point(15, 19)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(185, 165)
        Me.Panel6.TabIndex = 29
        Me.Panel6.TabStop = True
        '
        'nUpDowA2TEspera2_C3
        '
        Me.nUpDowA2TEspera2_C3.Location = New System.Drawing.Point(93, 102)
        Me.nUpDowA2TEspera2_C3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2_C3.Name = "nUpDowA2TEspera2_C3"
        Me.nUpDowA2TEspera2_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2_C3.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint2_C3
        '
        Me.nUpDowSetPoint2_C3.Location = New System.Drawing.Point(93, 130)
        Me.nUpDowSetPoint2_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2_C3.Name = "nUpDowSetPoint2_C3"
        Me.nUpDowSetPoint2_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2_C3.TabIndex = 11
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 132)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 13)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Set Point:"
        '
        'nUpDowA2TEspera1_C3
        '
        Me.nUpDowA2TEspera1_C3.Location = New System.Drawing.Point(93, 72)
        Me.nUpDowA2TEspera1_C3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1_C3.Name = "nUpDowA2TEspera1_C3"
        Me.nUpDowA2TEspera1_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1_C3.TabIndex = 10
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 74)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(88, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese2_C3
        '
        Me.nUpDowHisterese2_C3.Location = New System.Drawing.Point(93, 41)
        Me.nUpDowHisterese2_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2_C3.Name = "nUpDowHisterese2_C3"
        Me.nUpDowHisterese2_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2_C3.TabIndex = 8
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 43)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 13)
        Me.Label35.TabIndex = 20
        Me.Label35.Text = "Histerese:"
        '
        'cmbAlarme2_C3
        '
        Me.cmbAlarme2_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2_C3.Location = New System.Drawing.Point(93, 9)
        Me.cmbAlarme2_C3.Name = "cmbAlarme2_C3"
        Me.cmbAlarme2_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2_C3.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2_C3.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 13)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "Cond Alarme:"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Panel7)
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox13.Location = New System.Drawing.Point(18, 199)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(205, 190)
        Me.GroupBox13.TabIndex = 31
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Alarme 1"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.nUpDowA1TEspera2_C3)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.nUpDowSetPoint1_C3)
        Me.Panel7.Controls.Add(Me.Label38)
        Me.Panel7.Controls.Add(Me.nUpDowA1TEspera1_C3)
        Me.Panel7.Controls.Add(Me.Label39)
        Me.Panel7.Controls.Add(Me.nUpDowHisterese1_C3)
        Me.Panel7.Controls.Add(Me.Label40)
        Me.Panel7.Controls.Add(Me.cmbAlarme1_C3)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel7.Location = New System.Drawing.Point(15, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel7.Size = New System.Drawing.Size(181, 165)
        Me.Panel7.TabIndex = 29
        Me.Panel7.TabStop = True
        '
        'nUpDowA1TEspera2_C3
        '
        Me.nUpDowA1TEspera2_C3.Location = New System.Drawing.Point(91, 102)
        Me.nUpDowA1TEspera2_C3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2_C3.Name = "nUpDowA1TEspera2_C3"
        Me.nUpDowA1TEspera2_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2_C3.TabIndex = 23
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint1_C3
        '
        Me.nUpDowSetPoint1_C3.Location = New System.Drawing.Point(91, 130)
        Me.nUpDowSetPoint1_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1_C3.Name = "nUpDowSetPoint1_C3"
        Me.nUpDowSetPoint1_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1_C3.TabIndex = 11
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 132)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 13)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Set Point:"
        '
        'nUpDowA1TEspera1_C3
        '
        Me.nUpDowA1TEspera1_C3.Location = New System.Drawing.Point(91, 72)
        Me.nUpDowA1TEspera1_C3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1_C3.Name = "nUpDowA1TEspera1_C3"
        Me.nUpDowA1TEspera1_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1_C3.TabIndex = 10
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(88, 13)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese1_C3
        '
        Me.nUpDowHisterese1_C3.Location = New System.Drawing.Point(91, 41)
        Me.nUpDowHisterese1_C3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1_C3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1_C3.Name = "nUpDowHisterese1_C3"
        Me.nUpDowHisterese1_C3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1_C3.TabIndex = 8
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 43)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(54, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Histerese:"
        '
        'cmbAlarme1_C3
        '
        Me.cmbAlarme1_C3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1_C3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1_C3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1_C3.Location = New System.Drawing.Point(91, 9)
        Me.cmbAlarme1_C3.Name = "cmbAlarme1_C3"
        Me.cmbAlarme1_C3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1_C3.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1_C3.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 12)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 13)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "Cond Alarme:"
        '
        'tabCanal2
        '
        Me.tabCanal2.Controls.Add(Me.Panel2)
        Me.tabCanal2.Location = New System.Drawing.Point(4, 22)
        Me.tabCanal2.Name = "tabCanal2"
        Me.tabCanal2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCanal2.Size = New System.Drawing.Size(465, 409)
        Me.tabCanal2.TabIndex = 1
        Me.tabCanal2.Text = "Canal 1"
        Me.tabCanal2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.GroupBox10)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.GroupBox5)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.GroupBox7)
        Me.Panel2.Location = New System.Drawing.Point(16, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(550, 397)
        Me.Panel2.TabIndex = 39
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label8)
        Me.GroupBox10.Controls.Add(Me.nUDFiltroEntrada_C2)
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox10.Location = New System.Drawing.Point(229, 141)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox10.TabIndex = 38
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Filtro Entrada"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(123, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "segundos"
        '
        'nUDFiltroEntrada_C2
        '
        Me.nUDFiltroEntrada_C2.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada_C2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada_C2.Name = "nUDFiltroEntrada_C2"
        Me.nUDFiltroEntrada_C2.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada_C2.TabIndex = 26
        Me.nUDFiltroEntrada_C2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbTipoBurnOut_C2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.nUpDowBOHigh_C2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nUpDowBOLow_C2)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(229, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 132)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Burn Out"
        '
        'cmbTipoBurnOut_C2
        '
        Me.cmbTipoBurnOut_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut_C2.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut_C2.Name = "cmbTipoBurnOut_C2"
        Me.cmbTipoBurnOut_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut_C2.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut_C2.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "High:"
        '
        'nUpDowBOHigh_C2
        '
        Me.nUpDowBOHigh_C2.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh_C2.Name = "nUpDowBOHigh_C2"
        Me.nUpDowBOHigh_C2.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh_C2.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Low:"
        '
        'nUpDowBOLow_C2
        '
        Me.nUpDowBOLow_C2.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow_C2.Name = "nUpDowBOLow_C2"
        Me.nUpDowBOLow_C2.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow_C2.TabIndex = 39
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.nUpDowIndMin_C2)
        Me.GroupBox5.Controls.Add(Me.nUpDowIndMax_C2)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.cmbPontoDecimal_C2)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.nUpDowOffSet_C2)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.cmbTipoSensor_C2)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(18, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(205, 195)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Entradas"
        '
        'nUpDowIndMin_C2
        '
        Me.nUpDowIndMin_C2.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin_C2.Name = "nUpDowIndMin_C2"
        Me.nUpDowIndMin_C2.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin_C2.TabIndex = 36
        '
        'nUpDowIndMax_C2
        '
        Me.nUpDowIndMax_C2.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax_C2.Name = "nUpDowIndMax_C2"
        Me.nUpDowIndMax_C2.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax_C2.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Un Eng Min:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal_C2
        '
        Me.cmbPontoDecimal_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal_C2.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal_C2.Name = "cmbPontoDecimal_C2"
        Me.cmbPontoDecimal_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal_C2.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal_C2.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Ponto Decimal:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Offset:"
        '
        'nUpDowOffSet_C2
        '
        Me.nUpDowOffSet_C2.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet_C2.Name = "nUpDowOffSet_C2"
        Me.nUpDowOffSet_C2.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet_C2.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor_C2
        '
        Me.cmbTipoSensor_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor_C2.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor_C2.Name = "cmbTipoSensor_C2"
        Me.cmbTipoSensor_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor_C2.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor_C2.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel3)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox6.Location = New System.Drawing.Point(231, 199)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(206, 190)
        Me.GroupBox6.TabIndex = 32
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Alarme 2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.nUpDowA2TEspera2_C2)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.nUpDowSetPoint2_C2)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.nUpDowA2TEspera1_C2)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.nUpDowHisterese2_C2)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.cmbAlarme2_C2)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(15, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(185, 165)
        Me.Panel3.TabIndex = 29
        Me.Panel3.TabStop = True
        '
        'nUpDowA2TEspera2_C2
        '
        Me.nUpDowA2TEspera2_C2.Location = New System.Drawing.Point(92, 98)
        Me.nUpDowA2TEspera2_C2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2_C2.Name = "nUpDowA2TEspera2_C2"
        Me.nUpDowA2TEspera2_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2_C2.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint2_C2
        '
        Me.nUpDowSetPoint2_C2.Location = New System.Drawing.Point(92, 127)
        Me.nUpDowSetPoint2_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2_C2.Name = "nUpDowSetPoint2_C2"
        Me.nUpDowSetPoint2_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2_C2.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 129)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Set Point:"
        '
        'nUpDowA2TEspera1_C2
        '
        Me.nUpDowA2TEspera1_C2.Location = New System.Drawing.Point(92, 72)
        Me.nUpDowA2TEspera1_C2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1_C2.Name = "nUpDowA2TEspera1_C2"
        Me.nUpDowA2TEspera1_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1_C2.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese2_C2
        '
        Me.nUpDowHisterese2_C2.Location = New System.Drawing.Point(92, 41)
        Me.nUpDowHisterese2_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2_C2.Name = "nUpDowHisterese2_C2"
        Me.nUpDowHisterese2_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2_C2.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Histerese:"
        '
        'cmbAlarme2_C2
        '
        Me.cmbAlarme2_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2_C2.Location = New System.Drawing.Point(92, 9)
        Me.cmbAlarme2_C2.Name = "cmbAlarme2_C2"
        Me.cmbAlarme2_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2_C2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2_C2.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Cond Alarme:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel4)
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox7.Location = New System.Drawing.Point(18, 199)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 190)
        Me.GroupBox7.TabIndex = 31
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Alarme 1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.nUpDowA1TEspera2_C2)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.nUpDowSetPoint1_C2)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.nUpDowA1TEspera1_C2)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.nUpDowHisterese1_C2)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.cmbAlarme1_C2)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(15, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(181, 165)
        Me.Panel4.TabIndex = 29
        Me.Panel4.TabStop = True
        '
        'nUpDowA1TEspera2_C2
        '
        Me.nUpDowA1TEspera2_C2.Location = New System.Drawing.Point(90, 98)
        Me.nUpDowA1TEspera2_C2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2_C2.Name = "nUpDowA1TEspera2_C2"
        Me.nUpDowA1TEspera2_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2_C2.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint1_C2
        '
        Me.nUpDowSetPoint1_C2.Location = New System.Drawing.Point(90, 125)
        Me.nUpDowSetPoint1_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1_C2.Name = "nUpDowSetPoint1_C2"
        Me.nUpDowSetPoint1_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1_C2.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Set Point:"
        '
        'nUpDowA1TEspera1_C2
        '
        Me.nUpDowA1TEspera1_C2.Location = New System.Drawing.Point(90, 72)
        Me.nUpDowA1TEspera1_C2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1_C2.Name = "nUpDowA1TEspera1_C2"
        Me.nUpDowA1TEspera1_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1_C2.TabIndex = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese1_C2
        '
        Me.nUpDowHisterese1_C2.Location = New System.Drawing.Point(90, 41)
        Me.nUpDowHisterese1_C2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1_C2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1_C2.Name = "nUpDowHisterese1_C2"
        Me.nUpDowHisterese1_C2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1_C2.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 13)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Histerese:"
        '
        'cmbAlarme1_C2
        '
        Me.cmbAlarme1_C2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1_C2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1_C2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1_C2.Location = New System.Drawing.Point(90, 9)
        Me.cmbAlarme1_C2.Name = "cmbAlarme1_C2"
        Me.cmbAlarme1_C2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1_C2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1_C2.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 13)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "Cond Alarme:"
        '
        'tabCanal1
        '
        Me.tabCanal1.Controls.Add(Me.panelConfigCanal)
        Me.tabCanal1.Location = New System.Drawing.Point(4, 22)
        Me.tabCanal1.Name = "tabCanal1"
        Me.tabCanal1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCanal1.Size = New System.Drawing.Size(465, 409)
        Me.tabCanal1.TabIndex = 0
        Me.tabCanal1.Text = "Canal 0"
        Me.tabCanal1.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.GroupBox9)
        Me.panelConfigCanal.Controls.Add(Me.GroupBox1)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme2)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(16, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(550, 397)
        Me.panelConfigCanal.TabIndex = 38
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label55)
        Me.GroupBox9.Controls.Add(Me.nUDFiltroEntrada_C1)
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Location = New System.Drawing.Point(231, 144)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox9.TabIndex = 37
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Filtro Entrada"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(123, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 13)
        Me.Label55.TabIndex = 38
        Me.Label55.Text = "segundos"
        '
        'nUDFiltroEntrada_C1
        '
        Me.nUDFiltroEntrada_C1.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada_C1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada_C1.Name = "nUDFiltroEntrada_C1"
        Me.nUDFiltroEntrada_C1.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada_C1.TabIndex = 26
        Me.nUDFiltroEntrada_C1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbTipoBurnOut_C1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOHigh_C1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOLow_C1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(231, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 135)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Burn Out"
        '
        'cmbTipoBurnOut_C1
        '
        Me.cmbTipoBurnOut_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut_C1.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut_C1.Name = "cmbTipoBurnOut_C1"
        Me.cmbTipoBurnOut_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut_C1.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut_C1.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "High:"
        '
        'nUpDowBOHigh_C1
        '
        Me.nUpDowBOHigh_C1.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh_C1.Name = "nUpDowBOHigh_C1"
        Me.nUpDowBOHigh_C1.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh_C1.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Low:"
        '
        'nUpDowBOLow_C1
        '
        Me.nUpDowBOLow_C1.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow_C1.Name = "nUpDowBOLow_C1"
        Me.nUpDowBOLow_C1.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow_C1.TabIndex = 39
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.nUpDowIndMin_C1)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax_C1)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.cmbPontoDecimal_C1)
        Me.fraInput.Controls.Add(Me.lblPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblOffset)
        Me.fraInput.Controls.Add(Me.nUpDowOffSet_C1)
        Me.fraInput.Controls.Add(Me.lblTipoSensor)
        Me.fraInput.Controls.Add(Me.cmbTipoSensor_C1)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(18, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(205, 195)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'nUpDowIndMin_C1
        '
        Me.nUpDowIndMin_C1.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin_C1.Name = "nUpDowIndMin_C1"
        Me.nUpDowIndMin_C1.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin_C1.TabIndex = 36
        '
        'nUpDowIndMax_C1
        '
        Me.nUpDowIndMax_C1.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax_C1.Name = "nUpDowIndMax_C1"
        Me.nUpDowIndMax_C1.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax_C1.TabIndex = 35
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(13, 129)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(13, 103)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(69, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal_C1
        '
        Me.cmbPontoDecimal_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal_C1.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal_C1.Name = "cmbPontoDecimal_C1"
        Me.cmbPontoDecimal_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal_C1.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal_C1.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(13, 76)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(13, 49)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet_C1
        '
        Me.nUpDowOffSet_C1.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet_C1.Name = "nUpDowOffSet_C1"
        Me.nUpDowOffSet_C1.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet_C1.TabIndex = 30
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(13, 19)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(71, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor_C1
        '
        Me.cmbTipoSensor_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor_C1.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor_C1.Name = "cmbTipoSensor_C1"
        Me.cmbTipoSensor_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor_C1.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor_C1.TabIndex = 1
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(231, 199)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(206, 190)
        Me.gbAlarme2.TabIndex = 32
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera2_C1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nUpDowSetPoint2_C1)
        Me.Panel1.Controls.Add(Me.lblSetPoint2)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera1_C1)
        Me.Panel1.Controls.Add(Me.lblTempoEspera2)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2_C1)
        Me.Panel1.Controls.Add(Me.lblHisterese2)
        Me.Panel1.Controls.Add(Me.cmbAlarme2_C1)
        Me.Panel1.Controls.Add(Me.lblCondAlarme2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(185, 165)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUpDowA2TEspera2_C1
        '
        Me.nUpDowA2TEspera2_C1.Location = New System.Drawing.Point(92, 101)
        Me.nUpDowA2TEspera2_C1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2_C1.Name = "nUpDowA2TEspera2_C1"
        Me.nUpDowA2TEspera2_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2_C1.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint2_C1
        '
        Me.nUpDowSetPoint2_C1.Location = New System.Drawing.Point(92, 128)
        Me.nUpDowSetPoint2_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2_C1.Name = "nUpDowSetPoint2_C1"
        Me.nUpDowSetPoint2_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2_C1.TabIndex = 11
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(3, 130)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUpDowA2TEspera1_C1
        '
        Me.nUpDowA2TEspera1_C1.Location = New System.Drawing.Point(92, 72)
        Me.nUpDowA2TEspera1_C1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1_C1.Name = "nUpDowA2TEspera1_C1"
        Me.nUpDowA2TEspera1_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1_C1.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(88, 13)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese2_C1
        '
        Me.nUpDowHisterese2_C1.Location = New System.Drawing.Point(92, 41)
        Me.nUpDowHisterese2_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2_C1.Name = "nUpDowHisterese2_C1"
        Me.nUpDowHisterese2_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2_C1.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese2.Name = "lblHisterese2"
        Me.lblHisterese2.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese2.TabIndex = 20
        Me.lblHisterese2.Text = "Histerese:"
        '
        'cmbAlarme2_C1
        '
        Me.cmbAlarme2_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2_C1.Location = New System.Drawing.Point(92, 9)
        Me.cmbAlarme2_C1.Name = "cmbAlarme2_C1"
        Me.cmbAlarme2_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2_C1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2_C1.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 199)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(205, 190)
        Me.gbAlarme1.TabIndex = 31
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera2_C1)
        Me.picAlarm.Controls.Add(Me.Label5)
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint1_C1)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera1_C1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1_C1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1_C1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 19)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(181, 165)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowA1TEspera2_C1
        '
        Me.nUpDowA1TEspera2_C1.Location = New System.Drawing.Point(90, 101)
        Me.nUpDowA1TEspera2_C1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2_C1.Name = "nUpDowA1TEspera2_C1"
        Me.nUpDowA1TEspera2_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2_C1.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Tempo Espera 2:"
        '
        'nUpDowSetPoint1_C1
        '
        Me.nUpDowSetPoint1_C1.Location = New System.Drawing.Point(90, 128)
        Me.nUpDowSetPoint1_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1_C1.Name = "nUpDowSetPoint1_C1"
        Me.nUpDowSetPoint1_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1_C1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(3, 130)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowA1TEspera1_C1
        '
        Me.nUpDowA1TEspera1_C1.Location = New System.Drawing.Point(90, 72)
        Me.nUpDowA1TEspera1_C1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1_C1.Name = "nUpDowA1TEspera1_C1"
        Me.nUpDowA1TEspera1_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1_C1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(88, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo Espera 1:"
        '
        'nUpDowHisterese1_C1
        '
        Me.nUpDowHisterese1_C1.Location = New System.Drawing.Point(90, 41)
        Me.nUpDowHisterese1_C1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1_C1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1_C1.Name = "nUpDowHisterese1_C1"
        Me.nUpDowHisterese1_C1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1_C1.TabIndex = 8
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
        'cmbAlarme1_C1
        '
        Me.cmbAlarme1_C1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1_C1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1_C1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1_C1.Location = New System.Drawing.Point(90, 9)
        Me.cmbAlarme1_C1.Name = "cmbAlarme1_C1"
        Me.cmbAlarme1_C1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1_C1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1_C1.TabIndex = 8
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
        'tabXM152
        '
        Me.tabXM152.Controls.Add(Me.tabCanal1)
        Me.tabXM152.Controls.Add(Me.tabCanal2)
        Me.tabXM152.Controls.Add(Me.tabCanal3)
        Me.tabXM152.Controls.Add(Me.tabCanal4)
        Me.tabXM152.Controls.Add(Me.tabCanal5)
        Me.tabXM152.Controls.Add(Me.tabConfig)
        Me.tabXM152.Controls.Add(Me.tabRele)
        Me.tabXM152.Location = New System.Drawing.Point(3, 3)
        Me.tabXM152.Name = "tabXM152"
        Me.tabXM152.SelectedIndex = 0
        Me.tabXM152.Size = New System.Drawing.Size(473, 435)
        Me.tabXM152.TabIndex = 4
        '
        'tabRele
        '
        Me.tabRele.Controls.Add(Me.GroupBox4)
        Me.tabRele.Controls.Add(Me.GroupBox3)
        Me.tabRele.Controls.Add(Me.gbSaida)
        Me.tabRele.Location = New System.Drawing.Point(4, 22)
        Me.tabRele.Name = "tabRele"
        Me.tabRele.Size = New System.Drawing.Size(465, 409)
        Me.tabRele.TabIndex = 6
        Me.tabRele.Text = "Reles"
        Me.tabRele.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optTipoResetRele2_ChaveFrontal)
        Me.GroupBox4.Controls.Add(Me.optTipoResetRele2_CondAlarm)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 315)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(414, 74)
        Me.GroupBox4.TabIndex = 33
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tipo de Reset do Rele 2 "
        '
        'optTipoResetRele2_ChaveFrontal
        '
        Me.optTipoResetRele2_ChaveFrontal.AutoSize = True
        Me.optTipoResetRele2_ChaveFrontal.Location = New System.Drawing.Point(17, 42)
        Me.optTipoResetRele2_ChaveFrontal.Name = "optTipoResetRele2_ChaveFrontal"
        Me.optTipoResetRele2_ChaveFrontal.Size = New System.Drawing.Size(226, 17)
        Me.optTipoResetRele2_ChaveFrontal.TabIndex = 1
        Me.optTipoResetRele2_ChaveFrontal.TabStop = True
        Me.optTipoResetRele2_ChaveFrontal.Text = "Reconhecimento de alarme (chave frontal)"
        Me.optTipoResetRele2_ChaveFrontal.UseVisualStyleBackColor = True
        '
        'optTipoResetRele2_CondAlarm
        '
        Me.optTipoResetRele2_CondAlarm.AutoSize = True
        Me.optTipoResetRele2_CondAlarm.Location = New System.Drawing.Point(17, 19)
        Me.optTipoResetRele2_CondAlarm.Name = "optTipoResetRele2_CondAlarm"
        Me.optTipoResetRele2_CondAlarm.Size = New System.Drawing.Size(119, 17)
        Me.optTipoResetRele2_CondAlarm.TabIndex = 0
        Me.optTipoResetRele2_CondAlarm.TabStop = True
        Me.optTipoResetRele2_CondAlarm.Text = "Condição de alarme"
        Me.optTipoResetRele2_CondAlarm.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optTipoResetRele1_ChaveFrontal)
        Me.GroupBox3.Controls.Add(Me.optTipoResetRele1_CondAlarm)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 235)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(414, 74)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo de Reset do Rele 1 "
        '
        'optTipoResetRele1_ChaveFrontal
        '
        Me.optTipoResetRele1_ChaveFrontal.AutoSize = True
        Me.optTipoResetRele1_ChaveFrontal.Location = New System.Drawing.Point(17, 42)
        Me.optTipoResetRele1_ChaveFrontal.Name = "optTipoResetRele1_ChaveFrontal"
        Me.optTipoResetRele1_ChaveFrontal.Size = New System.Drawing.Size(226, 17)
        Me.optTipoResetRele1_ChaveFrontal.TabIndex = 1
        Me.optTipoResetRele1_ChaveFrontal.TabStop = True
        Me.optTipoResetRele1_ChaveFrontal.Text = "Reconhecimento de alarme (chave frontal)"
        Me.optTipoResetRele1_ChaveFrontal.UseVisualStyleBackColor = True
        '
        'optTipoResetRele1_CondAlarm
        '
        Me.optTipoResetRele1_CondAlarm.AutoSize = True
        Me.optTipoResetRele1_CondAlarm.Location = New System.Drawing.Point(17, 19)
        Me.optTipoResetRele1_CondAlarm.Name = "optTipoResetRele1_CondAlarm"
        Me.optTipoResetRele1_CondAlarm.Size = New System.Drawing.Size(119, 17)
        Me.optTipoResetRele1_CondAlarm.TabIndex = 0
        Me.optTipoResetRele1_CondAlarm.TabStop = True
        Me.optTipoResetRele1_CondAlarm.Text = "Condição de alarme"
        Me.optTipoResetRele1_CondAlarm.UseVisualStyleBackColor = True
        '
        'gbSaida
        '
        Me.gbSaida.Controls.Add(Me.dgViewSaida)
        Me.gbSaida.Location = New System.Drawing.Point(5, 14)
        Me.gbSaida.Name = "gbSaida"
        Me.gbSaida.Size = New System.Drawing.Size(419, 209)
        Me.gbSaida.TabIndex = 31
        Me.gbSaida.TabStop = False
        Me.gbSaida.Text = "Funções de Saída"
        '
        'dgViewSaida
        '
        Me.dgViewSaida.AllowUserToAddRows = False
        Me.dgViewSaida.AllowUserToDeleteRows = False
        Me.dgViewSaida.AllowUserToOrderColumns = True
        Me.dgViewSaida.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewSaida.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Alarme_1, Me.Alarme_2})
        Me.dgViewSaida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgViewSaida.Location = New System.Drawing.Point(3, 16)
        Me.dgViewSaida.Name = "dgViewSaida"
        Me.dgViewSaida.Size = New System.Drawing.Size(413, 190)
        Me.dgViewSaida.TabIndex = 0
        '
        'Canal
        '
        Me.Canal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        '
        'Alarme_1
        '
        Me.Alarme_1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_1.HeaderText = "Alarme 1"
        Me.Alarme_1.Items.AddRange(New Object() {"Nenhum", "Rele 1"})
        Me.Alarme_1.Name = "Alarme_1"
        '
        'Alarme_2
        '
        Me.Alarme_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_2.HeaderText = "Alarme 2"
        Me.Alarme_2.Items.AddRange(New Object() {"Nenhum", "Rele 2"})
        Me.Alarme_2.Name = "Alarme_2"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(485, 362)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 23)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Teste Bit"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmXM152_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 445)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tabXM152)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmXM152_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XM152 Configuração"
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfig.ResumeLayout(False)
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.tabCanal5.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nUDFiltroEntrada_C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.nUpDowBOHigh_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow_C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.nUpDowIndMin_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet_C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.nUpDowA2TEspera2_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2_C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.nUpDowA1TEspera2_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1_C5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1_C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.nUDFiltroEntrada_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nUpDowBOHigh_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.nUpDowIndMin_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.nUpDowA2TEspera2_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.nUpDowA1TEspera2_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1_C4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1_C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nUDFiltroEntrada_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nUpDowBOHigh_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nUpDowIndMin_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nUpDowA2TEspera2_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.nUpDowA1TEspera2_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1_C3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1_C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nUDFiltroEntrada_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUpDowBOHigh_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nUpDowIndMin_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nUpDowA2TEspera2_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.nUpDowA1TEspera2_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1_C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCanal1.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nUDFiltroEntrada_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUpDowBOHigh_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUpDowA2TEspera2_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowA1TEspera2_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1_C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXM152.ResumeLayout(False)
        Me.tabRele.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbSaida.ResumeLayout(False)
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
