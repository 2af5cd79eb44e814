Imports System.Threading

''' <summary>
''' Runs the program's forms on the test thread: pumps messages, and answers the message boxes and
''' dialogs that the program's code shows modally, recording what they said.
''' </summary>
Public Module Ui
    Public ReadOnly Shown As New List(Of String)

    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim t As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < t
    End Sub

    ''' <summary>
    ''' Runs action; every modal window that opens meanwhile (a message box, a dialog) is handed to
    ''' answer, which acts on it (by default it is closed with the given result).
    ''' </summary>
    Public Sub WithDialogs(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK, Optional ByVal answer As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form)
        For Each f As Form In Application.OpenForms
            seen.Add(f)
        Next
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.Modal AndAlso Not seen.Contains(f) Then
                                        seen.Add(f)
                                        Shown.Add(f.Text & ": " & String.Join(" ", AllText(f)))
                                        If answer IsNot Nothing Then answer(f) Else f.DialogResult = result
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Stop()
            tm.Dispose()
        End Try
    End Sub

    Public Function AllText(ByVal c As Control) As IEnumerable(Of String)
        Dim l As New List(Of String) From {c.Text}
        For Each ch As Control In c.Controls
            l.AddRange(AllText(ch))
        Next
        Return l.Where(Function(s) s <> "")
    End Function
    ''' <summary>An answer that closes a window with result, keeping in said what a message box says (Mono draws it, so it is read from the box), else the window's text.</summary>
    Public Function Answerer(ByVal said As List(Of String), ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Dim t = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   said.Add(If(t IsNot Nothing, CStr(t.GetValue(f)), f.Text))
                   f.DialogResult = result
               End Sub
    End Function
End Module
