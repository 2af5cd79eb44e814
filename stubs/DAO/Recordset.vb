' Stands in for the DAO 3.6 Recordset and its Fields (_Field, Field, FieldClass): rows read from SQLite, written back by row id as a Jet dynaset does.
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.CompilerServices

Namespace DAO

    Public Class Recordset

        Private ReadOnly mDb As Database
        Private mData As JetRows
        Private mPos As Integer
        Private mSeen As Integer
        Private ReadOnly mExact As Boolean
        Private mMode As Integer   ' 0 none, 1 Edit, 2 AddNew
        Private mBuf As Object()
        Private mDirty As Boolean()
        Private mDeleted As Boolean

        Friend Sub New(ByVal db As Database, ByVal source As String, ByVal prm As IDictionary(Of String, Object), ByVal tableType As Boolean)
            mDb = db
            Dim sql As String = source.Trim()
            If Not Regex.IsMatch(sql, "^(SELECT|PARAMETERS)\b", RegexOptions.IgnoreCase) Then
                sql = "SELECT * FROM " & JetSqlite.Quote(sql)
                mExact = tableType
            End If
            ' Values are read once here. A later change that Execute or another recordset makes to
            ' these rows is not seen, whereas a DAO dynaset shows the current values of its
            ' records.
            mData = JetSqlite.Query(db.Connection, sql, prm, True)
            Fields = New Fields()
            For i As Integer = 0 To mData.Names.Count - 1
                Fields.mList.Add(New Field With {.Name = mData.Names(i), .mRs = Me, .mCol = i, .Type = Field.TypeOf(mData.DeclTypes(i))})
            Next
            mSeen = Math.Min(1, mData.Rows.Count)
        End Sub

        Public ReadOnly Property Fields As Fields

        ''' <summary>rs("x") and rs!x give the Field, as DAO does; its Value is read when converted.</summary>
        Default Public Property Item(ByVal Index As Object) As Object
            Get
                Return Fields(Index)
            End Get
            Set(ByVal value As Object)
                Fields(Index).Value = value
            End Set
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return mPos >= mData.Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return mPos < 0 OrElse mData.Rows.Count = 0
            End Get
        End Property

        ''' <summary>As in Jet: the records visited so far (all of them after MoveLast); a table-type recordset knows them all.</summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return If(mExact, mData.Rows.Count, Math.Min(mSeen, mData.Rows.Count))
            End Get
        End Property

        Private Sub MoveTo(ByVal pos As Integer)
            mMode = 0
            mDeleted = False
            mPos = pos
            If pos >= 0 AndAlso pos < mData.Rows.Count Then mSeen = Math.Max(mSeen, pos + 1)
        End Sub

        Public Sub MoveFirst()
            If mData.Rows.Count = 0 Then Throw NoCurrent()
            MoveTo(0)
        End Sub

        Public Sub MoveLast(Optional ByVal Options As Integer = 0)
            If mData.Rows.Count = 0 Then Throw NoCurrent()
            MoveTo(mData.Rows.Count - 1)
        End Sub

        Public Sub MoveNext()
            If mDeleted Then
                MoveTo(mPos)
            ElseIf EOF Then
                Throw NoCurrent()
            Else
                MoveTo(mPos + 1)
            End If
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw NoCurrent()
            MoveTo(mPos - 1)
        End Sub

        Private Shared Function NoCurrent() As Exception
            Return JetSqlite.Fail(3021, "No current record.")
        End Function

        Private Sub CheckCurrent()
            If mDeleted Then Throw JetSqlite.Fail(3167, "Record is deleted.")
            If BOF OrElse EOF Then Throw NoCurrent()
        End Sub

        Private Sub CheckUpdatable()
            If mData.RowIds Is Nothing Then Throw JetSqlite.Fail(3027, "Cannot update. Database or object is read-only.")
        End Sub

        Friend Function GetCol(ByVal i As Integer) As Object
            If mMode <> 0 Then Return mBuf(i)
            CheckCurrent()
            Return mData.Rows(mPos)(i)
        End Function

        Friend Sub SetCol(ByVal i As Integer, ByVal v As Object)
            If mMode = 0 Then Throw JetSqlite.Fail(3020, "Update or CancelUpdate without AddNew or Edit.")
            mBuf(i) = If(_Field.ValueOf(v), DBNull.Value)
            mDirty(i) = True
        End Sub

        Public Sub Edit()
            CheckUpdatable()
            CheckCurrent()
            mBuf = CType(mData.Rows(mPos).Clone(), Object())
            mDirty = New Boolean(mBuf.Length - 1) {}
            mMode = 1
        End Sub

        Public Sub AddNew()
            CheckUpdatable()
            mBuf = Enumerable.Repeat(Of Object)(DBNull.Value, mData.Names.Count).ToArray()
            mDirty = New Boolean(mBuf.Length - 1) {}
            mMode = 2
        End Sub

        ''' <summary>
        ''' UpdateCriteria and Force are ignored. Each call writes only the fields set since Edit or
        ''' AddNew.
        ''' </summary>
        Public Sub Update(Optional ByVal UpdateCriteria As Integer = UpdateTypeEnum.dbUpdateRegular, Optional ByVal Force As Boolean = False)
            If mMode = 0 Then Throw JetSqlite.Fail(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim prm As New Dictionary(Of String, Object)
            Dim cols As New List(Of String)
            For i As Integer = 0 To mBuf.Length - 1
                If mDirty(i) Then
                    cols.Add(JetSqlite.Quote(mData.Names(i)))
                    prm("v" & prm.Count) = JetSqlite.ToDb(mBuf(i), mData.DeclTypes(i))
                End If
            Next
            Dim cn = mDb.Connection
            If mMode = 1 Then
                If cols.Count > 0 Then
                    prm("rid") = mData.RowIds(mPos)
                    JetSqlite.NonQuery(cn, "UPDATE " & mData.Table & " SET " & String.Join(", ", cols.Select(Function(c, k) c & " = @v" & k)) & " WHERE rowid = @rid", prm)
                    mData.Rows(mPos) = JetSqlite.Run(cn, "SELECT " & String.Join(", ", mData.Names.Select(AddressOf JetSqlite.Quote)) & " FROM " & mData.Table & " WHERE rowid = @rid", prm).Rows(0)
                End If
            Else
                JetSqlite.NonQuery(cn, "INSERT INTO " & mData.Table & If(cols.Count = 0, " DEFAULT VALUES", " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", cols.Select(Function(c, k) "@v" & k)) & ")"), prm)
                Dim rid As Long = CLng(JetSqlite.Run(cn, "SELECT last_insert_rowid()").Rows(0)(0))
                prm("rid") = rid
                ' The new record goes to the end; the current record stays where it was.
                Dim atEnd As Boolean = EOF
                mData.Rows.Add(JetSqlite.Run(cn, "SELECT " & String.Join(", ", mData.Names.Select(AddressOf JetSqlite.Quote)) & " FROM " & mData.Table & " WHERE rowid = @rid", prm).Rows(0))
                mData.RowIds.Add(rid)
                If atEnd Then mPos = mData.Rows.Count
                mSeen += 1
            End If
            mMode = 0
        End Sub

        Public Sub Delete()
            CheckUpdatable()
            CheckCurrent()
            JetSqlite.NonQuery(mDb.Connection, "DELETE FROM " & mData.Table & " WHERE rowid = @rid", New Dictionary(Of String, Object) From {{"rid", mData.RowIds(mPos)}})
            mData.Rows.RemoveAt(mPos)
            mData.RowIds.RemoveAt(mPos)
            mSeen = Math.Max(0, mSeen - 1)
            mMode = 0
            mDeleted = True
        End Sub

        ''' <summary>
        ''' Close only drops a pending Edit or AddNew. The recordset can still be read and moved
        ''' afterwards, unlike DAO, which raises an error on any use of a closed recordset.
        ''' </summary>
        Public Sub Close()
            mMode = 0
        End Sub

    End Class

    Public Class Fields
        Implements IEnumerable

        Friend ReadOnly mList As New List(Of Field)
        Friend mTable As TableDef

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim f As Field = mList.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw JetSqlite.Fail(3265, "Item not found in this collection.")
                    Return f
                End If
                ' A number out of range raises the list's ArgumentOutOfRangeException here, not
                ' Jet error 3265 as in DAO.
                Return mList(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>On a table that exists, the column is added to it.</summary>
        Public Sub Append(ByVal [Object] As Object)
            ' Nothing here refuses a name already in the collection, unlike DAO's Append.
            If mTable IsNot Nothing Then mTable.AddColumn(CType([Object], Field))
            mList.Add(CType([Object], Field))
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

    ''' <summary>
    ''' A field of a recordset (its Value is the current record's) or of a table definition. It
    ''' converts to its Value, since the code assigns rs!x straight to typed variables.
    ''' </summary>
    Public Class _Field
        Implements IConvertible

        Friend mRs As Recordset
        Friend mCol As Integer
        Private mValue As Object = DBNull.Value

        Public Property Name As String

        Public Property Value As Object
            Get
                Return If(mRs Is Nothing, mValue, mRs.GetCol(mCol))
            End Get
            Set(ByVal v As Object)
                If mRs Is Nothing Then mValue = v Else mRs.SetCol(mCol, v)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function

        ' The code applies operators to rs!x itself, which the late binder resolves through these.
        Friend Shared Function ValueOf(ByVal o As Object) As Object
            Return If(TypeOf o Is _Field, DirectCast(o, _Field).Value, o)
        End Function
        Public Shared Operator =(ByVal a As _Field, ByVal b As Object) As Object
            ' Text comparison here is always binary, because of the False argument, whatever
            ' Option Compare the calling module sets. A DAO field's Value compared by the caller
            ' follows that setting.
            Return Operators.CompareObjectEqual(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator <>(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.CompareObjectNotEqual(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator <(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.CompareObjectLess(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator >(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.CompareObjectGreater(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator <=(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.CompareObjectLessEqual(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator >=(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.CompareObjectGreaterEqual(a.Value, ValueOf(b), False)
        End Operator
        Public Shared Operator +(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.AddObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator -(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.SubtractObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator *(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.MultiplyObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator /(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.DivideObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator \(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.IntDivideObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator Mod(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.ModObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator &(ByVal a As _Field, ByVal b As Object) As Object
            Return Operators.ConcatenateObject(a.Value, ValueOf(b))
        End Operator
        Public Shared Operator -(ByVal a As Object, ByVal b As _Field) As Object
            Return Operators.SubtractObject(ValueOf(a), b.Value)
        End Operator
        Public Shared Operator &(ByVal a As Object, ByVal b As _Field) As Object
            Return Operators.ConcatenateObject(ValueOf(a), b.Value)
        End Operator
        ''' <summary>Lets the late binder pick the Double overload, as in Math.Round(rs!x, n).</summary>
        Public Shared Widening Operator CType(ByVal a As _Field) As Double
            Return CDbl(a.Value)
        End Operator

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Public Function ToBoolean(ByVal p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Convert.ToBoolean(Value, p)
        End Function
        Public Function ToByte(ByVal p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Convert.ToByte(Value, p)
        End Function
        Public Function ToChar(ByVal p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Convert.ToChar(Value, p)
        End Function
        Public Function ToDateTime(ByVal p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Convert.ToDateTime(Value, p)
        End Function
        Public Function ToDecimal(ByVal p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Convert.ToDecimal(Value, p)
        End Function
        Public Function ToDouble(ByVal p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Convert.ToDouble(Value, p)
        End Function
        Public Function ToInt16(ByVal p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Convert.ToInt16(Value, p)
        End Function
        Public Function ToInt32(ByVal p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Convert.ToInt32(Value, p)
        End Function
        Public Function ToInt64(ByVal p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Convert.ToInt64(Value, p)
        End Function
        Public Function ToSByte(ByVal p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Convert.ToSByte(Value, p)
        End Function
        Public Function ToSingle(ByVal p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Convert.ToSingle(Value, p)
        End Function
        Public Overloads Function ToString(ByVal p As IFormatProvider) As String Implements IConvertible.ToString
            Return Convert.ToString(Value, p)
        End Function
        Public Function ToType(ByVal t As Type, ByVal p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Convert.ChangeType(Value, t, p)
        End Function
        Public Function ToUInt16(ByVal p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Convert.ToUInt16(Value, p)
        End Function
        Public Function ToUInt32(ByVal p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Convert.ToUInt32(Value, p)
        End Function
        Public Function ToUInt64(ByVal p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Convert.ToUInt64(Value, p)
        End Function

    End Class

    Public Class Field
        Inherits _Field

        Public Property Type As Integer
        Public Property Size As Integer
        Public Property Attributes As Integer
        Public Property AllowZeroLength As Boolean

        ''' <summary>The SQLite declared type for a Jet field type.</summary>
        Friend Shared Function DeclOf(ByVal t As Integer) As String
            Select Case t
                Case DataTypeEnum.dbBoolean : Return "BOOLEAN"
                Case DataTypeEnum.dbInteger : Return "SMALLINT"
                Case DataTypeEnum.dbLong : Return "INT"
                Case DataTypeEnum.dbSingle : Return "SINGLE"
                Case DataTypeEnum.dbDouble : Return "DOUBLE"
                Case DataTypeEnum.dbDate : Return "DATETIME"
                ' dbText and dbMemo both give TEXT with no length. Any other type number, such as
                ' dbCurrency or dbByte, also becomes text, where Jet would make a numeric column.
                Case Else : Return "TEXT COLLATE NOCASE"
            End Select
        End Function

        ''' <summary>The Jet field type for an SQLite declared type.</summary>
        Friend Shared Function [TypeOf](ByVal decl As String) As Integer
            Dim d As String = If(decl, "").ToUpperInvariant()
            If d.StartsWith("BOOL") OrElse d.StartsWith("BIT") OrElse d.StartsWith("YESNO") Then Return DataTypeEnum.dbBoolean
            If d.StartsWith("SMALLINT") OrElse d.StartsWith("SHORT") Then Return DataTypeEnum.dbInteger
            If d.Contains("INT") OrElse d.StartsWith("LONG") OrElse d.StartsWith("COUNTER") Then Return DataTypeEnum.dbLong
            If d.StartsWith("SINGLE") Then Return DataTypeEnum.dbSingle
            If d.Contains("REAL") OrElse d.Contains("DOUB") OrElse d.Contains("FLOA") OrElse d.Contains("NUM") OrElse d.Contains("DEC") Then Return DataTypeEnum.dbDouble
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return DataTypeEnum.dbDate
            If d.StartsWith("MEMO") Then Return DataTypeEnum.dbMemo
            Return DataTypeEnum.dbText
        End Function

    End Class

    Public Class FieldClass
        Inherits Field
    End Class

End Namespace
