''' <summary>
''' An MDI child window that wraps a WebBrowser control with a toolbar strip. The back, forward and
''' print buttons act on the control. The control's Navigated, DocumentCompleted, ProgressChanged
''' and StatusTextChanged events feed the address box, progress bar and status text. On close, it
''' passes the web menu item and toolbar button to frmMain.sub_AjustaMenuToolBar.
''' </summary>
Public Class frmWebBrowser

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' frmMain is the default form instance, so this child attaches to that instance; Show
        ' makes the parent visible so the child opens inside it.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub Strip_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strip_Print.Click
        WebBrowser1.ShowPrintDialog()

    End Sub

    Private Sub Strip_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strip_Back.Click
        WebBrowser1.GoBack()
        ' Url is Nothing until a page has loaded, so the guard avoids calling ToString on Nothing;
        ' the Navigated handler sets the box again once navigation ends.
        If WebBrowser1.Url IsNot Nothing Then Strip_txtURL.Text = WebBrowser1.Url.ToString
    End Sub

    Private Sub Strip_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Strip_Forward.Click
        WebBrowser1.GoForward()
        If WebBrowser1.Url IsNot Nothing Then Strip_txtURL.Text = WebBrowser1.Url.ToString
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Strip_txtURL.Text = WebBrowser1.Url.ToString
        Strip_PrgBar.Visible = False
    End Sub

    Private Sub WebBrowser1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles WebBrowser1.ProgressChanged
        ' Maximum comes from MaximumProgress, and CurrentProgress is clamped into
        ' Minimum..Maximum, because a Value outside that range throws; for example, -1 becomes
        ' Minimum. The empty Catch swallows any exception here, including an overflow in CInt.
        Try
            Strip_PrgBar.Visible = True
            'intervalos da progressbar
            Strip_PrgBar.Maximum = CInt(e.MaximumProgress)
            'Carregamento da pagina
            Strip_PrgBar.Value = Math.Min(Math.Max(CInt(e.CurrentProgress), Strip_PrgBar.Minimum), Strip_PrgBar.Maximum)

            If e.MaximumProgress = 0 Then
                Strip_PrgBar.Visible = False
            End If

            ' The bar hides once progress is negative or within one of the maximum: with
            ' MaximumProgress 10000, CurrentProgress 9999 already hides it.
            If e.CurrentProgress < 0 Or e.CurrentProgress >= (e.MaximumProgress - 1) Then
                Strip_PrgBar.Visible = False
            End If

        Catch ex As Exception
            'Nada

        End Try
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        Strip_txtURL.Text = e.Url.ToString
    End Sub

    Private Sub WebBrowser1_FileDownload(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.FileDownload

    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        Strip_StatusText.Text = WebBrowser1.StatusText

    End Sub

    Private Sub frmWebBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'fechou a janel filha, ajusta a toolbar da MDI mae
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuWebBrowser, Nothing, True, False, frmMain._tbToolBar_Web, Nothing, True, False)
    End Sub

    Private Sub frmWebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
End Class
