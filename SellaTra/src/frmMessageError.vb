Public Class frmMessageError

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim BytIDEqui As Integer, StrNameEqui As String = ""

        Call Sub_GetIDandNomeEqui(BytIDEqui, StrNameEqui)

        Select Case gstrMessageError.TipoAction
            ' End stops the whole application at once, without running closing events or Dispose
            ' on the other forms.
            Case 1 '"Erro sem ação, apenas mensagem"
                End

            Case 2 '"TimeOut, pergunta de reconexão e envia cmd0ff_line"
                ' Only devices with ID 2 or 26 are sent command 11 before the dialog closes; for
                ' others it just closes.
                If BytIDEqui = 2 Or BytIDEqui = 26 Then
                    Call MDC_SubSendCmd11()
                End If

                Me.Close()

            Case 3 '"TimeOut, pergunta de reconexão e ja ta offline"
                Me.Close()
    
            Case 4 '"Usuário deve tentar de novo"
                Me.Close()

            Case 5 '"Avisado de que tem alarme"
                Me.Close()

            Case Else
                Me.Close()
        End Select
    End Sub

    Public Sub Sub_UpdateLanguage_frmMessageError()
        Me.lblMessageError.Text = GetStrings(411 + gintLanguage)
        Me.cmdOk.Text = GetStrings(3 + gintLanguage)
        Me.cmdOffline.Text = GetStrings(412 + gintLanguage)
    End Sub

    Private Sub frmMessageError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CloseButton As cls_CloseButton

        CloseButton = New cls_CloseButton
        CloseButton.Disable(Me)
        CloseButton = Nothing

        Me.lblErroGerado.Text = gstrMessageError.MessageError
        Me.lblDica.Text = gstrMessageError.Dica

        Select Case gstrMessageError.TipoAction
            Case 1 '"Erro sem ação, apenas mensagem"
                Me.cmdOk.Visible = True
                ' With the other child forms disabled, this dialog's buttons are the only way forward.
                For Each frmChild As Form In frmMain.MdiChildren
                    If frmChild IsNot Me Then frmChild.Enabled = False
                Next

            Case 2 '"TimeOut, pergunta de reconexão e envia cmd0ff_line"
                
            Case 3 '"TimeOut, pergunta de reconexão e ja ta offline"

            Case 4 '"Usuário deve tentar de novo"

            Case 5 '"Avisado de que tem alarme"
        End Select

        Call Sub_UpdateLanguage_frmMessageError()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub frmMessageError_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim CloseButton As cls_CloseButton

        CloseButton = New cls_CloseButton
        ' Reapplied after every size change, as in Load.
        CloseButton.Disable(Me)
        CloseButton = Nothing
    End Sub

    Private Sub frmMessageError_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Type 1 disabled the other child forms at load; they are enabled again as it closes.
        If gstrMessageError.TipoAction = 1 Then
            For Each frmChild As Form In frmMain.MdiChildren
                frmChild.Enabled = True
            Next
        End If
    End Sub

    Private Sub cmdOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOffline.Click
        ' The online timer is stopped and the status cleared before switching offline.
        frmMain.tmrOnLineComm.Enabled = False
        gintOnLineStatus = 0
        frmMain.sub_GoOffline()
        frmMain.sbarLbl_Rx.Visible = False
        frmMain.sbarLbl_Tx.Visible = False
        frmMain.stBarLblOnOff.Text = "Offline"
        Me.Close()
    End Sub
End Class
