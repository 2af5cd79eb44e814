' Stands in for VBScript_RegExp_55 (Microsoft VBScript Regular Expressions 5.5), handing on to System.Text.RegularExpressions.
Imports System.Text.RegularExpressions

Namespace VBScript_RegExp_55

    Public Class RegExp
        Public Property Pattern As String = ""
        Public Property IgnoreCase As Boolean
        Public Property [Global] As Boolean

        Public Function Test(ByVal sourceString As String) As Boolean
            Return Regex.IsMatch(sourceString, Pattern, If(IgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None))
        End Function
    End Class

    Public Class RegExpClass
        Inherits RegExp
    End Class

End Namespace
