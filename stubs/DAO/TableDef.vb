' Stands in for the DAO 3.6 TableDefs, TableDef(Class), Index and Indexes: SQLite tables, columns and indexes.
Namespace DAO

    ''' <summary>The tables of a database in name order, as Jet lists them; all are user tables (Attributes 0).</summary>
    Public Class TableDefs
        Implements IEnumerable

        Private ReadOnly mDb As Database
        Private mList As List(Of TableDef)

        Friend Sub New(ByVal db As Database)
            mDb = db
            Refresh()
        End Sub

        Public Sub Refresh()
            mList = JetSqlite.Run(mDb.Connection, "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!' ORDER BY name COLLATE NOCASE").Rows _
                .Select(Function(r) New TableDef With {.Name = CStr(r(0)), .mDb = mDb}).ToList()
        End Sub

        ''' <summary>By position, or by name without case (a bracketed name is taken as the name inside).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As TableDef
            Get
                If TypeOf Index Is String Then
                    Dim t As TableDef = mList.Find(Function(x) String.Equals(x.Name, JetSqlite.Unbracket(CStr(Index)), StringComparison.OrdinalIgnoreCase))
                    If t Is Nothing Then Throw JetSqlite.Fail(3265, "Item not found in this collection.")
                    Return t
                End If
                Return mList(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>Creates the table with its fields and indexes.</summary>
        Public Sub Append(ByVal [Object] As Object)
            Dim t As TableDef = CType([Object], TableDef)
            JetSqlite.NonQuery(mDb.Connection, "CREATE TABLE " & JetSqlite.Quote(t.Name) & " (" & String.Join(", ", t.Fields.mList.Select(Function(f) JetSqlite.Quote(f.Name) & " " & Field.DeclOf(f.Type))) & ")")
            t.mDb = mDb
            t.Fields.mTable = t
            For Each ix As Index In t.Indexes
                t.AddIndex(ix)
            Next
            mList.Add(t)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

    Public Class TableDef

        Friend mDb As Database
        Private mFields As Fields
        Private mIndexes As Indexes

        Public Property Name As String
        Public Property Attributes As Integer

        Public ReadOnly Property Fields As Fields
            Get
                If mFields Is Nothing Then
                    mFields = New Fields()
                    If mDb IsNot Nothing Then
                        For Each c As Object() In JetSqlite.Run(mDb.Connection, "PRAGMA table_info(" & JetSqlite.Quote(Name) & ")").Rows
                            mFields.mList.Add(New Field With {.Name = CStr(c(1)), .Type = Field.TypeOf(CStr(c(2)))})
                        Next
                        mFields.mTable = Me
                    End If
                End If
                Return mFields
            End Get
        End Property

        Public ReadOnly Property Indexes As Indexes
            Get
                ' The collection starts empty even for a table read from the database, because its
                ' existing indexes are never loaded; DAO's Indexes would list them.
                If mIndexes Is Nothing Then mIndexes = New Indexes With {.mTable = Me}
                Return mIndexes
            End Get
        End Property

        Public Function CreateField(Optional ByVal Name As Object = Nothing, Optional ByVal Type As Object = Nothing, Optional ByVal Size As Object = Nothing) As Field
            Return New Field With {.Name = CStr(Name), .Type = CInt(If(Type, DataTypeEnum.dbText)), .Size = CInt(If(Size, 0))}
        End Function

        Public Function CreateIndex(Optional ByVal Name As Object = Nothing) As Index
            Return New Index With {.Name = CStr(Name)}
        End Function

        Friend Sub AddColumn(ByVal f As Field)
            JetSqlite.NonQuery(mDb.Connection, "ALTER TABLE " & JetSqlite.Quote(Name) & " ADD COLUMN " & JetSqlite.Quote(f.Name) & " " & Field.DeclOf(f.Type))
        End Sub

        ''' <summary>SQLite index names are per database, so the table name goes in front.</summary>
        Friend Sub AddIndex(ByVal ix As Index)
            ' The + and - sort signs are stripped, so a field given as -Name is indexed ascending
            ' here, whereas DAO builds that column descending.
            Dim cols As IEnumerable(Of String) = CStr(ix.Fields).Split(";"c).Select(Function(c) JetSqlite.Quote(c.Trim().TrimStart("+"c, "-"c)))
            ' A Primary index becomes only a unique index here; DAO would also make it the table's
            ' primary key.
            JetSqlite.NonQuery(mDb.Connection, "CREATE " & If(ix.Unique OrElse ix.Primary, "UNIQUE ", "") & "INDEX " & JetSqlite.Quote(Name & "_" & ix.Name) & " ON " & JetSqlite.Quote(Name) & " (" & String.Join(", ", cols) & ")")
        End Sub

    End Class

    Public Class TableDefClass
        Inherits TableDef
    End Class

    Public Class Index
        Public Property Name As String
        Public Property Unique As Boolean
        Public Property Primary As Boolean
        Public Property Fields As Object
    End Class

    Public Class Indexes
        Implements IEnumerable

        Private ReadOnly mList As New List(Of Index)
        Friend mTable As TableDef

        ''' <summary>On a table that exists, the index is created at once.</summary>
        Public Sub Append(ByVal [Object] As Object)
            If mTable.mDb IsNot Nothing Then mTable.AddIndex(CType([Object], Index))
            mList.Add(CType([Object], Index))
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

End Namespace
