' Declares the designer half of the frmPSM750 form: its controls as Friend WithEvents fields, the
' disposal of the designer's component container, and a few private fields holding widget objects
' and a stop flag. The controls' events can be bound with Handles clauses because the fields are
' declared WithEvents.
Imports GraphicsServer.GSNet.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSM750
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True), not from
        ' finalization, and only if the designer ever created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the form's own resources
        ' are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents optDown As System.Windows.Forms.RadioButton
    Friend WithEvents optUp As System.Windows.Forms.RadioButton
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents optParar As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nUDSpansAna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDZerosAna As System.Windows.Forms.NumericUpDown
    Friend WithEvents gdbSerial As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviarSerial As System.Windows.Forms.Button
    Friend WithEvents nUDSerial As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents cmdLerSerial As System.Windows.Forms.Button
    Friend WithEvents infoButton As System.Windows.Forms.Button
    Friend WithEvents btnADLogger As System.Windows.Forms.Button

#Region "DECLARACOES"
    ''' <summary>
    ''' These are typed as the base classes, so each field can hold any derived needle or device
    ''' object.
    ''' </summary>
    Private capturedNeedle As NeedleBase
    Private capturedDevice As ScaleDeviceBase
    Private needleToUse As MeterNeedle

    ''' <summary>
    ''' A Boolean field starts as False when the form is constructed.
    ''' </summary>
    Private fblnStop As Boolean
#End Region

End Class
