' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb): a small working replacement written
' for UKFields from its callers. The database named by "Data Source" is an SQLite file, opened
' through Mono.Data.Sqlite, and each adapter's SELECT text goes to SQLite as given. It is compiled
' into UKFields itself, where it is picked before System.Data's classes of the same name.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' A connection to the database file named by the "Data Source" part of a Jet connection
    ''' string. The Provider and "Jet OLEDB:..." parts (such as the database password) have no
    ''' meaning for SQLite and are ignored. A missing file fails at Open, as Jet does.
    ''' </summary>
    Public Class OleDbConnection
        Private ReadOnly myConnection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim jet As New DbConnectionStringBuilder()
            jet.ConnectionString = connectionString
            ' The program builds the path with "\", which SQLite's own file open does not take on
            ' Linux, so both separators are turned into this system's one.
            Dim path As String = CStr(jet("Data Source"))
            path = path.Replace("\"c, IO.Path.DirectorySeparatorChar).Replace("/"c, IO.Path.DirectorySeparatorChar)

            Dim sqlite As New SqliteConnectionStringBuilder()
            sqlite.DataSource = path
            sqlite.FailIfMissing = True
            myConnection = New SqliteConnection(sqlite.ToString())
        End Sub

        Friend ReadOnly Property Connection() As SqliteConnection
            Get
                Return myConnection
            End Get
        End Property

        Public Sub Open()
            myConnection.Open()
        End Sub

        ''' <summary>Closing a connection that is closed, or was never opened, does nothing.</summary>
        Public Sub Close()
            myConnection.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Runs its SELECT text on the connection and fills a DataTable with the rows. Column types
    ''' follow the declared SQLite column types (DATETIME gives Date, DOUBLE gives Double, INT gives
    ''' Integer, TEXT gives String). A closed connection is opened for the fill and closed again.
    ''' </summary>
    Public Class OleDbDataAdapter
        Private ReadOnly mySelectText As String
        Private ReadOnly myConnection As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            mySelectText = selectCommandText
            myConnection = selectConnection
        End Sub

        ''' <summary>Adds the rows to the table and returns how many were added.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(mySelectText, myConnection.Connection)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
