' Gives access to three configuration entries of the current equipment in Trab.mdb under
' gstrAppPathDB: the sensor entry keyed TYPIN and the limits keyed IH01 and IL01. Each getter
' refreshes the private id and name through Sub_GetIDandNomeEqui and queries the "<name>_Config"
' table. It then lets MDBFunSng_GetValueFromConfig pick the value, passing the column name
' Mnemonico. The sensor setter writes through MDBFunInt_UpdateConfigI210, while the two limit
' setters write through MDBFunInt_UpdateConfigI200. No state survives a call, so there is no
' required order.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_I210

Public Class cls_Business_I210

    ''' <summary>
    ''' Set, along with m_sstrNome, by Sub_GetIDandNomeEqui each time a getter runs; the class never
    ''' reads a value left from before.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#Region "Register's Values (Database)"
    ''' <summary>
    ''' Reads the TYPIN entry; no channel is taken.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' Brackets around the composed table name keep the statement valid in Access SQL when
            ' the equipment name holds spaces or special characters.
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"

            '-------------------------------------------------------------------------------------------------------
            lintTipoSensor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintTipoSensor <> -1 Then
                ' A fetched -1 takes the Else branch and still yields -1, so the result always
                ' equals what MDBFunSng_GetValueFromConfig returned, for example 2 gives 2.
                GetTipoSensor = lintTipoSensor
            Else
                GetTipoSensor = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Writes by mnemonic only; Sub_GetIDandNomeEqui is not called on this path.
            If MDBFunInt_UpdateConfigI210("TYPIN", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same read path as GetTipoSensor, keyed IH01; its setter calls MDBFunInt_UpdateConfigI200.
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
    ''' Counterpart of GetIndMax keyed IL01, also written through MDBFunInt_UpdateConfigI200.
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
