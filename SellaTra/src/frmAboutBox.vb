''' <summary>
''' About dialog opened as a child window of frmMain. The constructor attaches it to frmMain and
''' shows that form, hides the beta and build labels, then fills the captions through GetStrings
''' with each index offset by gintLanguage and appends the assembly version. The close button closes
''' the dialog.
''' </summary>
Public NotInheritable Class frmAboutBox

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Shows frmMain so that this child has a visible parent window.
        frmMain.Show()

        Call sub_InicializaFrmAboutBox()
        Call sub_UpdateLanguage_frmAbout()

    End Sub

    Public Sub sub_InicializaFrmAboutBox()
        Dim ApplicationTitle As String

        ' Falls back to the assembly name without its extension when no title is set.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.lblBETA.Visible = False
        Me.lblBuild.Visible = False

    End Sub

    Public Sub sub_UpdateLanguage_frmAbout()

        lblLANNETOR.Text = GetStrings(54 + gintLanguage)
        lblVersion.Text = GetStrings(55 + gintLanguage)
        lblDescricao.Text = GetStrings(56 + gintLanguage)
        cmdFechar.Text = GetStrings(57 + gintLanguage)
        Me.lblVersion.Text = GetStrings(55 + gintLanguage) & " " & My.Application.Info.Version.Major & "." & _
                         My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & _
                         My.Application.Info.Version.Revision
        Me.lblBuild.Text = ""

        Me.Text = GetStrings(399 + gintLanguage)

    End Sub

    Private Sub TextBoxDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

    Private Sub lblVersion_Click(sender As System.Object, e As System.EventArgs) Handles lblVersion.Click
    End Sub

    Private Sub lblDescricao_Click(sender As Object, e As EventArgs) Handles lblDescricao.Click

    End Sub

End Class
