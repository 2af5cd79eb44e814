' Shows a splash form that reads a language setting from the local-machine registry, writes a
' default of "1" when it reads as 0, and maps it to the global gintLanguage (0 or 10000). The
' labels are then filled in Portuguese or English, and the version label shows the assembly
' version. Each resize centres the form on the primary screen and starts tmrSplash, whose tick
' closes the form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6.Support
Friend Class frmSplash
	
	Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		sub_UpdateLanguage_frmSplash()
		
        lblBETA.Visible = False
        lblBuild.Visible = False
		
	End Sub
	
	Sub sub_UpdateLanguage_frmSplash()
		
		' Declaração de Variáveis:
		Dim dblLANNETOR As Integer
        Dim strValue_Ok As String
        Dim strValue_Tx_Flash As String
        Dim strValue_Version As String
		
		' Inicialização de Variáveis:
        strValue_Ok = ""
        strValue_Tx_Flash = ""
        strValue_Version = ""
		
		' OpenSubKey opens the key read-only. A missing key leaves 0, and a missing value comes
		' back as Nothing, which becomes 0 in this Integer.
		Using rkLANNETOR As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\LANNETOR\SellaTra")
			If rkLANNETOR IsNot Nothing Then dblLANNETOR = rkLANNETOR.GetValue("linguagem")
		End Using
		

        ' Comparing an Integer with Nothing tests for 0, so a missing key, a missing value or a
        ' stored 0 all write the default. Access or security failures are swallowed, so the
        ' re-read below may still give 0.
        If dblLANNETOR = Nothing Then
            Try
                Using rkLANNETOR As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\LANNETOR\SellaTra")
                    rkLANNETOR.SetValue("linguagem", "1")
                End Using
            Catch ex As UnauthorizedAccessException
            Catch ex As System.Security.SecurityException
            End Try
        End If

		Using rkLANNETOR As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\LANNETOR\SellaTra")
			If rkLANNETOR IsNot Nothing Then dblLANNETOR = rkLANNETOR.GetValue("linguagem")
		End Using
		
		' A stored "2" gives 10000, which selects the English texts. "1", 0 or any other number
		' gives 0, which selects Portuguese.
		Select Case dblLANNETOR
			Case 1
                gintLanguage = 0
			Case 2
                gintLanguage = 10000
			Case Else
                gintLanguage = 0
		End Select
		
		
        If gintLanguage = 0 Then
            lblLANNETOR.Text = "Automação Industrial Ltda"
        ElseIf gintLanguage = 10000 Then
            lblLANNETOR.Text = "Automação Industrial Ltda"
        End If

        If gintLanguage = 0 Then
            lblVersion.Text = "Versão"
            strValue_Version = "Versão"
        ElseIf gintLanguage = 10000 Then
            lblVersion.Text = "Version"
            strValue_Version = "Version"
        End If

        If gintLanguage = 0 Then
            lblDescricao.Text = "Ferramenta de Configuração para Equipamentos LANNETOR"
        ElseIf gintLanguage = 10000 Then
            lblDescricao.Text = "Configuration tool for LANNETOR devices"
        End If


        lblVersion.Text = strValue_Version & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        lblBuild.Text = ""
		
	End Sub
	
	Private Sub frmSplash_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		' The timer starts on every resize. The tick handler disables it before closing, so the
		' form closes once on the first tick.
		tmrSplash.Enabled = True
		Activate()
		With Me
            ' Only X and Y are applied. For example, a 1920-pixel screen and a 400-pixel form give
            ' X = (1920 − 400) / 2 = 760.
            .SetBounds(TwipsToPixelsX((PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - PixelsToTwipsX(Me.Width)) / 2), TwipsToPixelsY((PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - PixelsToTwipsY(Me.Height)) / 2), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
		End With
	End Sub
	
    Private Sub tmrSplash_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrSplash.Tick
        tmrSplash.Enabled = False
        Me.Close()
    End Sub
	
	
	Private Sub lblVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVersion.Click
		
	End Sub
End Class
