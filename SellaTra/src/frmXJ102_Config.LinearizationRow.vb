' Row buffer of the linearisation grid (fdgvAuxLin in frmXJ102_Config.Initialization), declared as the other Config forms declare it.
Partial Public Class frmXJ102_Config

    Public Structure LinAux
        Dim sintLinIn As Integer
        Dim sintLinOut As Integer
    End Structure

End Class
