' Manages per-channel settings of the current equipment in the shared DAO database gdbTrab. Rows
' of "<name>_Config" are found by IndexCanal, and rows of "<name>_Alarm" by IndexCanal and Alarme,
' where <name> comes from Sub_GetIDandNomeEqui. Sub_InicializaPrms overwrites those rows with
' fixed defaults. The property getters read one column of one channel's Config row, and the
' setters edit that row in place through a dynaset recordset. Every member looks the equipment
' name up again, so nothing must be called first, but the rows must already exist because no
' member inserts any.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General

Public Class cls_Bussines_XM210

    ''' <summary>
    ''' Refilled with m_sstrNome by Sub_GetIDandNomeEqui in every property; Sub_InicializaPrms uses
    ''' its own locals instead.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

    ''' <summary>
    ''' Resets each channel's Config row, and both alarm rows of each channel, to one set of
    ''' constants: TipoSensor 13, PDecimal 2, Ind_Min 0, Ind_Max 10 and FreqMaxUnEng 400.
    ''' </summary>
    Friend Sub Sub_InicializaPrms()
        Dim lintJ As Short
        Dim lintI As Short = 0
        lintJ = 0
        Dim lintId As Integer
        Dim lintMax As Integer = 0
        Dim lstrNome As String
        Dim strSQL As String = String.Empty
        lintId = 0
        lstrNome = ""
        Sub_GetIDandNomeEqui(lintId, lstrNome)

        ' The channel count depends on the id: 1 or 6 give 10, and 2, 26 or 5 give 16. Any other
        ' id leaves lintMax at 0, so both loops below run zero times and nothing changes.
        Select Case lintId
            Case 1, 6
                lintMax = 10
            Case 2, 26
                lintMax = 16
            Case 5
                lintMax = 16
        End Select

        ' For id 6 this issues 10 Config updates, one for each IndexCanal from 1 to 10; a channel
        ' number with no matching row is simply left untouched.
        For lintI = 1 To lintMax
            strSQL = "UPDATE " & lstrNome & "_Config SET " & " TipoSensor = 13, " & "PDecimal = 2, " & "Offset = 0, " & "Ind_Min = 0, " & "Ind_Max =10, " & "Alarme_1 = 0, " & "Alarme_2 = 0, " & "FreqMaxUnEng = 400 " & "WHERE IndexCanal = " & lintI & ";"
            ' Execute runs the UPDATE as an action query directly on gdbTrab, with no recordset
            ' involved.
            gdbTrab.Execute(strSQL)
        Next lintI

        ' Alarm numbers 1 and 2 are both reset for every channel, so id 2 yields 2 × 16 = 32 Alarm
        ' updates.
        For lintJ = 1 To 2
            For lintI = 1 To lintMax
                strSQL = "UPDATE " & lstrNome & "_Alarm SET " & "Cond_Alarme = 3, " & "Histerese = 0, " & "Espera = 0, " & "SetPoint = 0 " & "WHERE IndexCanal = " & lintI & " AND Alarme = " & lintJ & ";"
                gdbTrab.Execute(strSQL)
            Next lintI
        Next lintJ
    End Sub

#Region "Register's Values (Database)"
    ''' <summary>
    ''' Reads TipoSensor from the Config row whose IndexCanal equals pintCanal; after
    ''' Sub_InicializaPrms on equipment with id 1, channel 3 reads back 13.
    ''' </summary>
    Friend Property GetTipoSensor(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    If Not IsDBNull(.Fields("TipoSensor").Value) Then
                        lintTipoSensor = .Fields("TipoSensor").Value
                    Else
                        lintTipoSensor = -1
                    End If
                End If
            End With
            ' Closing here releases the recordset before the value is returned, so repeated reads
            ' do not leave recordsets open on the table.
            rsAux.Close()
            GetTipoSensor = lintTipoSensor
        End Get
        Set(ByVal Value As Integer)
            ' Only an existing row is edited; when the channel has no Config row, the value is
            ' dropped and no row is added.
            Dim strField As String
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    ' DAO requires Edit before a field can be assigned and Update afterwards to
                    ' store it; without Update the change is discarded when the recordset closes.
                    .Edit()
                    strField = "TipoSensor"
                    .Fields(strField).Value = Value
                    .Update()
                End If
            End With
            rsAux.Close()
        End Set
    End Property

    ''' <summary>
    ''' Same read and edit pattern as GetTipoSensor, applied to the Ind_Max column.
    ''' </summary>
    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintIndMax As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    If Not IsDBNull(.Fields("Ind_Max").Value) Then
                        lintIndMax = .Fields("Ind_Max").Value
                    Else
                        lintIndMax = -1
                    End If
                End If
            End With
            rsAux.Close()
            GetIndMax = lintIndMax
        End Get
        Set(ByVal Value As Integer)
            Dim strField As String
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    .Edit()
                    strField = "Ind_Max"
                    .Fields(strField).Value = Value
                    .Update()
                End If
            End With
            rsAux.Close()
        End Set
    End Property

    ''' <summary>
    ''' Same pattern on Ind_Min; after Sub_InicializaPrms, a channel in range reads 0 here and 10
    ''' from GetIndMax.
    ''' </summary>
    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintIndMin As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    If Not IsDBNull(.Fields("Ind_Min").Value) Then
                        lintIndMin = .Fields("Ind_Min").Value
                    Else
                        lintIndMin = -1
                    End If
                End If
            End With
            rsAux.Close()
            GetIndMin = lintIndMin
        End Get
        Set(ByVal Value As Integer)
            Dim strField As String
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = " & pintCanal & " ;"
            Dim rsAux As DAO.Recordset

            rsAux = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                If Not .EOF Then
                    .Edit()
                    strField = "Ind_Min"
                    .Fields(strField).Value = Value
                    .Update()
                End If
            End With
            rsAux.Close()
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so within this class PDecimal changes only through the UPDATE in
    ''' Sub_InicializaPrms.
    ''' </summary>
    Friend ReadOnly Property GetPDecimal(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintPDecimal As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' The channel is bound as a Long query parameter rather than concatenated into the SQL
            ' text. The table name still has to be concatenated, because Access parameters cannot
            ' stand in for table names.
            Dim qdfCanal As DAO.QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pCanal Long; SELECT * FROM " & m_sstrNome & "_Config WHERE IndexCanal = pCanal;")
            Dim rsAux As DAO.Recordset

            ' The parameter must be set before OpenRecordset, since the QueryDef cannot run with
            ' pCanal unassigned.
            qdfCanal.Parameters("pCanal").Value = pintCanal
            rsAux = qdfCanal.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            With rsAux
                ' As in the getters above: 0 when the channel has no row, -1 for a null PDecimal.
                If Not .EOF Then
                    If Not IsDBNull(.Fields("PDecimal").Value) Then
                        lintPDecimal = .Fields("PDecimal").Value
                    Else
                        lintPDecimal = -1
                    End If
                End If
            End With
            rsAux.Close()
            GetPDecimal = lintPDecimal
        End Get
    End Property

#End Region

End Class
