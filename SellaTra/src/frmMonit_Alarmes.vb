' Declares the controls and private state of a Windows Forms window for watching alarms, and
' releases its components when the window is disposed. Two alarm sections each hold sixteen
' per-channel GroupBox and VBWidgetWin pairs, named by alarm and channel number. A relay section,
' command buttons and a timer sit beside them. Two private arrays give indexed access to the LED
' widgets of each alarm. Dispose frees the component container first, then passes to the base
' form.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports GraphicsServer.GSNet.Widgets


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers declared with Handles attach to this control, and assigning
    ''' a new instance to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Each alarm has an outer group box, and each channel has its own inner group box holding one
    ''' widget, named gbAlarme&lt;alarm&gt;Canal&lt;channel&gt; and
    ''' VbWidgetAl&lt;alarm&gt;C&lt;channel&gt;; channels 1 to 10 are declared here.
    ''' </summary>
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal10 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C10 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C9 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C8 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal7 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C7 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C6 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal5 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C5 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Alarm 2 repeats the same per-channel layout, so a change to one alarm's channel controls
    ''' usually needs the matching change in the other.
    ''' </summary>
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2Canal10 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C10 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C9 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C8 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal7 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C7 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal6 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C6 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal5 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C5 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Each of the two relays has its own reset button (cmdResetRele1 here, cmdResetRele2 below)
    ''' and its own force button.
    ''' </summary>
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdLeitura As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    ''' <summary>
    ''' Each relay has a group box holding a single widget, grouped inside gbReles.
    ''' </summary>
    Friend WithEvents gbRele2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update these
    ''' widgets directly without marshalling.
    ''' </summary>
    Friend WithEvents tmrDM310Alarme As System.Windows.Forms.Timer
    ''' <summary>
    ''' Channels 11 to 16 of alarm 1 are declared apart from channels 1 to 10. Code that walks all
    ''' channels by name or index has to cover both blocks to reach all sixteen.
    ''' </summary>
    Friend WithEvents gbAlarme1Canal16 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C16 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C15 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C14 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C13 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1Canal11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' Channels 11 to 16 of alarm 2 follow the same split as alarm 1.
    ''' </summary>
    Friend WithEvents gbAlarme2Canal16 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C16 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C15 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C14 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C13 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C12 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme2Canal11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C11 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    ''' <summary>
    ''' The force buttons pair with the reset buttons declared above, one of each per relay.
    ''' </summary>
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button

    ''' <summary>
    ''' These two fields store a NeedleBase and a ScaleDeviceBase reference. They are Nothing until
    ''' assigned, so reading a member through them first throws NullReferenceException.
    ''' </summary>
    Private capturedNeedle As GraphicsServer.GSNet.Widgets.NeedleBase
    Private capturedDevice As GraphicsServer.GSNet.Widgets.ScaleDeviceBase

    ''' <summary>
    ''' Starts as Nothing like the fields above, and has to be assigned before use.
    ''' </summary>
    Private needleToUse As GraphicsServer.GSNet.Widgets.MeterNeedle

    ''' <summary>
    ''' A Boolean field starts as False.
    ''' </summary>
    Private fblnStop As Boolean

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until ReDim or assignment; indexing it
    ''' earlier throws. Its elements are references to the same widget controls, not copies.
    ''' </summary>
    Private sArrayLedAlarme1() As GraphicsServer.GSNet.Widgets.VBWidgetWin  'Variável que armazena os valores de LED'S das ALARMES 1 em forma de ARRAY
    ''' <summary>
    ''' Same rules as the alarm 1 array. The two arrays are separate, so filling one does not fill
    ''' the other.
    ''' </summary>
    Private sArrayLedAlarme2() As GraphicsServer.GSNet.Widgets.VBWidgetWin  'Variável que armazena os valores de LED'S das ALARMES 2 em forma de ARRAY

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer. components
        ' stays Nothing when nothing was placed in the container, which is why it is checked
        ' before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes after the container is released, so the form's handle and child
        ' controls are torn down last.
        MyBase.Dispose(disposing)
    End Sub

End Class
