' Reads four alarm status values (STALR, SBRCH, SRL, SGER) for the current equipment from gdbTrab
' and passes them to AtualizaLeds, in a form hosted inside frmMain. funblnUpdateStatusALarm calls
' funbln_GetStatusAlarm, which fills four ByRef integers, and forwards them only if that read
' succeeds. Any exception ends as a False result rather than propagating.
Partial Public Class frmXM152_MonitoraStatus
    Inherits System.Windows.Forms.Form

    Private Sub frmXM152_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()

    End Sub

    Public Function funblnUpdateStatusALarm() As Boolean
        Dim pintVlrSTALR As Integer
        Dim pintSBRCH As Integer
        Dim pintSRL As Integer
        Dim pintSGER As Integer

        Try
            If funbln_GetStatusAlarm(pintVlrSTALR, pintSBRCH, pintSRL, pintSGER) = True Then
                ' AtualizaLeds is reached only after a successful read, and an exception it throws
                ' becomes False here.
                AtualizaLeds(pintVlrSTALR, pintSBRCH, pintSRL, pintSGER)
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Esta função Obtêm os Valores de Status de Alarme do Equipamento
    ''' </summary>
    Public Function funbln_GetStatusAlarm(ByRef pintVlrSTALR As Integer, _
                                                         ByRef pintSBRCH As Integer, _
                                                         ByRef pintSRL As Integer, _
                                                         ByRef pintSGER As Integer) As Boolean

        Dim Sql As String, rTmp As DAO.Recordset
        Dim cmdTabelaXM As Integer, nomeequi As String
        Try

            Sql = "" : cmdTabelaXM = 0 : nomeequi = ""
            ' nomeequi comes back by reference and names the table, e.g. X gives [X_Modbus].
            Sub_GetIDandNomeEqui(cmdTabelaXM, nomeequi)

            Sql = "SELECT * FROM [" & nomeequi & "_Modbus] Where Mnemonico = 'STALR' or Mnemonico = 'SBRCH' or Mnemonico = 'SRL' or Mnemonico = 'SGER' ; "
            rTmp = gdbTrab.OpenRecordset(Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rTmp.EOF = False Then

                Do While rTmp.EOF = False

                    ' A mnemonic with no row leaves its argument as passed in (zero from
                    ' funblnUpdateStatusALarm); for duplicate rows the last one read wins.
                    Select Case rTmp.Fields("Mnemonico").Value

                        Case "STALR" : pintVlrSTALR = rTmp.Fields("Valor").Value
                        Case "SBRCH" : pintSBRCH = rTmp.Fields("Valor").Value
                        Case "SRL" : pintSRL = rTmp.Fields("Valor").Value
                        Case "SGER" : pintSGER = rTmp.Fields("Valor").Value

                    End Select

                    rTmp.MoveNext()
                Loop

            Else
                ' No matching rows counts as failure.
                rTmp.Close()
                Return False
            End If

            rTmp.Close()

            Return True

        Catch ex As Exception
            If rTmp IsNot Nothing Then rTmp.Close()
            Return False
        End Try
    End Function

End Class
