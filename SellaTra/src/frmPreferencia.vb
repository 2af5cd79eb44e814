''' <summary>
''' Preferences form that ties its controls to two global settings: the checkbox writes
''' gblnGeraArqCaliDM as soon as it is toggled, while the numeric adjustment is copied back to
''' gintAjusteTCPDL200 only when cmdSair is clicked. Load fills both controls from the globals.
''' </summary>
Public Class frmPreferencia

    Private Sub chkGeraArquivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGeraArquivo.CheckedChanged

        If chkGeraArquivo.Checked = True Then
            gblnGeraArqCaliDM = True
        Else
            gblnGeraArqCaliDM = False
        End If

    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click

        ' Only this exit path saves the numeric value; closing the form any other way keeps the
        ' previous global.
        gintAjusteTCPDL200 = CInt(nUDAjusteTCPDL200.Value)
        Me.Close()

    End Sub

    Private Sub frmPreferencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If gblnGeraArqCaliDM Then
            chkGeraArquivo.Checked = True
        Else
            chkGeraArquivo.Checked = False
        End If

        ' The global must lie within the control's Minimum–Maximum range, or setting Value throws.
        nUDAjusteTCPDL200.Value = gintAjusteTCPDL200
        
    End Sub

    Public Sub Sub_UpdateLanguage_frmPreferencia()
        ' Each caption index is a base number plus the gintLanguage offset.
        Me.Text = GetStrings(297 + gintLanguage)
        tabCalibracao.Text = GetStrings(236 + gintLanguage)
        gbCalibracao.Text = GetStrings(298 + gintLanguage)
        chkGeraArquivo.Text = GetStrings(299 + gintLanguage) 'GERAR ARQUIVO
        cmdSair.Text = GetStrings(9 + gintLanguage)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Set this form's MDI Parent.
        Me.MdiParent = frmMain
        frmMain.Show()

        Call Sub_UpdateLanguage_frmPreferencia()

    End Sub
End Class
