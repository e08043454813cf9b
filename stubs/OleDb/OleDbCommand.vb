' Stand-in for System.Data.OleDb.OleDbCommand, OleDbParameter, OleDbParameterCollection and
' OleDbType (Jet / ACE OLE DB providers, not to be had on this machine). The statement is handed on
' to SQLite (Mono.Data.Sqlite) after the Access SQL the project uses is put into SQLite's words:
' #date# literals, True/False (-1/0 as in Jet), & concatenation, "?" parameters bound by position,
' and the DDL of OleDbConnection.RunDdl.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        Empty = 0
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        [Boolean] = 11
        UnsignedTinyInt = 17
        WChar = 130
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' Only stored: ToSqlite always sends CommandText as an SQL statement, so StoredProcedure
        ''' and TableDirect, which the OleDb class honors, change nothing here.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Ignored: the getter always gives Nothing and a value set is dropped, whereas
        ''' OleDbCommand keeps the Transaction it is given.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Nothing
            End Get
            Set(ByVal value As DbTransaction)
            End Set
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing, even without an open connection; OleDbCommand.Prepare throws
        ''' InvalidOperationException when the Connection is not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim cn As OleDbConnection = Opened("ExecuteNonQuery")
            If cn.CsvDir Is Nothing AndAlso cn.RunDdl(CommandText) Then Return 0
            Using c As SqliteCommand = ToSqlite(cn)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
            End Using
            Return Nothing
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = ToSqlite(Opened("ExecuteReader"))
            Return New OleDbDataReader(c.ExecuteReader(behavior), c)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Private Function Opened(ByVal method As String) As OleDbConnection
            If _connection Is Nothing OrElse _connection.Sq Is Nothing Then
                Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Return _connection
        End Function

        ' Jet compares text case-insensitively: a text literal or parameter compared with a field makes
        ' the comparison NOCASE, whatever the field's own collation.
        Private Const Nocase As String = " COLLATE NOCASE"

        ' The SQLite command for this statement, with the "?" markers bound in order to Parameters.
        Private Function ToSqlite(ByVal cn As OleDbConnection) As SqliteCommand
            Dim sql As String = CommandText
            If cn.CsvDir IsNot Nothing Then sql = cn.CsvSql(sql)
            Dim n As Integer = 0
            sql = Regex.Replace(sql, "'(?:[^']|'')*'|""[^""]*""|\[[^\]]*\]|`[^`]*`|#[^#\r\n]*#|&|\?|\b(?:True|False)\b",
                Function(m As Match) As String
                    Dim s As String = m.Value
                    Select Case s.Substring(0, 1)
                        Case """", "[", "`" : Return s
                        Case "'" : Return s & Nocase
                        Case "&" : Return "||"
                        Case "?"
                            n += 1
                            Return "@p" & n & Nocase
                        Case "#"
                            Dim d As DateTime
                            If Not DateTime.TryParse(s.Trim("#"c), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return s
                            Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
                    End Select
                    Return If(s.Equals("True", StringComparison.OrdinalIgnoreCase), "-1", "0")
                End Function, RegexOptions.IgnoreCase)
            Dim c As SqliteCommand = cn.Sq.CreateCommand()
            c.CommandText = sql
            For i As Integer = 0 To Math.Min(n, _parameters.Count) - 1
                Dim v As Object = _parameters(i).Value
                If v Is Nothing Then v = DBNull.Value
                If TypeOf v Is Boolean Then v = If(CBool(v), -1, 0)
                c.Parameters.Add(New SqliteParameter("@p" & (i + 1), v))
            Next
            Return c
        End Function

    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Only stored: ToSqlite binds Value as it is, so this type neither converts the value nor
        ''' changes DbType, as setting it does in the OleDb class.
        ''' </summary>
        Public Property OleDbType As OleDbType
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            _list.Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, Nothing)
            p.OleDbType = oleDbType
            _list.Add(p)
            Return p
        End Function

        Default Public Shadows ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
        End Property

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _list.Add(CType(value, OleDbParameter))
            Return _list.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _list.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _list.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_list, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _list(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _list(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _list.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _list.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _list.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _list(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _list
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

End Namespace
