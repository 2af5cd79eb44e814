' Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 helper functions the program calls).

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' VB6 Format, handed on to Strings.Format. For a Date the VB6 date tokens are put in .NET
        ''' form first: h/hh is the 24-hour clock unless AM/PM is asked for, m/mm right after an
        ''' hour is minutes (else month), and n/nn is minutes.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is Date AndAlso Style <> "" Then Style = NetDateStyle(Style)
            Return Strings.Format(Expression, Style)
        End Function

        Private Function NetDateStyle(ByVal style As String) As String
            Dim twelveHour As Boolean = style.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0 OrElse style.IndexOf("A/P", StringComparison.OrdinalIgnoreCase) >= 0
            Dim sb As New System.Text.StringBuilder()
            Dim afterHour As Boolean = False
            Dim i As Integer = 0
            Do While i < style.Length
                Dim c As Char = Char.ToLowerInvariant(style(i))
                Dim n As Integer = 1
                Do While i + n < style.Length AndAlso Char.ToLowerInvariant(style(i + n)) = c
                    n += 1
                Loop
                Dim run As String = style.Substring(i, n)
                Select Case c
                    Case "h"c
                        run = New String(If(twelveHour, "h"c, "H"c), n)
                        afterHour = True
                    Case "m"c
                        run = New String(If(afterHour AndAlso n <= 2, "m"c, "M"c), n)
                        afterHour = False
                    Case "n"c
                        run = New String("m"c, n)
                        afterHour = False
                    Case "d"c, "y"c, "s"c
                        afterHour = False
                End Select
                sb.Append(run)
                i += n
            Loop
            Return sb.ToString()
        End Function

        Public Function CopyArray(ByVal Src As Array) As Array
            If Src Is Nothing Then Return Nothing
            Return DirectCast(Src.Clone(), Array)
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / Dpi.Width
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * 1440 / Dpi.Height
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * Dpi.Width / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * Dpi.Height / 1440
        End Function

        ''' <summary>The screen's pixels per inch.</summary>
        Private ReadOnly Property Dpi As SizeF
            Get
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Return New SizeF(g.DpiX, g.DpiY)
                End Using
            End Get
        End Property

    End Module

End Namespace
