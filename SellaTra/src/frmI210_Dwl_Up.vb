''' <summary>
''' Displays the connected device's current ID, firmware version, parity and baud rate, and queues
''' download or upload requests for it. Each button does nothing unless the global online flag is
''' set. When it is, the button appends one entry to the shared gAsyncCmmdSend queue, which other
''' code sends. Download first saves the open frmI210_Config form and stops if saving fails.
''' </summary>
Public Class frmI210_Dwl_Up

    Private Sub frmI210_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = Mod_Comm.gstrParidade
        txtAtualBaudRateP1.Text = Mod_Comm.gstrBaudRate

        ' Size is kept because docking resizes the form; docking to the bottom only serves to get
        ' a bottom-aligned position, which is then applied at the original size.
        Dim slSize As New Point(Me.Size)

        Me.Dock = DockStyle.Bottom
        Dim slLocation As New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None

        Me.Location = slLocation
        Me.Size = slSize
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim intBuffSend As Long = 0

        ' This is a bitwise test of the OnLine flag; when offline the click is silently ignored.
        If gintOnLineStatus And enuStatus_OnLine.OnLine Then
            If MGE_CheckIsFormOpened("frmI210_Config") Then
                'salvar dados do form de config
                frmI210_Config.Focus()
                ' Stopping here keeps a download from being queued while configuration changes are
                ' unsaved.
                If frmI210_Config.FunBlnSalvarConfigDB_I210() = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            Dim intOut As Integer
            Dim strEventos As String

            intOut = 0
            strEventos = ""
            ' This appends after the last existing slot, and ReDim Preserve keeps any commands
            ' still pending.
            intBuffSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intBuffSend)
            ' This frame is identical to Upload's; only CommandIndex tells the two requests apart.
            gAsyncCmmdSend(intBuffSend).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(intBuffSend).TimeOut = 1000
            gAsyncCmmdSend(intBuffSend).CommandIndex = enuCommands.intDWNLD_I210
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim intBuffSend As Long = 0
        Dim strBuff As String = ""

        If gintOnLineStatus And enuStatus_OnLine.OnLine Then
            Dim intID As Integer = 0
            Dim strEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, strEqui)
            intBuffSend = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intBuffSend)
            strBuff = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(intBuffSend).Buffer = strBuff
            gAsyncCmmdSend(intBuffSend).TimeOut = 1000
            gAsyncCmmdSend(intBuffSend).CommandIndex = enuCommands.intUPLD_I210
        End If
    End Sub

End Class
