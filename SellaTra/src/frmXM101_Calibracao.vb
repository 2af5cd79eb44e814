' Declares the designer-managed half of the calibration form: a Form subclass whose fields hold
' its text boxes, buttons, group boxes, radio buttons, tab page and data grid, mostly in groups
' that pair a value box, an _AD box and a command button. Every control field is Friend
' WithEvents, so a handler declared with a Handles clause on one of these names attaches whenever
' a control instance is assigned to that field. Dispose releases the components container before
' the base form frees its own resources.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally means MyBase.Dispose still runs even if disposing the components
        ' container throws, so the form's handle and child controls are still released.
        Try
            ' components can be Nothing, and disposing is False on the finalizer path, where other
            ' managed objects must not be touched; either case skips this call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each span group (GroupBox4, GroupBox5, GroupBox6) holds a label, a txtSpan*_AD box, a
    ''' cmdSpan* button and a txtSpan* value box, all named after the same range.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSpan250Vcc_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan250Vcc As System.Windows.Forms.Button
    Friend WithEvents txtSpan250Vcc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSpan250Vca_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan250Vca As System.Windows.Forms.Button
    Friend WithEvents txtSpan250Vca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSpan5Aca_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan5Aca As System.Windows.Forms.Button
    Friend WithEvents txtSpan5Aca As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The PT100 groups follow the same pairing, with txtZeroPT100_35mA beside txtZeroPT100_AD35mA
    ''' and one button per group.
    ''' </summary>
    Friend WithEvents gbZeroPT100Linha As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtZeroPT100_AD35mA As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroPT100_1_Linha As System.Windows.Forms.Button
    Friend WithEvents txtZeroPT100_35mA As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents gbCorrentePT100_800C As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100_800C As System.Windows.Forms.Button
    Friend WithEvents txtPT100_800C As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroXM101_250Vca As System.Windows.Forms.Button
    ''' <summary>
    ''' GroupBox2 and gbSaidaAnalogica mirror each other for S2 and S1: each has a Tensao set and a
    ''' Corrente set, each set made of a value box, an AD box and a button.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanS2AnaCorrenteAD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS2AnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS2AnaTensaoAD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS2AnaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtSpanS2AnaTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS2AnaTensao As System.Windows.Forms.Button
    Friend WithEvents gbSaidaAnalogica As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanS1AnaCorrenteAD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS1AnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS1AnaTensaoAD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS1AnaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtSpanS1AnaTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS1AnaTensao As System.Windows.Forms.Button
    Friend WithEvents gbTemp As System.Windows.Forms.GroupBox
    Friend WithEvents txtPT100_1Temp_In As System.Windows.Forms.TextBox
    Friend WithEvents cmdPT100_1Temp As System.Windows.Forms.Button
    Friend WithEvents txtPT100_1Temp_Out As System.Windows.Forms.TextBox
    ''' <summary>
    ''' tabMudarXM101 is a TabPage, so it only shows once it is added to a TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents tabMudarXM101 As System.Windows.Forms.TabPage
    Friend WithEvents gbTrocaXM101 As System.Windows.Forms.GroupBox
    Friend WithEvents optXM101_BV As System.Windows.Forms.RadioButton
    Friend WithEvents optXM101_BI As System.Windows.Forms.RadioButton
    Friend WithEvents optXM101_AV As System.Windows.Forms.RadioButton
    Friend WithEvents optXM101_AI As System.Windows.Forms.RadioButton
    Friend WithEvents txtXM101_Atual As System.Windows.Forms.TextBox
    Friend WithEvents cmdSendCmdTrocaXM101 As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid's display order of colEnd, colValor and colSaida comes from its Columns collection,
    ''' not from the order of these field declarations.
    ''' </summary>
    Friend WithEvents dgCalibSaidas As System.Windows.Forms.DataGridView
    Friend WithEvents colEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSaida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    ''' <summary>
    ''' The login group pairs txtUsuario and txtSenha with btnLogin, while lblnomeCompleto and
    ''' Label18 are separate label fields.
    ''' </summary>
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

End Class
