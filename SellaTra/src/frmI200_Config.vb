' Partial declaration of a Windows Forms settings dialog: it holds the form's disposal logic and
' one field per control (a tab page, group boxes, radio buttons, numeric spinners, labels, text
' boxes and a button). Event handlers elsewhere in the class reach these controls through the
' fields below.
Option Strict Off
Option Explicit On

Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmI200_Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is False when called from the finalizer, so managed components are only
            ' released on an explicit Dispose; components stays Nothing when the designer added no
            ' non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and disposes the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in other parts of this class attach through Handles clauses, and
    ''' Friend exposes the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents tabSQR As System.Windows.Forms.TabPage
    Friend WithEvents gbSQR_Habilita As System.Windows.Forms.GroupBox
    Friend WithEvents optSQR_Desabilita As System.Windows.Forms.RadioButton
    Friend WithEvents optSQR_Habilita As System.Windows.Forms.RadioButton
    Friend WithEvents gbSQR_Fator As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal bounded by the control's Minimum and Maximum.
    ''' </summary>
    Friend WithEvents nUD_SQR_Fator As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbSQL_Limites As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nUDLimiteLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nUDLimiteHi As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbTempUnidades As System.Windows.Forms.GroupBox
    Friend WithEvents optTempF As System.Windows.Forms.RadioButton
    Friend WithEvents optTempC As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is a string, so any numeric use needs parsing first.
    ''' </summary>
    Friend WithEvents txtTotSP_Al2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotSP_Al1 As System.Windows.Forms.TextBox
    Friend WithEvents lblReleTotalizacaoA1 As System.Windows.Forms.Label
    Friend WithEvents lblReleTotalizacaoA2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents optEnDigSemAcao As System.Windows.Forms.RadioButton
    Friend WithEvents optEnDigDesab As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optAtuaTecSemAcao As System.Windows.Forms.RadioButton
    Friend WithEvents optAtuaTecDesab As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLimparTot As System.Windows.Forms.Button

    'Criação de Arrays com o Componentes desejados

End Class
