' Reads and writes the TYPIN, IH01 and IL01 configuration entries of the current equipment held in
' Trab.mdb under gstrAppPathDB. A read calls Sub_GetIDandNomeEqui to load the private id and name.
' It then selects from the "<name>_Config" table and passes that SQL, with the column name
' Mnemonico, to MDBFunSng_GetValueFromConfig. The TYPIN setter writes through
' MDBFunInt_UpdateConfigIM111, and the IH01 and IL01 setters write through
' MDBFunInt_UpdateConfigI200. Each access stands alone, so call order does not matter.
Imports SellaTra.Mod_Comm
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_IM111

Public Class cls_Business_IM111

    ''' <summary>
    ''' Overwritten with m_sstrNome by Sub_GetIDandNomeEqui at the start of every read, so an older
    ''' value is not relied on.
    ''' </summary>
    Private m_sintId As Integer = 0
    Private m_sstrNome As String = ""

#Region "Register's Values (Database)"
    ''' <summary>
    ''' Parameterless; always reads the one TYPIN entry.
    ''' </summary>
    Friend Property GetTipoSensor() As Integer
        Get
            Dim lintTipoSensor As Integer
            Call Sub_GetIDandNomeEqui(m_sintId, m_sstrNome)
            ' The square brackets allow equipment names with spaces or special characters to form
            ' a legal Access table name.
            Dim strSQL As String = "SELECT * FROM [" & m_sstrNome & "_Config] WHERE Mnemonico = 'TYPIN' ;"

            '-------------------------------------------------------------------------------------------------------
            lintTipoSensor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            '-------------------------------------------------------------------------------------------------------
            If lintTipoSensor <> -1 Then
                ' The check against -1 does not change the outcome: 5 is returned as 5, and -1 is
                ' returned as -1 from the Else branch.
                GetTipoSensor = lintTipoSensor
            Else
                GetTipoSensor = -1
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Sends only the mnemonic and the value; no equipment name is looked up before
            ' writing.
            If MDBFunInt_UpdateConfigIM111("TYPIN", Value) > 0 Then
                '-----------------------------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same read path as GetTipoSensor on IH01; its write goes through MDBFunInt_UpdateConfigI200.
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
    ''' Mirrors GetIndMax for IL01, with the write also going through MDBFunInt_UpdateConfigI200.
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
