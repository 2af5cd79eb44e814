' Stops live trend plotting and closes the chart form. Stopping re-enables the start and history
' buttons, clears one online-status bit, and reads the selected equipment's history table for the
' current sequence so the horizontal scroll bar spans its first to last Index. Closing turns off
' the timer and comm polling before the form closes.
#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports GraphicsServer.GSNet.Charting


Imports SellaTra.Mod_General
Imports SellaTra.Mod_Chart

Imports System.Threading
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports ws = AxMSWinsockLib.AxWinsock


#End Region

Partial Public Class frmVBChart

    Inherits System.Windows.Forms.Form

    'VARIAVEL QUE ARMAZENA A QUANTIDADE DE PONTOS QUE JA FORAM REALMENTE PLOTADOS.

    Public Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click

        cmdStart.Enabled = True
        cmdHistorico.Enabled = True
        cmdStop.Enabled = False
        ' Clears only the bit worth 4 (2 ^ 2) in gintOnLineStatus and keeps the other bits, so a
        ' status of 7 becomes 3.
        gintOnLineStatus = gintOnLineStatus And Not CInt(2 ^ 2)
        fblnIsParar = True
        HScrollBar1.Enabled = True

        'BUSCA O TAMANHO DE PONTOS DO HISTÓRICO, E O PRIMEIRO E ÚLTIMO ÍNDICE
        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim sSQL As String = ""
        Dim iUltIndex As Integer = 0
        Dim iPriIndex As Integer = 0
        Dim iNumeroEquipamento As Integer = 0
        Dim sNomeEquipamento As String = ""


        Call Sub_GetIDandNomeEqui(iNumeroEquipamento, sNomeEquipamento) 'Busca o número e nome do equipamento selecionado
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend) 'Abre o Banco de Dados do Histórico
        ' Any closing bracket in the equipment name is doubled so the bracketed table name stays
        ' whole, and rows are sorted by Index so the first and last records hold the smallest and
        ' largest Index.
        sSQL = "SELECT * FROM [" & Replace(sNomeEquipamento, "]", "]]") & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " ORDER BY Index ASC ;"
        rs = db.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' When the sequence has no rows, the scroll bar range and sintSizeSequencia keep their
        ' previous values.
        If rs.EOF = False Then
            rs.MoveFirst()
            iPriIndex = CInt(rs.Fields("Index").Value)
            rs.MoveLast(0)
            iUltIndex = CInt(rs.Fields("Index").Value)
            HScrollBar1.Minimum = iPriIndex
            HScrollBar1.Maximum = iUltIndex
            gstructDadosTrend.sintSizeSequencia = iUltIndex
        End If
        rs.Close()
        db.Close()

        'FOI ACIONADA A FUNÇÃO DE CICLIC
        gblnIsCyclic = False
        ' The array is resized and then set to Nothing, which leaves sArray empty after the stop.
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        sArray = Nothing

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        ' The timer is turned off first so it cannot tick while the form is closing.
        tmrTrendDM310.Enabled = False ' Prevent any insanity
        gblnIsCommPolling.IsCommPoll = False
        fintIndexTotal = 0
        Me.Close()

    End Sub

    Private Sub VbChartWin1_MouseClickMarkerEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs) Handles VbChartWin1.MouseClickMarkerEvent

    End Sub

End Class
