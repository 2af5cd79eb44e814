<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSalvar As System.Windows.Forms.Button
    Friend WithEvents cmdResetCalib As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents tabCalibracao As System.Windows.Forms.TabControl
    Friend WithEvents tabGeral As System.Windows.Forms.TabPage
    Friend WithEvents gbTemp As System.Windows.Forms.GroupBox
    Friend WithEvents cmdVC1DA As System.Windows.Forms.Button
    Public WithEvents txtVC1DA_Out As System.Windows.Forms.TextBox
    Friend WithEvents gbEscalaXS As System.Windows.Forms.GroupBox
    Public WithEvents txtSpanEscalaXS As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanEscalaXS As System.Windows.Forms.Button
    Public WithEvents txtZeroEscalaXS As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroEscalaXS As System.Windows.Forms.Button
    Friend WithEvents TabTrocaSerial As System.Windows.Forms.TabPage
    Friend WithEvents gdbSerial As System.Windows.Forms.GroupBox
    Public WithEvents nUDSerial As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerSerial As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarSerial As System.Windows.Forms.Button
    Friend WithEvents tabArquivo As System.Windows.Forms.TabPage
    Friend WithEvents gbArquivo As System.Windows.Forms.GroupBox
    Friend WithEvents txtPathArquivoCal As System.Windows.Forms.TextBox
    Friend WithEvents lblAcessadoEm As System.Windows.Forms.Label
    Friend WithEvents lblModificadoEm As System.Windows.Forms.Label
    Friend WithEvents lblCriadoEm As System.Windows.Forms.Label
    Friend WithEvents lblTamanho As System.Windows.Forms.Label
    Friend WithEvents lblArquiAcess As System.Windows.Forms.Label
    Friend WithEvents lblArquivoMod As System.Windows.Forms.Label
    Friend WithEvents lblArquivoCriado As System.Windows.Forms.Label
    Friend WithEvents lblTam As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents nUDZeroEscalaXS As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDSpanEscalaXS As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nUDSpanEscalaRS As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDZeroEscalaRS As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSpanEscalaRS As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroEscalaRS As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroEscalaRS As System.Windows.Forms.Button
    Friend WithEvents cmdSpanEscalaRS As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanCurr20mA As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroCurr20mA As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorr20mA As System.Windows.Forms.Button
    Friend WithEvents cmdSpanCorr20mA As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanAD1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroAD1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroAD1 As System.Windows.Forms.Button
    Friend WithEvents cmdSpanAD1 As System.Windows.Forms.Button
    Friend WithEvents cmdVC4DA As System.Windows.Forms.Button
    Public WithEvents txtVC4DA_Out As System.Windows.Forms.TextBox
    Public WithEvents txtVC3DA_Out As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSaidaCurr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSaidaCurr1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaidaCurr1 As System.Windows.Forms.Button
    Friend WithEvents cmdSaidaCurr2 As System.Windows.Forms.Button
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCalReg40007 As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCalReg40002 As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents gbControlXS As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHabilitaXS As System.Windows.Forms.Button
    Friend WithEvents optCtrlXSDesabi As System.Windows.Forms.RadioButton
    Friend WithEvents optCtlrXSHabilita As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents nDUDA4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUDA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUDA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDA4 As System.Windows.Forms.Label
    Friend WithEvents lblDA2 As System.Windows.Forms.Label
    Friend WithEvents lblDA1 As System.Windows.Forms.Label
    Friend WithEvents cmdSendCmdDAs As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCalReg40004RS As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCalReg40003XS As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabControle As System.Windows.Forms.TabPage
    Friend WithEvents nDUErroDefa As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents nDUCanal4DA1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDU_DA2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUCanal1DA1 As System.Windows.Forms.NumericUpDown
    Public WithEvents gbPrmMeta As System.Windows.Forms.GroupBox
    Friend WithEvents txtMetaXS As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerMetaXs As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarMetaXs As System.Windows.Forms.Button
    Friend WithEvents nDUMetaXs As System.Windows.Forms.NumericUpDown
    Friend WithEvents nDUFiltroDefa As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCanal1DA1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerCanal1DA1 As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarCanal1DA1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCanal4DA1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerCanal4DA1 As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarCanal4DA1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFiltroDefa As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerFiltDef As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarFiltDef As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents txtErroDefa As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerErrDef As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarErrDef As System.Windows.Forms.Button
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_DA2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerDA2 As System.Windows.Forms.Button
    Friend WithEvents cmdEnviarDA2 As System.Windows.Forms.Button
    Friend WithEvents txtMetaValue As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTipoHaste As System.Windows.Forms.ComboBox
    Friend WithEvents gbDefaultCal As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultSent As System.Windows.Forms.TextBox
End Class
