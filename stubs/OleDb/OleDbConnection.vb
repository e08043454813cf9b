' Stand-in for System.Data.OleDb.OleDbConnection with the Microsoft Jet 4.0 / ACE 12.0 OLE DB
' providers and the Jet text ISAM, which cannot be had on this machine. The work is handed on to
' SQLite through Mono.Data.Sqlite: "Data Source" names an SQLite database file (the .nbs files and
' member .mdb/.accdb files); with "Extended Properties=text" it names a folder, and each CSV file
' in it is read as a table. Other providers fail to open as a missing provider does.
' Also here: OleDbSchemaGuid, OleDbException, and the Access DDL (ALTER TABLE, CREATE TABLE with
' no field list) that SQLite cannot run as written.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        ' A table made by "CREATE TABLE [t]" with no fields holds this column only (SQLite needs one).
        ' Readers and ADOX do not show it; the first field added replaces it.
        Friend Const Placeholder As String = "OleDbNoField"

        Private _connectionString As String = ""
        Private _source As String = ""
        Friend Sq As SqliteConnection
        Friend CsvDir As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Sq Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _source
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' A fixed string, given even while the connection is closed; the OleDb class
                ' reports the provider's version and throws InvalidOperationException on a closed
                ' connection.
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides Sub Open()
            If Sq IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = _connectionString
            Dim provider As String = Setting(b, "Provider")
            Dim extended As String = Setting(b, "Extended Properties")
            _source = LocalPath(Setting(b, "Data Source"))
            ' "Jet OLEDB:Database Password" and "Jet OLEDB:Engine Type" are accepted and not checked.
            If Not provider.StartsWith("Microsoft.Jet.OLEDB.", StringComparison.OrdinalIgnoreCase) AndAlso
               Not provider.StartsWith("Microsoft.ACE.OLEDB.", StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("The '" & provider & "' provider is not registered on the local machine.")
            End If
            If extended.StartsWith("text", StringComparison.OrdinalIgnoreCase) Then
                If Not IO.Directory.Exists(_source) Then Throw New OleDbException("'" & _source & "' is not a valid path.  Make sure that the path name is spelled correctly and that you are connected to the server on which the file resides.")
                CsvDir = _source
                ' The CSV rows live only in this in-memory database and are gone on Close; rows
                ' inserted here never reach the files, whereas Jet's text driver appends inserted
                ' rows to the file.
                Sq = New SqliteConnection("Data Source=:memory:")
            ElseIf extended <> "" Then
                ' Excel and any other ISAM
                Throw New OleDbException("Could not find installable ISAM.")
            Else
                If Not IO.File.Exists(_source) Then Throw New OleDbException("Could not find file '" & _source & "'.")
                Sq = New SqliteConnection("Data Source=" & _source)
            End If
            Sq.Open()
        End Sub

        Public Overrides Sub Close()
            If Sq IsNot Nothing Then Sq.Dispose()
            Sq = Nothing
            CsvDir = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' Always throws NotSupportedException, where the Jet provider supports local
            ' transactions.
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ''' <summary>OleDbSchemaGuid.Tables only: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE;
        ''' restrictions(2) is a table name, restrictions(3) a table type.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Tables Then Throw New ArgumentException("Schema not supported by the stand-in.")
            Dim t As New DataTable("Tables")
            For Each n As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(n)
            Next
            ' Only SQLite tables and views are listed, typed "TABLE" or "VIEW". On a closed
            ' connection Sq is Nothing, so this fails with NullReferenceException rather than the
            ' OleDb class's InvalidOperationException.
            Dim rows As DataTable = Query("SELECT name, upper(type) FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name")
            For Each r As DataRow In rows.Rows
                If Allowed(restrictions, 2, r(0)) AndAlso Allowed(restrictions, 3, r(1)) Then t.Rows.Add(Nothing, Nothing, r(0), r(1))
            Next
            Return t
        End Function

        Private Shared Function Allowed(ByVal restrictions As Object(), ByVal i As Integer, ByVal value As String) As Boolean
            If restrictions Is Nothing OrElse restrictions.Length <= i OrElse restrictions(i) Is Nothing Then Return True
            Return String.Equals(CStr(restrictions(i)), value, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function Setting(ByVal b As DbConnectionStringBuilder, ByVal key As String) As String
            Dim v As Object = Nothing
            If b.TryGetValue(key, v) Then Return CStr(v).Trim()
            Return ""
        End Function

        ' The code joins paths with "\"; SQLite opens the file by itself and needs "/" here.
        Friend Shared Function LocalPath(ByVal path As String) As String
            Return path.Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Friend Sub Exec(ByVal sql As String)
            Using c As SqliteCommand = Sq.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Query(ByVal sql As String) As DataTable
            Dim t As New DataTable()
            Using c As SqliteCommand = Sq.CreateCommand()
                c.CommandText = sql
                Using r As SqliteDataReader = c.ExecuteReader()
                    t.Load(r)
                End Using
            End Using
            Return t
        End Function

        ' Rows of PRAGMA table_info: cid, name, type, notnull, dflt_value, pk. No rows: no such table.
        Friend Function TableInfo(ByVal table As String) As DataTable
            Return Query("PRAGMA table_info([" & table & "])")
        End Function

        ' ---- CSV folder (Extended Properties=text): the file named after FROM becomes an in-memory table.

        Friend Function CsvSql(ByVal sql As String) As String
            ' Only the first FROM is handled, so a second table named later in the statement, in a
            ' JOIN or a subquery, is not loaded from its file.
            Dim m As Match = Regex.Match(sql, "\bFROM\s+(\[[^\]]+\]|[^\s;,()]+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return sql
            Dim name As String = m.Groups(1).Value.Trim("["c, "]"c)
            If TableInfo(name).Rows.Count = 0 Then LoadCsv(name)
            Return sql.Substring(0, m.Groups(1).Index) & "[" & name & "]" & sql.Substring(m.Groups(1).Index + m.Groups(1).Length)
        End Function

        ' First row = field names; every value is a string (an empty field is Null, as Jet gives it).
        ' UTF-8 with or without a BOM, else Shift_JIS.
        Private Sub LoadCsv(ByVal name As String)
            Dim path As String = IO.Path.Combine(CsvDir, name)
            If Not IO.File.Exists(path) Then Throw New OleDbException("The Microsoft Jet database engine could not find the object '" & name & "'.  Make sure the object exists and that you spell its name and the path name correctly.")
            Dim bytes As Byte() = IO.File.ReadAllBytes(path)
            Dim content As String
            Try
                content = New Text.UTF8Encoding(False, True).GetString(bytes).TrimStart(ChrW(&HFEFF))
            Catch ex As Text.DecoderFallbackException
                content = Text.Encoding.GetEncoding(932).GetString(bytes)
            End Try
            Using p As New Microsoft.VisualBasic.FileIO.TextFieldParser(New IO.StringReader(content))
                p.SetDelimiters(",")
                p.HasFieldsEnclosedInQuotes = True
                Dim head As String() = p.ReadFields()
                Dim cols As New List(Of String)
                For i As Integer = 0 To head.Length - 1
                    cols.Add("[" & If(head(i).Trim() = "", "F" & (i + 1), head(i).Trim()) & "] TEXT")
                Next
                Exec("CREATE TABLE [" & name & "] (" & String.Join(", ", cols) & ")")
                Using tx As SqliteTransaction = Sq.BeginTransaction(), c As SqliteCommand = Sq.CreateCommand()
                    c.CommandText = "INSERT INTO [" & name & "] VALUES (" & String.Join(",", Enumerable.Repeat("?", head.Length)) & ")"
                    While Not p.EndOfData
                        Dim f As String() = p.ReadFields()
                        c.Parameters.Clear()
                        For i As Integer = 0 To head.Length - 1
                            c.Parameters.Add(New SqliteParameter With {.Value = If(i < f.Length AndAlso f(i) <> "", f(i), DBNull.Value)})
                        Next
                        c.ExecuteNonQuery()
                    End While
                    tx.Commit()
                End Using
            End Using
        End Sub

        ' ---- Access DDL that SQLite cannot run as written. Returns False for any other statement.

        Friend Function RunDdl(ByVal sql As String) As Boolean
            Dim m As Match = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+(\[[^\]]+\]|[^\s;(]+)\s*;?\s*$", RegexOptions.IgnoreCase)
            If m.Success Then
                Exec("CREATE TABLE [" & Unquote(m.Groups(1).Value) & "] ([" & Placeholder & "] INTEGER)")
                Return True
            End If
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\[[^\]]+\]|\S+)\s+(ADD|ALTER|DROP)\s+(?:COLUMN\s+)?(\[[^\]]+\]|[^\s;]+)\s*([^;]*?)\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            Dim table As String = Unquote(m.Groups(1).Value)
            Dim verb As String = m.Groups(2).Value.ToUpperInvariant()
            Dim field As String = Unquote(m.Groups(3).Value)
            Dim type As String = m.Groups(4).Value
            Dim info As DataTable = TableInfo(table)
            If info.Rows.Count = 0 Then Throw New OleDbException("Cannot find table or constraint.")
            Dim found As DataRow = Nothing
            Dim placeheld As Boolean = False
            For Each r As DataRow In info.Rows
                If String.Equals(CStr(r("name")), field, StringComparison.OrdinalIgnoreCase) Then found = r
                If CStr(r("name")) = Placeholder Then placeheld = True
            Next
            If verb = "ADD" AndAlso found IsNot Nothing Then Throw New OleDbException("Field '" & field & "' already exists in table '" & table & "'.")
            If verb <> "ADD" AndAlso found Is Nothing Then Throw New OleDbException("Field '" & field & "' does not exist in table '" & table & "'.")
            If verb = "ADD" AndAlso Not placeheld AndAlso Not IsCounter(type) Then
                Exec("ALTER TABLE [" & table & "] ADD COLUMN " & ColumnDef(field, type))
                Return True
            End If
            ' SQLite keeps the declared type as written: an ALTER COLUMN to the same type changes nothing.
            If verb = "ALTER" AndAlso Norm(CStr(found("type"))) = Norm(type) Then Return True
            ' Otherwise the table is made again with the new field list, and the rows are copied.
            Dim defs As New List(Of String)
            Dim copy As New List(Of String)
            For Each r As DataRow In info.Rows
                Dim n As String = CStr(r("name"))
                If n = Placeholder OrElse (r Is found AndAlso verb = "DROP") Then Continue For
                Dim t As String = If(r Is found, type, CStr(r("type")))
                defs.Add(ColumnDef(n, t, CLng(r("pk")) > 0, CLng(r("notnull")) <> 0, r("dflt_value")))
                copy.Add("[" & n & "]")
            Next
            If verb = "ADD" Then defs.Add(ColumnDef(field, type))
            If defs.Count = 0 Then defs.Add("[" & Placeholder & "] INTEGER")
            Dim tmp As String = "[" & table & "_OleDbRebuild]"
            Using tx As SqliteTransaction = Sq.BeginTransaction()
                Exec("CREATE TABLE " & tmp & " (" & String.Join(", ", defs) & ")")
                If copy.Count > 0 Then Exec("INSERT INTO " & tmp & " (" & String.Join(", ", copy) & ") SELECT " & String.Join(", ", copy) & " FROM [" & table & "]")
                ' Dropping the table also drops its indexes and triggers, and none are made again
                ' on the rebuilt table, unlike Jet's ALTER TABLE.
                Exec("DROP TABLE [" & table & "]")
                Exec("ALTER TABLE " & tmp & " RENAME TO [" & table & "]")
                tx.Commit()
            End Using
            Return True
        End Function

        ' Access type names are kept as SQLite's declared type, which readers and ADOX map back.
        ' Counter = AutoNumber; a Yes/No field is never Null (Null stores False, as in Jet);
        ' text fields compare case-insensitively as in Jet.
        Private Shared Function ColumnDef(ByVal name As String, ByVal type As String, Optional ByVal pk As Boolean = False, Optional ByVal notNull As Boolean = False, Optional ByVal dflt As Object = Nothing) As String
            Dim d As String = "[" & name & "] "
            type = type.Trim()
            ' A Counter is stored as INTEGER PRIMARY KEY, so on a rebuild any INTEGER primary key
            ' becomes AutoNumber, even one that Jet would keep as a plain Long key.
            If IsCounter(type) OrElse (pk AndAlso type.ToUpperInvariant() = "INTEGER") Then Return d & "INTEGER PRIMARY KEY AUTOINCREMENT"
            If type.ToUpperInvariant() = "BIT" Then Return d & "BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0"
            d &= type
            Dim code As OleDbType = JetType.Code(type)
            If code = OleDbType.VarWChar OrElse code = OleDbType.LongVarWChar Then d &= " COLLATE NOCASE"
            If pk Then d &= " PRIMARY KEY"
            If notNull Then d &= " NOT NULL"
            If dflt IsNot Nothing AndAlso Not IsDBNull(dflt) Then d &= " DEFAULT " & CStr(dflt)
            Return d
        End Function

        Private Shared Function IsCounter(ByVal type As String) As Boolean
            Return Regex.IsMatch(type, "^\s*(COUNTER|AUTOINCREMENT)\b", RegexOptions.IgnoreCase)
        End Function

        Private Shared Function Norm(ByVal type As String) As String
            Return type.Replace(" ", "").ToUpperInvariant()
        End Function

        Private Shared Function Unquote(ByVal name As String) As String
            Return name.Trim().Trim("["c, "]"c, "`"c)
        End Function

    End Class

    ''' <summary>Maps the declared (Access) type of an SQLite column to Jet's OleDbType code and .NET type.</summary>
    Friend NotInheritable Class JetType

        ''' <summary>
        ''' DECIMAL, GUID, BINARY and other Jet types that are not listed give Empty, and NetType
        ''' gives Nothing for them.
        ''' </summary>
        Friend Shared Function Code(ByVal declared As String) As OleDbType
            If declared Is Nothing Then Return OleDbType.Empty
            Dim u As String = declared.Trim().ToUpperInvariant()
            Dim sized As Boolean = u.Contains("(")
            If sized Then u = u.Substring(0, u.IndexOf("("c)).Trim()
            Select Case u
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT" : Return OleDbType.Integer
                Case "SMALLINT", "SHORT" : Return OleDbType.SmallInt
                Case "TINYINT", "BYTE" : Return OleDbType.UnsignedTinyInt
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN" : Return OleDbType.Boolean
                Case "DATETIME", "DATE", "TIME" : Return OleDbType.Date
                Case "CURRENCY", "MONEY" : Return OleDbType.Currency
                Case "DOUBLE", "FLOAT" : Return OleDbType.Double
                Case "REAL", "SINGLE" : Return OleDbType.Single
                Case "VARCHAR", "CHAR", "NVARCHAR" : Return OleDbType.VarWChar
                Case "TEXT" : Return If(sized, OleDbType.VarWChar, OleDbType.LongVarWChar)
                Case "LONGTEXT", "MEMO" : Return OleDbType.LongVarWChar
            End Select
            Return OleDbType.Empty
        End Function

        Friend Shared Function NetType(ByVal code As OleDbType) As Type
            Select Case code
                Case OleDbType.Integer : Return GetType(Integer)
                Case OleDbType.SmallInt : Return GetType(Short)
                Case OleDbType.UnsignedTinyInt : Return GetType(Byte)
                Case OleDbType.Boolean : Return GetType(Boolean)
                Case OleDbType.Date : Return GetType(DateTime)
                Case OleDbType.Currency : Return GetType(Decimal)
                Case OleDbType.Double : Return GetType(Double)
                Case OleDbType.Single : Return GetType(Single)
                Case OleDbType.VarWChar, OleDbType.LongVarWChar : Return GetType(String)
            End Select
            Return Nothing
        End Function

    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbException
        Inherits DbException

        ''' <summary>
        ''' Carries a message only, with no Errors collection as the OleDb class has.
        ''' </summary>
        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
