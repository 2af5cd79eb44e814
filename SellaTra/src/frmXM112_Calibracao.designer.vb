<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSalvar As System.Windows.Forms.Button
    Friend WithEvents cmdResetCalib As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents tabCalibracao As System.Windows.Forms.TabControl
    Friend WithEvents tabGeral As System.Windows.Forms.TabPage
    Friend WithEvents gbEscala As System.Windows.Forms.GroupBox
    Friend WithEvents lbl10V As System.Windows.Forms.Label
    Friend WithEvents lbl5V As System.Windows.Forms.Label
    Friend WithEvents lbl100mV As System.Windows.Forms.Label
    Friend WithEvents lbl0mA As System.Windows.Forms.Label
    Friend WithEvents txtZero10V As System.Windows.Forms.TextBox
    Friend WithEvents txtZero5V As System.Windows.Forms.TextBox
    Friend WithEvents txtZero100mV As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroCurr0mA As System.Windows.Forms.TextBox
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
    Friend WithEvents gbSA1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSpanADSA1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroSpanSAnaCurr1 As System.Windows.Forms.Button
    Friend WithEvents txtSpanValSA1 As System.Windows.Forms.TextBox
    Friend WithEvents gbEscala5V As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSpanAD5V As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan5V As System.Windows.Forms.Button
    Friend WithEvents txtSpan5V As System.Windows.Forms.TextBox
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
    Friend WithEvents lbl4mA As System.Windows.Forms.Label
    Friend WithEvents txtZeroCurr4mA As System.Windows.Forms.TextBox
    Friend WithEvents gbEscalaCorrente20mV_C1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSpanCorrenteAD_20mA_C1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanCorrente_20mA_C1 As System.Windows.Forms.Button
    Friend WithEvents txtSpanCorrente_20mA_C1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdZero4mA As System.Windows.Forms.Button
    Friend WithEvents cmdDefaultCal As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gbSA2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSpanADSA2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroSpanSAnaCurr2 As System.Windows.Forms.Button
    Friend WithEvents txtSpanValSA2 As System.Windows.Forms.TextBox
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultCalSent As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultModSent As System.Windows.Forms.TextBox
End Class
