' Reads and writes three settings of the current equipment, stored in its configuration table
' under the mnemonics TS01, IH01 and IL01, in the Trab.mdb file found under gstrAppPathDB. Each
' getter first calls Sub_GetIDandNomeEqui to fill the two private fields. It then builds a SELECT
' on the table named m_sstrNome plus "_Config" and hands it to MDBFunSng_GetValueFromConfig
' together with the column name Mnemonico. Each setter passes its mnemonic and the new value to
' MDBFunInt_UpdateConfigC200 instead. No state carries over between calls, so the properties can
' be used in any order.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_C200

Public Class cls_Business_C200

    ''' <summary>
    ''' Together with m_sstrNome, refilled by Sub_GetIDandNomeEqui at the start of every getter, so
    ''' values from an earlier call are never reused.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#Region "Register's Values (Database)"
    ''' <summary>
    ''' Takes no channel argument; the value always comes from the single TS01 row.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' The square brackets let Access SQL accept an equipment name that contains spaces or
            ' other special characters as part of the table name.
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TS01' ;"

            '-------------------------------------------------------------------------------------------------------
            lintTipoSensor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintTipoSensor <> -1 Then
                ' A fetched -1 goes to the Else branch and is returned as -1 as well, so the
                ' caller receives exactly the fetched value: 4 gives 4 and -1 gives -1.
                GetTipoSensor = lintTipoSensor
            Else
                GetTipoSensor = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' The setter does not call Sub_GetIDandNomeEqui; only the mnemonic and the value reach
            ' MDBFunInt_UpdateConfigC200.
            If MDBFunInt_UpdateConfigC200("TS01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same read and write path as GetTipoSensor, applied to the IH01 row.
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
            If MDBFunInt_UpdateConfigC200("IH01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirror of GetIndMax for the IL01 row, written through the same update function.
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
            If MDBFunInt_UpdateConfigC200("IL01", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

#End Region

End Class
