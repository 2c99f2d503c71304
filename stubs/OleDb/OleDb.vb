' Stand-in for the Jet OLE DB engine behind System.Data.OleDb, which Mono does not implement.
' The "Data Source" of the connection string is an SQLite file and the work is handed on to
' Mono.Data.Sqlite; the Jet password is ignored. Only the members the program calls are here.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection

        Public Property ConnectionString As String

        Public Sub Open()
            Dim cs As New DbConnectionStringBuilder()
            cs.ConnectionString = ConnectionString
            Dim file As String = CStr(cs("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Sqlite = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>
        ''' Lists the user tables, as Jet does for OleDbSchemaGuid.Tables with the "TABLE"
        ''' restriction: TABLE_NAME is column 2.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim tables As New DataTable("Tables")
            For Each name As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                tables.Columns.Add(name)
            Next
            Dim rdr As SqliteDataReader = New SqliteCommand( _
                "Select name From sqlite_master Where type = 'table' And name Not Like 'sqlite%'", Sqlite).ExecuteReader()
            Do While rdr.Read()
                tables.Rows.Add(Nothing, Nothing, rdr.GetString(0), "TABLE")
            Loop
            rdr.Close()
            Return tables
        End Function
    End Class

    Public Class OleDbCommand
        Private Sqlite As SqliteCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sqlite = New SqliteCommand(cmdText, connection.Sqlite)
        End Sub

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Positional().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Positional().ExecuteNonQuery()
        End Function

        ' OLE DB binds the "?" markers by order and ignores the parameters' names.
        Private Function Positional() As SqliteCommand
            For Each p As SqliteParameter In Sqlite.Parameters
                p.ParameterName = Nothing
            Next
            Return Sqlite
        End Function
    End Class

    Public Class OleDbDataReader
        Private Sqlite As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Sqlite = reader
        End Sub

        Public Function Read() As Boolean
            Return Sqlite.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return Sqlite.GetValue(i)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Sqlite.HasRows
            End Get
        End Property

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private Sqlite As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Sqlite = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
