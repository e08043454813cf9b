' Stand-in for ADOX (COM "Microsoft ADO Ext. 6.0 for DDL and Security"), which cannot be had on this
' machine: Catalog/CatalogClass, Tables, Table/TableClass, Columns, Column, Properties, Property and
' DataTypeEnum, with the members the program calls. The work is handed on to SQLite through the
' stand-in System.Data.OleDb (Mono.Data.Sqlite): Catalog.Create makes a new, empty SQLite file;
' Tables.Append makes a table with no fields; a column's Type comes from its Access type name.
' "Jet OLEDB:Allow Zero Length" is accepted; SQLite stores a zero-length string in any text field.
Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports System.Data.OleDb

Namespace Global.ADOX

    Public Enum DataTypeEnum
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adUnsignedTinyInt = 17
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Class Catalog
        Private _connection As String

        ' Only a connection string is assigned. It is read back as a connection, as ADO gives one; the
        ' stand-in keeps no file open between calls, so that connection's Close has nothing to release.
        Public Property ActiveConnection As Object
            Get
                If _connection Is Nothing Then Return Nothing
                Return New OleDbConnection(_connection)
            End Get
            Set(ByVal value As Object)
                _connection = CStr(value)
            End Set
        End Property

        Public Function Create(ByVal ConnectString As String) As Object
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = ConnectString
            Dim file As String = OleDbConnection.LocalPath(CStr(b("Data Source")))
            If IO.File.Exists(file) Then Throw New Runtime.InteropServices.COMException("Database already exists.")
            ' An empty file is an empty SQLite database.
            IO.File.Create(file).Close()
            _connection = ConnectString
            Return _connection
        End Function

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(_connection)
            End Get
        End Property
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class

    Public Class Tables
        Private ReadOnly _connection As String

        Friend Sub New(ByVal connection As String)
            _connection = connection
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As Table
            Get
                Dim t As New Table()
                t.Name = CStr(index)
                Using cn As New OleDbConnection(_connection)
                    cn.Open()
                    Dim info As DataTable = cn.TableInfo(t.Name)
                    If info.Rows.Count = 0 Then Throw New Runtime.InteropServices.COMException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                    For Each r As DataRow In info.Rows
                        If CStr(r("name")) <> OleDbConnection.Placeholder Then t.Columns.Add(New Column With {.Name = CStr(r("name")), .Type = JetType.Code(CStr(r("type")))})
                    Next
                End Using
                Return t
            End Get
        End Property

        Public Sub Append(ByVal Item As Object)
            Using cn As New OleDbConnection(_connection)
                cn.Open()
                Using cmd As New OleDbCommand("CREATE TABLE [" & CStr(Item.Name) & "]", cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public ReadOnly Property Columns As New Columns()
    End Class

    Public Class TableClass
        Inherits Table
    End Class

    Public Class Columns
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Column)

        Friend Sub Add(ByVal c As Column)
            _list.Add(c)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Column
            Get
                If TypeOf index Is String Then Return _list.First(Function(c) String.Equals(c.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                Return _list(CInt(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public ReadOnly Property Properties As New Properties()
    End Class

    Public Class Properties
        Private ReadOnly _items As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal index As Object) As [Property]
            Get
                If Not _items.ContainsKey(CStr(index)) Then _items(CStr(index)) = New [Property]()
                Return _items(CStr(index))
            End Get
        End Property
    End Class

    Public Class [Property]
        Public Property Value As Object
    End Class

End Namespace
