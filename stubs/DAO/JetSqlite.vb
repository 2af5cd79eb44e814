' Stands in for the Jet engine under DAO and OLE DB: opens the program's Jet files as SQLite files (Mono.Data.Sqlite) and turns the Jet SQL it sends into SQLite SQL.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    ''' <summary>The rows of one query, read at once so that no SQLite statement stays open.</summary>
    Public Class JetRows
        Public Names As New List(Of String)
        Public DeclTypes As New List(Of String)
        Public Rows As New List(Of Object())
        ''' <summary>Row ids of the single source table when the rows can be updated, else Nothing.</summary>
        Public RowIds As List(Of Long)
        Public Table As String

        Public Function Ordinal(ByVal name As String) As Integer
            Return Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    ''' <summary>Connection opening, Jet SQL translation and value conversion shared by DAO and OleDb.</summary>
    Public NotInheritable Class JetSqlite

        Private Const Iso As String = "yyyy-MM-dd HH:mm:ss"

        ''' <summary>The code's paths use "\"; SQLite and File open native paths.</summary>
        Public Shared Function NativePath(ByVal file As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return file.Trim().Replace("\"c, "/"c)
            Return file.Trim()
        End Function

        ''' <summary>A DAO error as COM raises it, so that Err.Number gives the Jet number.</summary>
        Public Shared Function Fail(ByVal number As Integer, ByVal message As String) As Exception
            Return New COMException(message, &H800A0000 Or number)
        End Function

        Public Shared Function Open(ByVal file As String) As SqliteConnection
            Dim f As String = NativePath(file)
            If Not IO.File.Exists(f) Then Throw Fail(3024, "Could not find file '" & file & "'.")
            Dim cs As New SqliteConnectionStringBuilder With {.DataSource = f, .Version = 3, .DefaultTimeout = 2}
            Dim cn As New SqliteConnection(cs.ConnectionString)
            cn.Open()
            Return cn
        End Function

        Public Shared Function Unbracket(ByVal name As String) As String
            name = name.Trim()
            If name.StartsWith("[") AndAlso name.EndsWith("]") Then name = name.Substring(1, name.Length - 2)
            Return name
        End Function

        Public Shared Function Quote(ByVal name As String) As String
            Return "[" & Unbracket(name) & "]"
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite SQL. names are QueryDef parameter names (bare or bracketed in the text),
        ''' which become @name; each ? becomes @p0, @p1 … in order.
        ''' </summary>
        Public Shared Function Translate(ByVal sql As String, Optional ByVal names As IEnumerable(Of String) = Nothing) As String
            Dim parts As New List(Of String)
            ' Hide string literals and bracketed names behind markers: \1n\1 and \2n\2.
            Dim sk As String = Regex.Replace(sql, "'(?:[^']|'')*'|\[[^\]]*\]",
                Function(m)
                    parts.Add(m.Value)
                    Dim c As Char = If(m.Value.StartsWith("'"), ChrW(1), ChrW(2))
                    Return c & (parts.Count - 1).ToString() & c
                End Function)
            Dim prm As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            If names IsNot Nothing Then prm.UnionWith(names)
            Dim pm As Match = Regex.Match(sk, "^\s*PARAMETERS\s([^;]*);", RegexOptions.IgnoreCase)
            If pm.Success Then
                For Each decl As String In pm.Groups(1).Value.Split(","c)
                    Dim n As String = decl.Trim().Split(" "c)(0)
                    If n.StartsWith(ChrW(2)) Then n = Unbracket(parts(CInt(n.Trim(ChrW(2)))))
                    prm.Add(n)
                Next
                sk = sk.Substring(pm.Length)
            End If
            sk = Regex.Replace(sk, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            sk = Regex.Replace(sk, "#([^#\x01\x02]+)#", Function(m) "'" & Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture).ToString(Iso, CultureInfo.InvariantCulture) & "'")
            sk = Regex.Replace(sk, "\bTrue\b", "-1", RegexOptions.IgnoreCase)
            sk = Regex.Replace(sk, "\bFalse\b", "0", RegexOptions.IgnoreCase)
            sk = Regex.Replace(sk, "\bIndex\b", "[Index]", RegexOptions.IgnoreCase)
            Dim q As Integer = 0
            sk = Regex.Replace(sk, "\?", Function(m)
                                              q += 1
                                              Return "@p" & (q - 1).ToString()
                                          End Function)
            For Each n As String In prm
                sk = Regex.Replace(sk, "(?<![@\w])" & Regex.Escape(n) & "(?!\w)", "@" & n, RegexOptions.IgnoreCase)
            Next
            sk = Regex.Replace(sk, "\x02(\d+)\x02", Function(m) If(prm.Contains(Unbracket(parts(CInt(m.Groups(1).Value)))), "@" & Unbracket(parts(CInt(m.Groups(1).Value))), m.Value))
            ' Jet compares text without case.
            sk = Regex.Replace(sk, "(=|<>)\s*(\x01\d+\x01|@\w+)", "$1 $2 COLLATE NOCASE")
            Return Regex.Replace(sk, "[\x01\x02](\d+)[\x01\x02]", Function(m) parts(CInt(m.Groups(1).Value)))
        End Function

        ''' <summary>A value as Jet would store it in a column of the declared type.</summary>
        Public Shared Function ToDb(ByVal v As Object, Optional ByVal decl As String = "") As Object
            v = _Field.ValueOf(v)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim d As String = If(decl, "").ToUpperInvariant()
            Dim isText As Boolean = d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("MEMO") OrElse d.Contains("STRING")
            If d.StartsWith("BOOL") OrElse d.StartsWith("BIT") OrElse d.StartsWith("YESNO") OrElse d.StartsWith("LOGICAL") OrElse (TypeOf v Is Boolean AndAlso Not isText) Then Return If(CBool(v), -1, 0)
            If (d.Contains("DATE") OrElse d.Contains("TIME")) AndAlso IsDate(v) Then v = CDate(v)
            ' Jet holds a date as days from 30 Dec 1899, so a value with no date part is that time on that day.
            If TypeOf v Is Date AndAlso Not isText Then Return Date.FromOADate(CDate(v).ToOADate()).ToString(Iso, CultureInfo.InvariantCulture)
            If d.Contains("INT") AndAlso IsNumeric(v) Then Return CLng(v)
            If (d.Contains("REAL") OrElse d.Contains("DOUB") OrElse d.Contains("FLOA") OrElse d.Contains("SINGLE") OrElse d.Contains("NUM") OrElse d.Contains("DEC")) AndAlso IsNumeric(v) Then Return CDbl(v)
            If isText AndAlso Not TypeOf v Is String Then Return CStr(v)
            Return v
        End Function

        ''' <summary>A column value, tolerant of text that does not parse as the declared type.</summary>
        Private Shared Function ReadValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch
                Try
                    v = r.GetString(i)
                Catch
                    v = r.GetDouble(i)
                End Try
            End Try
            ' Jet has no 64-bit integers.
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then v = CInt(v)
            Return v
        End Function

        Private Shared Function Command(ByVal cn As SqliteConnection, ByVal sql As String, ByVal prm As IDictionary(Of String, Object)) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, cn)
            If prm IsNot Nothing Then
                For Each kv As KeyValuePair(Of String, Object) In prm
                    If sql.IndexOf("@" & kv.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then cmd.Parameters.AddWithValue("@" & kv.Key, ToDb(kv.Value))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Runs SQLite SQL and reads all rows.</summary>
        Public Shared Function Run(ByVal cn As SqliteConnection, ByVal sql As String, Optional ByVal prm As IDictionary(Of String, Object) = Nothing) As JetRows
            Dim res As New JetRows
            Using cmd As SqliteCommand = Command(cn, sql, prm), r As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To r.FieldCount - 1
                    res.Names.Add(r.GetName(i))
                    res.DeclTypes.Add(r.GetDataTypeName(i))
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    For i As Integer = 0 To r.FieldCount - 1
                        row(i) = ReadValue(r, i)
                    Next
                    res.Rows.Add(row)
                End While
            End Using
            Return res
        End Function

        Public Shared Function NonQuery(ByVal cn As SqliteConnection, ByVal sql As String, Optional ByVal prm As IDictionary(Of String, Object) = Nothing) As Integer
            Using cmd As SqliteCommand = Command(cn, sql, prm)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Runs a Jet SELECT. With updatable, a query on one table also reads each row id, so that
        ''' a dynaset can write its rows back.
        ''' </summary>
        Public Shared Function Query(ByVal cn As SqliteConnection, ByVal sql As String, Optional ByVal prm As IDictionary(Of String, Object) = Nothing, Optional ByVal updatable As Boolean = False) As JetRows
            Dim t As String = Translate(sql, If(prm IsNot Nothing, prm.Keys, Nothing))
            Dim m As Match = Regex.Match(t, "^\s*SELECT\s+(?!DISTINCT\b).*?\bFROM\s+(\[[^\]]+\]|[\w\-]+)\s*(?:WHERE\b|ORDER\b|;|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If updatable AndAlso m.Success Then
                Try
                    Dim res As JetRows = Run(cn, Regex.Replace(t, "^\s*SELECT\s+", "SELECT " & m.Groups(1).Value & ".rowid AS jet_rowid, ", RegexOptions.IgnoreCase), prm)
                    res.Names.RemoveAt(0) : res.DeclTypes.RemoveAt(0)
                    res.RowIds = New List(Of Long)
                    For i As Integer = 0 To res.Rows.Count - 1
                        res.RowIds.Add(CLng(res.Rows(i)(0)))
                        Dim row(res.Names.Count - 1) As Object
                        Array.Copy(res.Rows(i), 1, row, 0, row.Length)
                        res.Rows(i) = row
                    Next
                    res.Table = Quote(m.Groups(1).Value)
                    Return res
                Catch ex As SqliteException
                    ' Not a plain table (a view, or a name Jet would resolve otherwise): read-only rows.
                End Try
            End If
            Return Run(cn, t, prm)
        End Function

        ''' <summary>
        ''' Runs a Jet action query. SELECT … INTO makes a table (also in another file through IN
        ''' 'file'), or writes the rows to an Excel 8.0 (tab-separated text) or HTML Export file.
        ''' </summary>
        Public Shared Function Execute(ByVal cn As SqliteConnection, ByVal sql As String, Optional ByVal prm As IDictionary(Of String, Object) = Nothing) As Integer
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(?<cols>.+?)\s+INTO\s+(?<dst>.+?)(?:\s+IN\s+'(?<file>[^']*)')?\s+(?<from>FROM\s.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return NonQuery(cn, Translate(sql, If(prm IsNot Nothing, prm.Keys, Nothing)), prm)
            Dim q As String = "SELECT " & m.Groups("cols").Value & " " & m.Groups("from").Value
            Dim dst As String = m.Groups("dst").Value
            Dim exportMatch As Match = Regex.Match(dst, "^\[(Excel 8\.0|HTML Export);\s*Database=([^\]]*)\]\.(.+)$", RegexOptions.IgnoreCase)
            If exportMatch.Success Then
                Dim rows As JetRows = Query(cn, q, prm)
                Export(rows, exportMatch.Groups(1).Value.StartsWith("HTML", StringComparison.OrdinalIgnoreCase), NativePath(exportMatch.Groups(2).Value), Unbracket(exportMatch.Groups(3).Value))
                Return rows.Rows.Count
            End If
            Dim target As String = Quote(dst)
            If m.Groups("file").Success Then
                Dim f As String = NativePath(m.Groups("file").Value)
                If Not File.Exists(f) Then Throw Fail(3024, "Could not find file '" & m.Groups("file").Value & "'.")
                NonQuery(cn, "ATTACH DATABASE @f AS jet_in", New Dictionary(Of String, Object) From {{"f", f}})
                target = "jet_in." & target
            End If
            Try
                Dim t As String = Translate(q, If(prm IsNot Nothing, prm.Keys, Nothing))
                Dim cols As New List(Of String)
                Using cmd As SqliteCommand = Command(cn, t, prm), r As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To r.FieldCount - 1
                        Dim decl As String = r.GetDataTypeName(i)
                        Dim txt As Boolean = Regex.IsMatch(decl, "CHAR|TEXT|MEMO|STRING", RegexOptions.IgnoreCase)
                        ' As in Jet, a Yes/No field left out of an insert holds No.
                        cols.Add(Quote(r.GetName(i)) & " " & decl & If(txt, " COLLATE NOCASE", "") & If(Field.TypeOf(decl) = DataTypeEnum.dbBoolean, " DEFAULT 0", ""))
                    Next
                End Using
                NonQuery(cn, "CREATE TABLE " & target & " (" & String.Join(", ", cols) & ")")
                Return NonQuery(cn, "INSERT INTO " & target & " " & t, prm)
            Finally
                If m.Groups("file").Success Then NonQuery(cn, "DETACH DATABASE jet_in")
            End Try
        End Function

        Private Shared Sub Export(ByVal rows As JetRows, ByVal html As Boolean, ByVal target As String, ByVal name As String)
            Dim text As Func(Of Object, String) = Function(v) If(TypeOf v Is DBNull, "", CStr(v))
            Dim sb As New StringBuilder
            If html Then
                Dim enc As Func(Of Object, String) = Function(v) Net.WebUtility.HtmlEncode(text(v))
                sb.Append("<html><body><table border=""1""><caption>").Append(enc(name)).AppendLine("</caption>")
                sb.Append("<tr><th>").Append(String.Join("</th><th>", rows.Names.Select(enc))).AppendLine("</th></tr>")
                For Each row As Object() In rows.Rows
                    sb.Append("<tr><td>").Append(String.Join("</td><td>", row.Select(enc))).AppendLine("</td></tr>")
                Next
                sb.AppendLine("</table></body></html>")
                File.WriteAllText(Path.Combine(target, name), sb.ToString())
            Else
                ' One sheet per export: its name, the column names, then the rows.
                sb.AppendLine(name).AppendLine(String.Join(vbTab, rows.Names))
                For Each row As Object() In rows.Rows
                    sb.AppendLine(String.Join(vbTab, row.Select(text)))
                Next
                File.AppendAllText(target, sb.AppendLine().ToString())
            End If
        End Sub

    End Class

End Namespace
