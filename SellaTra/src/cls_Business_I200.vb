' Reads and writes the TS01, IH01 and IL01 entries of the current equipment's configuration table
' in Trab.mdb under gstrAppPathDB. On every read, Sub_GetIDandNomeEqui first fills the private id
' and name fields. The name then becomes the table "<name>_Config" in a SELECT, and
' MDBFunSng_GetValueFromConfig resolves that SELECT with the column name Mnemonico. Writes skip
' the name lookup and send the mnemonic and value to MDBFunInt_UpdateConfigI200. Nothing is
' cached, so no call has to come before another.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_I200

Public Class cls_Business_I200

    ''' <summary>
    ''' Refreshed together with m_sstrNome by Sub_GetIDandNomeEqui inside each getter, so a stale
    ''' name from a previous access is not carried forward.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#Region "Register's Values (Database)"
    ''' <summary>
    ''' Has no channel parameter and reads the single TS01 entry.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' The table name is wrapped in square brackets so that an equipment name with spaces
            ' or special characters still forms a valid Access identifier.
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TS01' ;"

            '-------------------------------------------------------------------------------------------------------
            lintTipoSensor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintTipoSensor <> -1 Then
                ' Both branches give the fetched value back unchanged; for example, 7 returns 7
                ' and -1 returns -1 through the Else branch.
                GetTipoSensor = lintTipoSensor
            Else
                GetTipoSensor = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Only the mnemonic and the new value are passed on; the equipment name fetched by the
            ' getters plays no part in the write.
            If MDBFunInt_UpdateConfigI200("TS01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like GetTipoSensor but on the IH01 entry.
    ''' </summary>
    Friend Property GetIndMax(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintIndMax As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'IH01' ;"

            '-------------------------------------------------------------------------------------------------------
            lintIndMax = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintIndMax <> -1 Then
                GetIndMax = lintIndMax
            Else
                GetIndMax = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            If MDBFunInt_UpdateConfigI200("IH01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as GetIndMax, on the IL01 entry.
    ''' </summary>
    Friend Property GetIndMin(ByVal pintCanal As Integer) As Integer
        Get
            Dim lintIndMin As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)

            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'IL01' ;"

            '-------------------------------------------------------------------------------------------------------
            lintIndMin = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintIndMin <> -1 Then
                GetIndMin = lintIndMin
            Else
                GetIndMin = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            If MDBFunInt_UpdateConfigI200("IL01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

#End Region

End Class
