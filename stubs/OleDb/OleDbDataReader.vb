' Stand-in for System.Data.OleDb.OleDbDataReader (Jet / ACE OLE DB providers, not to be had on this
' machine). It reads an SQLite (Mono.Data.Sqlite) reader and gives each field the type Jet gives it,
' from the Access type name kept as the column's declared type: LONG/INTEGER/Counter Int32,
' BIT Boolean, DATETIME DateTime, TINYINT Byte, CURRENCY Decimal, text String. The placeholder field
' of a table with no fields is not shown.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _r As SqliteDataReader
        Private ReadOnly _cmd As SqliteCommand
        Private ReadOnly _map As New List(Of Integer)      ' shown field -> SQLite field
        Private ReadOnly _codes As New List(Of OleDbType)

        Friend Sub New(ByVal r As SqliteDataReader, ByVal cmd As SqliteCommand)
            _r = r
            _cmd = cmd
            For i As Integer = 0 To r.VisibleFieldCount - 1
                If r.GetName(i) <> OleDbConnection.Placeholder Then
                    _map.Add(i)
                    _codes.Add(JetType.Code(r.GetDataTypeName(i)))
                End If
            Next
        End Sub

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _map.Count
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _r.GetName(_map(ordinal))
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To _map.Count - 1
                If String.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t As Type = JetType.NetType(_codes(ordinal))
            Return If(t, _r.GetFieldType(_map(ordinal)))
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _r.GetDataTypeName(_map(ordinal))
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Dim v As Object = _r.GetValue(_map(ordinal))
            Dim t As Type = JetType.NetType(_codes(ordinal))
            If t Is Nothing OrElse TypeOf v Is DBNull OrElse v.GetType() Is t Then Return v
            Return Convert.ChangeType(v, t, Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _r.IsDBNull(_map(ordinal))
        End Function

        ' The schema rows of the shown fields, with Jet's DataType and ProviderType (text = 130 WChar).
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As DataTable = _r.GetSchemaTable()
            For i As Integer = t.Rows.Count - 1 To 0 Step -1
                If t.Rows(i)("ColumnName").ToString() = OleDbConnection.Placeholder OrElse i >= _r.VisibleFieldCount Then t.Rows.RemoveAt(i)
            Next
            For i As Integer = 0 To t.Rows.Count - 1
                t.Rows(i)("ColumnOrdinal") = i
                If _codes(i) <> OleDbType.Empty Then
                    t.Rows(i)("DataType") = JetType.NetType(_codes(i))
                    t.Rows(i)("ProviderType") = If(_codes(i) = OleDbType.VarWChar OrElse _codes(i) = OleDbType.LongVarWChar, OleDbType.WChar, _codes(i))
                End If
            Next
            Return t
        End Function

        Public Overrides Function Read() As Boolean
            Return _r.Read()
        End Function

        ''' <summary>
        ''' Always False, so a command that gives several result sets yields only the first here;
        ''' the real OleDbDataReader moves on to the next result set when the provider returns one.
        ''' </summary>
        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides Sub Close()
            _r.Close()
            _cmd.Dispose()
        End Sub

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _r.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _r.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _r.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        ''' <summary>
        ''' The typed getters turn whatever GetValue gives through Convert, so a text field holding
        ''' "12" gives 12 from GetInt32; the real OleDbDataReader throws InvalidCastException when
        ''' the field's type does not match the getter.
        ''' </summary>
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _r.GetBytes(_map(ordinal), dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _r.GetChars(_map(ordinal), dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return _r.GetGuid(_map(ordinal))
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        ''' <summary>
        ''' CStr turns a number or date into its text, where the real reader's GetString throws
        ''' InvalidCastException on a field that is not text.
        ''' </summary>
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

    End Class

End Namespace
