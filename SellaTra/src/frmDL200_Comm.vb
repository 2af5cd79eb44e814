' Designer-side part of the communication form: it declares the controls for three parallel rule
' panels (R1 to R3), each with start and stop buttons, a status label, a group box and a graphics
' widget, plus two menu items and a background worker, alongside private fields for ports, server
' address, device IP and mask, timing and arrays of control references. Dispose releases the
' designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDL200_Comm
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is only disposed on an explicit Dispose (disposing True), and only if
            ' the designer created one, so a finalizer call or a form without components skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAquiR3Parar As System.Windows.Forms.Button
    Friend WithEvents lblStatusRegra3 As System.Windows.Forms.Label
    Friend WithEvents cmdAquiR3Iniciar As System.Windows.Forms.Button
    Friend WithEvents gbStatusR3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusLogR2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusRegra2 As System.Windows.Forms.Label
    Friend WithEvents cmdAquiR2Parar As System.Windows.Forms.Button
    Friend WithEvents gbStatusR2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdAquiR2Iniciar As System.Windows.Forms.Button
    Friend WithEvents gdbStatusLogR1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAquiR1Parar As System.Windows.Forms.Button
    Friend WithEvents cmdAquiR1Iniciar As System.Windows.Forms.Button
    Friend WithEvents lblStatusRegra1 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents MnuBaixarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAbrirArqNotePad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwThread_Comm_Baixar_DL200 As System.ComponentModel.BackgroundWorker

    '' *****************************************************************
    '' Discovery Port
    Private DiscoveryPort As Integer
    ''' <summary>
    ''' Unlike DiscoveryPort, which is a mutable field, the response port is fixed at compile time.
    ''' </summary>
    Private Const ResponsePort As Integer = 4048

    '' Server IP Address (DH200). Connection to DL200 via this IP.
    Private ServerIP As String

    '' Server Port
    Private ServerPort As Integer

    '' Vars auxiliares da leitura do DISPOSITIVO
    Private fstrIPAddressC As String
    Private fstrMaskC As String

    '' Var auxiliar
    Private nodx As TreeNode

    '' COMUNICACAO
    Private msngStartTime As Single
    Private Const intSeconds As Short = 1
    Private fintID As Integer

    '' GUI COMPONENTS OBJECTS
    Private ftxtTimeOut As TextBox()
    Private fcmbParidade As ComboBox()
    Private fcmbBR As ComboBox()
    Private fnUDEndInit As NumericUpDown()
    Private fnUDEndFinal As NumericUpDown()
    Private fchkRegrasDwl As CheckBox()
    Private fpicRegrasDwl_Ok As PictureBox()
    Private fpicRegrasDwl_Err As PictureBox()
    Private fpicRegrasUpl_Ok As PictureBox()
    Private fpicRegrasUpl_Err As PictureBox()

    ''COMANDO PARA BAIXAR DADOS

    '' RESIZE CONTROLS STRUCT
    Private ProportionsArray() As CtrlProportions

    Private flngLeftCoord As Integer

End Class
