' Stand-in for the Jet OLE DB provider (System.Data.OleDb with "Provider=Microsoft.Jet.OLEDB.4.0"),
' which Mono does not implement. It keeps the OleDb class names and only the members that
' databaseModule.vb calls, and hands the same SQL, with its '?' parameters in order, to SQLite
' through Mono.Data.Sqlite. data.mdb and local.mdb are SQLite files.
Imports Mono.Data.Sqlite

Namespace JetOleDb
    Public Enum OleDbType
        VarWChar
        [Date]
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly sqlite As SqliteConnection

        ' Only the Data Source of the Jet connection string is used; its backslashes become
        ' this system's separators, since SQLite opens the path itself.
        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim ruta As String = CStr(builder("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            sqlite = New SqliteConnection("Data Source=" & ruta)
        End Sub

        Public Sub Open()
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Value As Object
        Friend tipo As OleDbType
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal tipo As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.tipo = tipo}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        ' Each '?' takes the next parameter, in the order they were added.
        Friend Function toSqlite() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.sqlite.CreateCommand()
            cmd.CommandText = CommandText
            For Each p As OleDbParameter In Parameters
                Dim sp As New SqliteParameter()
                sp.DbType = If(p.tipo = OleDbType.Date, DbType.DateTime, DbType.String)
                sp.Value = p.Value
                cmd.Parameters.Add(sp)
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(toSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = toSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            If reader.Read() Then Return True
            reader.Close()
            Return False
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return reader(index)
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly command As OleDbCommand

        Public Sub New(ByVal command As OleDbCommand)
            Me.command = command
        End Sub

        Public Function Fill(ByVal ds As DataSet, ByVal tabla As String) As Integer
            Using adp As New SqliteDataAdapter(command.toSqlite())
                Return adp.Fill(ds, tabla)
            End Using
        End Function
    End Class
End Namespace
