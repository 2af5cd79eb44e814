' Designer half of frmCommPrm: declares the text box, three labels and group box for its default
' settings area, and frees its component container on disposal.
Imports System.ComponentModel
Imports SellaTra.LANNETORFunctions
Imports SellaTra.CommFunctions
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are freed only on an explicit Dispose, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base disposal happens even if freeing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDefaultId As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultPar As System.Windows.Forms.Label
    Friend WithEvents lblDefaultBR As System.Windows.Forms.Label
    Friend WithEvents lblDefaultId As System.Windows.Forms.Label
    Friend WithEvents gbPrmDefault As System.Windows.Forms.GroupBox

End Class
