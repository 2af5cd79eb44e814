''' <summary>
''' Helpers that set, clear, test or flip one bit of an integer, each building the mask as
''' Math.Pow(2, Bit).
''' </summary>
Module Mod_BitManipulation
    Public Function SetBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
        SetBit = InByte Or Math.Pow(2, Bit)
    End Function

    Public Function ClearBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
        ClearBit = InByte And Not (Math.Pow(2, Bit))
    End Function

    Public Function IsBitSet(ByVal InByte As Integer, ByVal Bit As Integer) As Boolean
        ' Worked example: IsBitSet(6, 1) masks 6 with 2, giving 2, so it returns True.
        IsBitSet = (InByte And (Math.Pow(2, Bit))) > 0
    End Function

    Public Function ToggleBit(ByVal InByte As Integer, ByVal Bit As Integer) As Integer
        ToggleBit = InByte Xor (Math.Pow(2, Bit))
    End Function
End Module
