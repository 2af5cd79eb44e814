''' <summary>
''' Shows the device's current ID, firmware version, parity and baud rate from global state, and
''' lets the user queue an XM152 configuration download or upload. Each button returns silently
''' unless the online bit is set in gintOnLineStatus. It then appends one entry to the shared
''' gAsyncCmmdSend array with the same six-byte frame and a 1000 timeout. Only the CommandIndex
''' tells download from upload. Before queuing, download saves the configuration form's data when
''' that form is open. Constructing this form makes it an MDI child of frmMain and shows frmMain.
''' </summary>
Public Class frmXM152_Dwl_Up

    Private Sub frmXM152_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim wSizeForm As System.Drawing.Point

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'alinha form na parte inferior
        wSizeForm = New System.Drawing.Point(Me.Size)
        ' Docking to the bottom moves the form to the bottom of its parent. Its location is
        ' captured, docking is removed and the location restored, so the form stays there
        ' undocked. The saved size undoes any stretching from docking.
        Me.Dock = DockStyle.Bottom
        Dim wPtForm = New System.Drawing.Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = wPtForm
        Me.Size = wSizeForm


    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click

        Dim lngInd As Long
        Dim lngLastElem As Long

        lngLastElem = 0

        ''check online
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        '*** start Download Config.

        If MGE_CheckIsFormOpened("frmXM152_Config") Then
            frmXM152_Config.Focus()
            ' A failed save only warns; the download is still queued below.
            If frmXM152_Config.FunBlnSalvarConfigDB_XM152() = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If

        Dim intParoDest As Integer
        Dim strNomeEquip As String
        intParoDest = 0
        strNomeEquip = ""

        ' Appends one slot after the last one; for example, UBound 2 gives index 3, and Preserve
        ' keeps entries already queued.
        lngInd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngInd)

        ' The frame starts with the device ID byte, followed by the fixed bytes 3, 0, 0, 0, 1.
        gAsyncCmmdSend(lngInd).Buffer = CStr(Chr(gbytID)) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
        gAsyncCmmdSend(lngInd).TimeOut = 1000
        gAsyncCmmdSend(lngInd).CommandIndex = gcstAsyncOLDownloadOnlineXM152

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngInd As Long
        Dim lngLastElem As Long
        Dim strMsgStatus As String

        lngLastElem = 0
        strMsgStatus = ""

        '-- check if online
        If (gintOnLineStatus And gcstOnlineState) = 0 Then
            Exit Sub
        End If

        '*** start Upload Config.

        Dim intParoDest As Integer
        Dim strNomeEquip As String

        intParoDest = 0
        strNomeEquip = ""
        Call Sub_GetIDandNomeEqui(intParoDest, strNomeEquip)

        lngInd = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngInd)

        strMsgStatus = CStr(Chr(gbytID)) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

        gAsyncCmmdSend(lngInd).Buffer = strMsgStatus
        gAsyncCmmdSend(lngInd).TimeOut = 1000
        gAsyncCmmdSend(lngInd).CommandIndex = gcstAsyncOLSendUploadXM152

    End Sub

End Class
