' Calibration form shown as an MDI child of frmMain. On load it picks one of four option buttons
' from the equipment ID and shows only the login group; funBlnUpdateRegCalib fills the outputs
' grid from the equipment's Modbus table, and closing the form resets the main menu and clears the
' calibration monitoring flag.
Imports System.IO.Ports
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmXM101_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written into the third column of every grid row that funBlnUpdateRegCalib adds.
    ''' </summary>
    Friend fstrNumSaida As String = ""

    Public Sub New()
        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub frmXM101_Calibracao_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Masks out only the calibration monitoring bit, leaving the other flags in
        ' gintOnLineStatus as they were.
        gintOnLineStatus = gintOnLineStatus And (Not gcstOLMonitoringCalibration)
    End Sub


    Public Function funBlnUpdateRegCalib() As Boolean
        Dim rsRec As DAO.Recordset, strSQL As String, ID_Equip As Integer, strCalibraçoes As String = ""
        Dim p As Integer = 0

        funBlnUpdateRegCalib = False

        ID_Equip = 0
        Call Sub_GetIDandNomeEqui(ID_Equip, strCalibraçoes)

        dgCalibSaidas.Rows.Clear()

        ' The table name is the equipment name plus _Modbus, and Offset order decides which rows
        ' reach the grid.
        strSQL = "SELECT * FROM [" & strCalibraçoes & "_Modbus] WHERE Pertence = -1 Order by Offset ASC; "
        rsRec = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Try


        If Not rsRec.EOF Then
            Dim y As Integer = 0
            Dim newRow As String()

            Do While Not rsRec.EOF
                ' y counts the rows added, so at most two appear: with five records, only the two
                ' lowest offsets.
                If y > 1 Then Exit Do
                Dim endereco As Integer = rsRec![Modbus_End].Value
                Dim valor As Single = rsRec![Valor].Value
                newRow = New String(2) {endereco, valor, fstrNumSaida}
                dgCalibSaidas.Rows.Add(newRow)
                rsRec.MoveNext()
                y = y + 1
            Loop
            dgCalibSaidas.Refresh()
            funBlnUpdateRegCalib = True
        End If
        Finally
            ' Closes the recordset even if filling the grid throws.
            rsRec.Close()
        End Try
    End Function
    Private Sub frmXM101_Calibration_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ID_Equip As Integer = 0
        Dim strCalibraçoes As String = ""
        Call Sub_GetIDandNomeEqui(ID_Equip, strCalibraçoes)

        ' IDs 12, 13 and 14 select AI, AV and BI; any other ID, including 0, selects BV.
        If ID_Equip = 12 Then
            optXM101_AI.Checked = True
        ElseIf ID_Equip = 13 Then
            optXM101_AV.Checked = True
        ElseIf ID_Equip = 14 Then
            optXM101_BI.Checked = True
        Else
            optXM101_BV.Checked = True
        End If

        Me.Size = New Drawing.Size(898, 605)

        cmdSalvar.Enabled = False
        gbLogin.Visible = True
        gbAcesso.Visible = False
    End Sub
End Class
