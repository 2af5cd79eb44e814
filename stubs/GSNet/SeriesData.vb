' Stands in for Graphics Server .NET series data (GraphicsServer.GSNet.SeriesData): series values, and a provider that reads the program's (SQLite) data files.
Option Strict Off
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace GraphicsServer.GSNet.SeriesData

    ''' <summary>Names the code uses for the same component share a value.</summary>
    Public Enum SeriesComponent
        X = 0
        ValueX = 0
        XValue = 0
        X_Values = 0
        ComponentX = 0
        Y = 1
        ValueY = 1
        ValueY1 = 1
        YValue = 1
        Y_Values = 1
        ComponentY = 1
        ComponentZ = 2
        Z_Values = 2
        ComponentSize = 3
        Bubble_Values = 3
        ComponentXStart = 4
        ComponentYStart = 5
        ComponentWidth = 6
        ComponentHeight = 7
        ComponentLabel = 8
        Label = 8
        Time = 9
        Y_PrimeValues = 10
        Radius_Values = 11
        Rotation_Values = 12
        VertAngle_Values = 13
        HorizAngle_Values = 14
    End Enum

    ''' <summary>Values per component, set one by one or bound to a provider column.</summary>
    Public Class Series
        Private ReadOnly mValues As New Dictionary(Of SeriesComponent, List(Of Object))
        Private ReadOnly mBinds As New Dictionary(Of SeriesComponent, KeyValuePair(Of OleDBDataProvider, String))
        Public Property SeriesName As String

        ''' <summary>A provider column feeds the component; "@userData" keeps the values set with SetValue.</summary>
        Public Sub BindComponent(ByVal c As SeriesComponent, ByVal provider As Object, ByVal column As String)
            Dim p As OleDBDataProvider = TryCast(provider, OleDBDataProvider)
            If p Is Nothing OrElse column Is Nothing OrElse column.StartsWith("@") Then
                mBinds.Remove(c)
            Else
                mBinds(c) = New KeyValuePair(Of OleDBDataProvider, String)(p, column)
            End If
        End Sub

        Public Sub SetValue(ByVal c As SeriesComponent, ByVal index As Integer, ByVal value As Object)
            Dim l As List(Of Object) = Nothing
            If Not mValues.TryGetValue(c, l) Then l = New List(Of Object) : mValues(c) = l
            Do While l.Count <= index
                l.Add(Nothing)
            Loop
            l(index) = value
        End Sub

        Friend Function Values(ByVal c As SeriesComponent) As IList(Of Object)
            Dim b As KeyValuePair(Of OleDBDataProvider, String) = Nothing
            If mBinds.TryGetValue(c, b) Then Return b.Key.Column(b.Value)
            Dim l As List(Of Object) = Nothing
            If mValues.TryGetValue(c, l) Then Return l
            Return New List(Of Object)
        End Function

        ''' <summary>Points of the series: the length of its longest component.</summary>
        Private Function PointCount() As Integer
            Dim n As Integer
            For Each c As SeriesComponent In mValues.Keys.Union(mBinds.Keys)
                n = Math.Max(n, Values(c).Count)
            Next
            Return n
        End Function

        ''' <summary>Values of the component; a component the series does not hold counts the series' points.</summary>
        Public Function DataPointCount(ByVal c As SeriesComponent) As Integer
            Dim n As Integer = Values(c).Count
            Return If(n > 0, n, PointCount())
        End Function

        Public Sub FindMinMaxValues(ByVal c As SeriesComponent, ByVal first As Integer, ByVal last As Integer, ByRef min As Double, ByRef max As Double)
            If Not Range(c, first, last, min, max) Then min = 0 : max = 0
        End Sub

        ''' <summary>Numeric range of points first..last; X without numeric values runs over the point indexes.</summary>
        Friend Function Range(ByVal c As SeriesComponent, ByVal first As Integer, ByVal last As Integer, ByRef mn As Double, ByRef mx As Double) As Boolean
            Dim l As IList(Of Object) = Values(c), found As Boolean, d As Double
            For i As Integer = Math.Max(first, 0) To Math.Min(last, l.Count - 1)
                If TypeOf l(i) Is Date Then
                    d = CDate(l(i)).ToOADate()
                ElseIf IsNumeric(l(i)) Then
                    d = CDbl(l(i))
                Else
                    Continue For
                End If
                If Not found OrElse d < mn Then mn = d
                If Not found OrElse d > mx Then mx = d
                found = True
            Next
            If Not found AndAlso c = SeriesComponent.X Then
                Dim n As Integer = Math.Min(last, PointCount() - 1)
                If n >= Math.Max(first, 0) Then mn = Math.Max(first, 0) : mx = n : found = True
            End If
            Return found
        End Function
    End Class

    ''' <summary>Runs SelectString on the connection string's Data Source and keeps the rows read.</summary>
    Public Class OleDBDataProvider
        Private mConn As SqliteConnection, mRows As DataTable
        Public Property ConnectionString As String
        Public Property SelectString As String

        Public Sub OpenConnection()
            Dim file As String = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            mConn = New SqliteConnection("Data Source=" & file.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
            mConn.Open()
            ' Jet takes the column name Index bare; SQLite needs it bracketed.
            Dim sql As String = Regex.Replace(SelectString, "(?<![\[\w])Index(?![\w\]])", "[Index]", RegexOptions.IgnoreCase)
            mRows = New DataTable
            Using da As New SqliteDataAdapter(sql, mConn)
                da.Fill(mRows)
            End Using
        End Sub

        Public Sub CloseConnection()
            If mConn IsNot Nothing Then mConn.Dispose() : mConn = Nothing
        End Sub

        ''' <summary>Non-null values of the column in the rows read.</summary>
        Public Function DataPointCount(ByVal column As String) As Integer
            Return Me.Column(column).Where(Function(v) v IsNot Nothing).Count()
        End Function

        Friend Function Column(ByVal name As String) As IList(Of Object)
            Dim l As New List(Of Object)
            If mRows IsNot Nothing AndAlso mRows.Columns.Contains(name) Then
                For Each r As DataRow In mRows.Rows
                    l.Add(If(IsDBNull(r(name)), Nothing, r(name)))
                Next
            End If
            Return l
        End Function
    End Class

End Namespace
