' Stands in for DAO 3.6 (DBEngine, Database, QueryDef, Parameters and the enums the code uses), over SQLite through DAO.JetSqlite.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace DAO

    Public Enum RecordsetTypeEnum
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
    End Enum

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
    End Enum

    Public Enum UpdateCriteriaEnum
        dbUpdateRegular = 1
    End Enum

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbInteger = 3
        dbLong = 4
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
        dbMemo = 12
    End Enum

    Public Class DBEngine

        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Connect As Object = Nothing) As Database
            ' Options, ReadOnly and Connect are ignored, so a read-only open still takes writes,
            ' unlike DAO.
            Return New Database(JetSqlite.Open(Name))
        End Function

        ''' <summary>Jet writes a compacted copy and refuses an existing target; SQLite's VACUUM INTO does both.</summary>
        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String, Optional ByVal DstLocale As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal SrcLocale As Object = Nothing)
            If File.Exists(JetSqlite.NativePath(DstName)) Then Throw JetSqlite.Fail(3204, "Database already exists.")
            Using cn As SqliteConnection = JetSqlite.Open(SrcName)
                JetSqlite.NonQuery(cn, "VACUUM INTO @f", New Dictionary(Of String, Object) From {{"f", JetSqlite.NativePath(DstName)}})
            End Using
        End Sub

        ''' <summary>A name without an extension gets ".mdb", as in Jet.</summary>
        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal [Option] As Object = Nothing) As Database
            Dim f As String = JetSqlite.NativePath(Name)
            If Path.GetExtension(f) = "" Then f &= ".mdb"
            If File.Exists(f) Then Throw JetSqlite.Fail(3204, "Database already exists.")
            File.WriteAllBytes(f, New Byte() {})
            Return New Database(JetSqlite.Open(f))
        End Function

    End Class

    Public Class Database

        Friend Connection As SqliteConnection

        Friend Sub New(ByVal cn As SqliteConnection)
            Connection = cn
        End Sub

        ''' <summary>A table name opened with no type is a table-type recordset (exact RecordCount).</summary>
        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            ' The Type value is not checked: a dbOpenSnapshot on one table gets rows that Edit and
            ' Delete can change, unlike DAO, where a snapshot is read-only.
            Return New Recordset(Me, Name, Nothing, Type Is Nothing)
        End Function

        Public Sub Execute(ByVal Query As String, Optional ByVal Options As Object = Nothing)
            JetSqlite.Execute(Connection, Query)
        End Sub

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property

        Public Function CreateQueryDef(Optional ByVal Name As Object = Nothing, Optional ByVal SQLText As Object = Nothing) As QueryDef
            ' Name is ignored: nothing is saved, unlike DAO, which stores a named QueryDef in the
            ' database.
            Return New QueryDef(Me, CStr(SQLText))
        End Function

        Public Sub Close()
            If Connection IsNot Nothing Then Connection.Dispose()
            Connection = Nothing
        End Sub

    End Class

    Public Class QueryDef

        Private ReadOnly mDb As Database
        Private ReadOnly mSql As String

        Friend Sub New(ByVal db As Database, ByVal sql As String)
            mDb = db
            mSql = sql
        End Sub

        Public ReadOnly Property Parameters As New Parameters

        Public Sub Execute(Optional ByVal Options As Object = Nothing)
            JetSqlite.Execute(mDb.Connection, mSql, Parameters.Values)
        End Sub

        Public Function OpenRecordset(Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            Return New Recordset(mDb, mSql, Parameters.Values, False)
        End Function

        Public Sub Close()
        End Sub

    End Class

    Public Class Parameters

        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Jet takes every unknown name in the SQL as a parameter, so any name can be set.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Parameter
            Get
                ' An index number becomes a name here, so Parameters(0) does not give the first
                ' parameter as in DAO.
                Return New Parameter(Me, CStr(Index))
            End Get
        End Property

    End Class

    Public Class Parameter

        Private ReadOnly mOwner As Parameters
        Private ReadOnly mName As String

        Friend Sub New(ByVal owner As Parameters, ByVal name As String)
            mOwner = owner
            mName = name
        End Sub

        Public Property Value As Object
            Get
                Return If(mOwner.Values.ContainsKey(mName), mOwner.Values(mName), DBNull.Value)
            End Get
            Set(ByVal v As Object)
                mOwner.Values(mName) = v
            End Set
        End Property

    End Class

End Namespace
