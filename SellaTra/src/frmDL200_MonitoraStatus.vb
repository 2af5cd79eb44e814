''' <summary>
''' DL200 status: whether each of rules 1 to 4 is logging, from the "DL200 STATUS" reply that
''' frmMain's status poll leaves in gstrArrayStatus (fields 2 to 5, 1 = logging).
''' </summary>
Public Class frmDL200_MonitoraStatus

    Private Sub frmDL200_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lintIDEquip As Integer = 0
        Dim lstrNomeEquip As String = ""

        Sub_GetIDandNomeEqui(lintIDEquip, lstrNomeEquip)
        Me.Text = lstrNomeEquip & " Status"
        ' The last status read, if any; the poll refreshes it while online.
        If gstrArrayStatus IsNot Nothing AndAlso gstrArrayStatus.Length > 5 Then DL200_AtualizaLeds()
    End Sub

    ''' <summary>
    ''' The form is made an MDI child of frmMain, and frmMain is shown as well.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Lights the lamp of each rule whose status field is 1 and writes "Logando"/"Não Logando"
    ''' beside it, as frmDL200_Comm does.
    ''' </summary>
    Public Sub DL200_AtualizaLeds()
        Dim wdgRegra() As GraphicsServer.GSNet.Widgets.VBWidgetWin = {VbWidgetSRegra1, VbWidgetSRegra2, VbWidgetSRegra3, VbWidgetSRegra4}
        Dim lblRegra() As System.Windows.Forms.Label = {lblStatusRegra1, lblStatusRegra2, lblStatusRegra3, lblStatusRegra4}
        Dim stpRegra As GraphicsServer.GSNet.Widgets.StopLight
        Dim intRegra As Integer

        Try
            For intRegra = 0 To 3
                stpRegra = CType(wdgRegra(intRegra).Widget.DeviceList(0), GraphicsServer.GSNet.Widgets.StopLight)
                ' A field that cannot convert to Integer raises an exception, reported below.
                If CInt(gstrArrayStatus(intRegra + 2)) = 1 Then
                    stpRegra.BulbList.GetBulb(0).IsActive = True
                    lblRegra(intRegra).Text = "Logando"
                Else
                    stpRegra.BulbList.GetBulb(0).IsActive = False
                    lblRegra(intRegra).Text = "Não Logando"
                End If
            Next
            Me.Refresh()
        Catch ex As Exception
            Call Mod_ShowFormMessageError("Erro leitura STATUS", "Este problema pode estar associado a configuração da regra.", CStr(4))
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
