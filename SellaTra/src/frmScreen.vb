' Designer-side declarations for a form that uses an image list, a context menu with four items, a
' split container, a GraphicsServer widget window and a DevExpress image list box. Dispose
' releases the components container and then the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuScreen_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuObjectPropriety As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this control's events, and reassigning the field
    ''' moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents VbWidgetWin1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents MnuMovable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAjusteObjeto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListBoxControl1 As DevExpress.XtraEditors.ImageListBoxControl

    Private DragPoint As Point

#Region " Variáveis Públicas "
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
