<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmI200_Calibracao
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
    Friend WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents tabCalibracao As System.Windows.Forms.TabControl
    Friend WithEvents tabGeral As System.Windows.Forms.TabPage
    Friend WithEvents gbTemp As System.Windows.Forms.GroupBox
    Friend WithEvents txtPT100_1Temp_In As System.Windows.Forms.TextBox
    Friend WithEvents cmdPT100_1Temp As System.Windows.Forms.Button
    Friend WithEvents txtPT100_1Temp_Out As System.Windows.Forms.TextBox
    Friend WithEvents gbEscala As System.Windows.Forms.GroupBox
    Friend WithEvents lbl10V As System.Windows.Forms.Label
    Friend WithEvents lbl5V As System.Windows.Forms.Label
    Friend WithEvents lbl75mV As System.Windows.Forms.Label
    Friend WithEvents lbl75mVB As System.Windows.Forms.Label
    Friend WithEvents txtZero10V As System.Windows.Forms.TextBox
    Friend WithEvents txtZero5V As System.Windows.Forms.TextBox
    Friend WithEvents txtZero75mV As System.Windows.Forms.TextBox
    Friend WithEvents txtZero75mVB As System.Windows.Forms.TextBox
    Friend WithEvents cmdZero As System.Windows.Forms.Button
    Friend WithEvents gbEscala35mV As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSpanAD44mV As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan44mV As System.Windows.Forms.Button
    Friend WithEvents txtSpan44mV As System.Windows.Forms.TextBox
    Friend WithEvents gbEscala10V As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSpanAD10V As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan10V As System.Windows.Forms.Button
    Friend WithEvents txtSpan10V As System.Windows.Forms.TextBox
    Friend WithEvents gbEscala88mV As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSpanAD88mV As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan88mV As System.Windows.Forms.Button
    Friend WithEvents txtSpan88mV As System.Windows.Forms.TextBox
    Friend WithEvents gbSaidaAnalogicaCorrente As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanSAnaCorrenteAD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanSAnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanSAnaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtZeroSaidaAnaAD As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroSaidaAna As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroSaidaAnalogica As System.Windows.Forms.Button
    Friend WithEvents gbEscala5V As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSpanAD5V As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan5V As System.Windows.Forms.Button
    Friend WithEvents txtSpan5V As System.Windows.Forms.TextBox
    Friend WithEvents gbSpan75mV_Bipolar As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSpan75mV_AD_Bipolar As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanEscala_75mV_Bipolar As System.Windows.Forms.Button
    Friend WithEvents txtSpan75mV_Bipolar As System.Windows.Forms.TextBox
    Friend WithEvents tabPT100_1 As System.Windows.Forms.TabPage
    Friend WithEvents gbZeroPT100_C1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtZeroPT100AD_C1_Linha As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroPT100AD_C1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroPT100_C1 As System.Windows.Forms.Button
    Friend WithEvents gbEscalaPT100 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSpanPT100_AD700mV As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanPT100_620mV As System.Windows.Forms.Button
    Friend WithEvents txtSpanPT100_700mV As System.Windows.Forms.TextBox
    Friend WithEvents TabTrocaSerial As System.Windows.Forms.TabPage
    Friend WithEvents gdbSerial As System.Windows.Forms.GroupBox
    Friend WithEvents nUDSerial As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents lbl35mVB As System.Windows.Forms.Label
    Friend WithEvents txtZero35mVB As System.Windows.Forms.TextBox
    Friend WithEvents gbSaidaAnalogicaTensao As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanSAnalogADTensao As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroSaidaAnaADTensao As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroSaidaAnatensao As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanSAnalogiTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroSaidaAnalogicaTensao As System.Windows.Forms.Button
    Friend WithEvents cmdSpanSAnalogicaTensao As System.Windows.Forms.Button
    Friend WithEvents txtZero20mA As System.Windows.Forms.Label
    Friend WithEvents gbEscalaCorrente20mV_C1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSpanCorrenteAD_20mA_C1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanCorrente_20mA_C1 As System.Windows.Forms.Button
    Friend WithEvents txtSpanCorrente_20mA_C1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroCorrenteAD_20mA_C1 As System.Windows.Forms.TextBox
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
End Class
