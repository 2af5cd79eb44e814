' Declares the control fields and disposal logic for a Windows Forms configuration window, mixing
' standard WinForms controls with DevExpress SimpleButton instances. Each control field is
' declared Friend WithEvents, so event handlers can bind to them through Handles clauses, and code
' in the same assembly can reach them. Disposal releases the designer's components container
' before handing off to the base Form.
Option Strict On
Imports SellaTra.FaltantesXML

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields unhooks Handles-bound
    ''' handlers from the old control and hooks them to the new one. Each field holds Nothing until
    ''' it is assigned.
    ''' </summary>
    Friend WithEvents nUpDwnVSeg2Low As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The sort, delete and add-line buttons are DevExpress SimpleButton, while the move up/down
    ''' buttons are plain WinForms Button, so a shared handler must not assume one type when casting
    ''' sender.
    ''' </summary>
    Friend WithEvents cmdOrdenarDecrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLINOUT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarDecrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOrdenarCrescenteLININ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDelLine As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddLineDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmd_MoveDownLine As System.Windows.Forms.Button
    Friend WithEvents cmd_MoveUPLine As System.Windows.Forms.Button
    Friend WithEvents optTempK As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nUpDwnVSeg1High As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nUpDwnVSeg2High As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHabVS2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkHabVS1 As System.Windows.Forms.CheckBox
    Friend WithEvents gbConfigRele As System.Windows.Forms.GroupBox
    Friend WithEvents configRele As System.Windows.Forms.CheckBox
    Friend WithEvents gbLinAnaGrafico As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLinAnaGrafico As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINO As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINO As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINO As System.Windows.Forms.Button
    Friend WithEvents txtFatorMulLINO As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gbFatorMulXS As System.Windows.Forms.GroupBox
    Friend WithEvents radioFatorSubLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorAdiLINI As System.Windows.Forms.RadioButton
    Friend WithEvents radioFatorMulLINI As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFatorMulLINI As System.Windows.Forms.Button
    Friend WithEvents txtFatorMulLINI As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label

    ' num do canal que está sendo configurado

    ' variavel para funcionalidade LE DA TAB DE LINEARIZACAO PARA TAB DE CONFIG - 100d08m2014

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The null check guards against a container that was never created, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally so the base Form still releases its handle and child
            ' controls even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
