' Designer-managed half of a Windows Forms dialog: it declares the form's controls as fields and
' releases the form's component container on disposal. The controls are standard WinForms buttons,
' group boxes, check boxes, radio buttons, text boxes and labels, plus DevExpress simple buttons.
' Being WithEvents fields, they let event handlers elsewhere in the partial class attach through
' Handles clauses.
Imports DevExpress

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmI210_Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), not
            ' from the finalizer; components stays Nothing when no designer component needed a
            ' container, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call frees the window handle and child controls, so it must run last and
            ' always.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control instance moves any
    ''' Handles-bound event handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents cmd_MoveUPLine As System.Windows.Forms.Button
    Friend WithEvents cmdOrdenarDecrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLine As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gbConfigRele2 As System.Windows.Forms.GroupBox
    Friend WithEvents configRele2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbConfigRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents configRele1 As System.Windows.Forms.CheckBox
    Friend WithEvents gbLinAnaGrafico As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLinAnaGrafico As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINO As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINO As System.Windows.Forms.Button
    Friend WithEvents txtFatorMulLINO As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gbFatorMulXS As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINI As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINI As System.Windows.Forms.Button
    Friend WithEvents txtFatorMulLINI As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

#Region "Variáveis"

    '-- Variáveis do form

    '-- arrays p/ facilitar o acesso e atribuicao

    '== Instancia de classes

    ' Para controlar alterações na datagrid sem atualizar o network!

#End Region

End Class
