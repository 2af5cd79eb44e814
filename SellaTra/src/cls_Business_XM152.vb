' Reads and writes the current equipment's TYPIN, IH01 and IL01 entries in the configuration table
' held in Trab.mdb under gstrAppPathDB. Each read first calls Sub_GetIDandNomeEqui to set the
' private id and name. It then forms a SELECT on "<name>_Config", which
' MDBFunSng_GetValueFromConfig resolves with the column name Mnemonico. TYPIN is written through
' MDBFunInt_UpdateConfigXM152, and IH01 and IL01 through MDBFunInt_UpdateConfigI200. No value is
' cached, so accesses may come in any order.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_XM152

Public Class cls_Business_XM152

    ''' <summary>
    ''' Reset with m_sstrNome by Sub_GetIDandNomeEqui on every read, so it never carries a name over
    ''' from a prior access.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#Region "Register's Values (Database)"
    ''' <summary>
    ''' No channel argument; the TYPIN entry is the only one read.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' Access SQL needs the brackets when the composed table name contains spaces or other
            ' special characters.
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"

            '-------------------------------------------------------------------------------------------------------
            lintTipoSensor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintTipoSensor <> -1 Then
                ' Both branches pass the fetched value through: 8 returns 8, and -1 returns -1
                ' from the Else branch.
                GetTipoSensor = lintTipoSensor
            Else
                GetTipoSensor = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Only the mnemonic and the value are handed on; the name lookup used by the getters
            ' is skipped here.
            If MDBFunInt_UpdateConfigXM152("TYPIN", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same read path as GetTipoSensor for IH01; the setter calls MDBFunInt_UpdateConfigI200.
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
    ''' As GetIndMax, but for IL01, and likewise written through MDBFunInt_UpdateConfigI200.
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
