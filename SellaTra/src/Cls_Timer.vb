' Millisecond stopwatch used by Mod_Comm (MCO_Sub_Pausa, MCO_FunBool_AbrirConexao).
Public Class Cls_Timer

    Private ReadOnly m_objWatch As New Stopwatch()

    Public Sub StartTimer()
        m_objWatch.Restart()
    End Sub

    ''' <summary>
    ''' Milliseconds since StartTimer.
    ''' </summary>
    Public ReadOnly Property ElapsedTime() As Integer
        Get
            Return CInt(m_objWatch.ElapsedMilliseconds)
        End Get
    End Property

    Public Sub StopTimer(ByRef plngTotMS As Integer)
        m_objWatch.Stop()
        plngTotMS = CInt(m_objWatch.ElapsedMilliseconds)
    End Sub

End Class
