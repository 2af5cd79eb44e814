' Stands in for System.Data.OleDb with the Jet 4.0 provider (Mono's OleDb throws NotImplementedException): the members the program calls, over SQLite through DAO.JetSqlite.
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend Sqlite As SqliteConnection

        ''' <summary>"Provider=Microsoft.Jet.OLEDB.4.0; Data Source = path": the path names the SQLite file.</summary>
        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            ' Only the Data Source value is taken; Provider and any other keys are ignored rather
            ' than checked.
            Sqlite = Global.DAO.JetSqlite.Open(Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value)
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function OpenConnection() As SqliteConnection
            If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The command needs an open connection.")
            Return Connection.Sqlite
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Global.DAO.JetSqlite.Query(OpenConnection(), CommandText, Parameters.Values))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Global.DAO.JetSqlite.Execute(OpenConnection(), CommandText, Parameters.Values)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    ''' <summary>Jet binds ? placeholders by position; the names given do not matter.</summary>
    Public Class OleDbParameterCollection

        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            mList.Add(p)
            Return p
        End Function

        ''' <summary>The values under the names the translated SQL uses: p0, p1 …</summary>
        Friend Function Values() As IDictionary(Of String, Object)
            Dim d As New Dictionary(Of String, Object)
            For i As Integer = 0 To mList.Count - 1
                d("p" & i) = mList(i).Value
            Next
            Return d
        End Function

    End Class

    ''' <summary>The rows are read when the command runs, so nothing stays locked if the reader is left open.</summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly mRows As Global.DAO.JetRows
        Private mPos As Integer = -1

        Friend Sub New(ByVal rows As Global.DAO.JetRows)
            mRows = rows
        End Sub

        Public Function Read() As Boolean
            mPos += 1
            Return mPos < mRows.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = mRows.Ordinal(name)
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If mPos < 0 OrElse mPos >= mRows.Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return mRows.Rows(mPos)(ordinal)
            End Get
        End Property

        Public Sub Close()
            ' Unlike the OleDb reader, which throws when used after Close, Read here just returns
            ' False once the reader is closed.
            mPos = mRows.Rows.Count
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        ''' <summary>As in ADO.NET, a closed connection is opened for the fill and closed again.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cn As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = cn.State = ConnectionState.Closed
            If wasClosed Then cn.Open()
            Try
                Dim rows As Global.DAO.JetRows = Global.DAO.JetSqlite.Query(cn.Sqlite, SelectCommand.CommandText, SelectCommand.Parameters.Values)
                For i As Integer = 0 To rows.Names.Count - 1
                    Dim c As Integer = i
                    If Not dataTable.Columns.Contains(rows.Names(c)) Then
                        ' The column type is the one its values share (Object when they differ).
                        Dim types As List(Of Type) = rows.Rows.Select(Function(r) r(c).GetType()).Where(Function(t) t IsNot GetType(DBNull)).Distinct().ToList()
                        ' With no rows or only nulls the list is empty and the column is Object
                        ' too; the real adapter takes column types from the provider's schema
                        ' instead.
                        dataTable.Columns.Add(rows.Names(c), If(types.Count = 1, types(0), GetType(Object)))
                    End If
                Next
                ' Rows are always appended, even when the table has a primary key, where the real
                ' adapter would update the matching row.
                For Each r As Object() In rows.Rows
                    Dim row As DataRow = dataTable.NewRow()
                    For i As Integer = 0 To rows.Names.Count - 1
                        row(rows.Names(i)) = r(i)
                    Next
                    dataTable.Rows.Add(row)
                    row.AcceptChanges()
                Next
                Return rows.Rows.Count
            Finally
                If wasClosed Then cn.Close()
            End Try
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            If Not dataSet.Tables.Contains("Table") Then dataSet.Tables.Add("Table")
            Return Fill(dataSet.Tables("Table"))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
