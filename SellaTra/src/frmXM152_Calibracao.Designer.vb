<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXM152_Calibracao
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
    Friend WithEvents tabPT100 As System.Windows.Forms.TabPage
    Friend WithEvents gbEscala As System.Windows.Forms.GroupBox
    Friend WithEvents txtZeroC0 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroC2 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroC3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroC0 As System.Windows.Forms.Button
    Friend WithEvents tabmV As System.Windows.Forms.TabPage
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
    Friend WithEvents cmdDefaultCal As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanPT100C4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeromVC4 As System.Windows.Forms.Button
    Friend WithEvents cmdZeromVC3 As System.Windows.Forms.Button
    Friend WithEvents cmdZeromVC2 As System.Windows.Forms.Button
    Friend WithEvents cmdZeromVC1 As System.Windows.Forms.Button
    Friend WithEvents txtSpanPT100C0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanPT100C1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanPT100C2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanPT100C3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeromVC0 As System.Windows.Forms.Button
    Friend WithEvents txtZeroC4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroC4 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroC3 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroC2 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroC1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanMVC4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanMV_C4 As System.Windows.Forms.Button
    Friend WithEvents cmdSpanMV_C3 As System.Windows.Forms.Button
    Friend WithEvents cmdSpanMV_C2 As System.Windows.Forms.Button
    Friend WithEvents cmdSpanMV_C1 As System.Windows.Forms.Button
    Friend WithEvents txtSpanMVC0 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanMVC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanMVC2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanMVC3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanMV_C0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtZeroMVC4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroMV_C4 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroMV_C3 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroMV_C2 As System.Windows.Forms.Button
    Friend WithEvents cmdZeroMV_C1 As System.Windows.Forms.Button
    Friend WithEvents txtZeroMVC0 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroMVC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroMVC2 As System.Windows.Forms.TextBox
    Friend WithEvents txtZeroMVC3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroMV_C0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTesteLedFrontal As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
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
