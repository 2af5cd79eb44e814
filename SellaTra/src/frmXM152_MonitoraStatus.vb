' Declares the designer-managed half of a Windows Forms window: the fields for its buttons, group
' boxes and graphics widgets, and the disposal of its components container. Controls come in
' repeated sets. Two relays each have a force button, a reset button and a widget in its own group
' box. Four widget families are suffixed C0 to C4, one widget per channel, each in its own group
' box. There are also three single widgets and a close button. Every control field is WithEvents,
' so methods of this partial class can bind to its events through Handles clauses.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Array
Imports System.Net.Sockets
Imports LANNETORComponents

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmXM152_MonitoraStatus
    Inherits System.Windows.Forms.Form

#Region " Component Designer generated code "

    ''' <summary>
    ''' Holds the form's non-visual components. It may be Nothing, which is why Dispose checks it
    ''' first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Relay buttons come in matched force and reset pairs, and the trailing 1 or 2 selects the
    ''' relay.
    ''' </summary>
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    Friend WithEvents gbReles As System.Windows.Forms.GroupBox
    Friend WithEvents gbRele2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each relay widget is paired with the group box declared just before it: gbRele2 for relay 2
    ''' and gbRele1 for relay 1.
    ''' </summary>
    Friend WithEvents VbWidgetRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbRele1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Alarm widgets follow the pattern VbWidgetAl&lt;n&gt;C&lt;k&gt;, where n is 1 or 2 and k runs
    ''' from 0 to 4. Changing the channel count means adding or removing a widget and its group box
    ''' in all four families.
    ''' </summary>
    Friend WithEvents VbWidgetAl2C0 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C0 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The VbWSBOHigh and VbWSBOLow families use the same five-channel suffixes, C0 to C4.
    ''' </summary>
    Friend WithEvents VbWSBOHighC0 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOLowC0 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOHighC4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOHighC3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOHighC2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOHighC1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOLowC4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOLowC3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOLowC2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWSBOLowC1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetResetDefault As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetResetRele As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetMem As GraphicsServer.GSNet.Widgets.VBWidgetWin

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is True only on an explicit Dispose call. During finalization it is False
            ' and managed objects must not be touched, so the container is released only in the
            ' first case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base Form still releases its handle and child controls even
            ' if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
