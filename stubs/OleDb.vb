' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which Mono and Linux lack: it runs
' the SQL as given on the connection string's Data Source file through SQLite (Mono.Data.Sqlite).
' Only the members that ircNewConnection calls are here.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteConnection

        ' Takes the Data Source out of the Jet connection string. SQLite opens the file itself, so
        ' the Windows separator becomes the platform's.
        Public Sub New(ByVal ConnectionString As String)
            Dim Jet As New Common.DbConnectionStringBuilder()
            Jet.ConnectionString = ConnectionString
            Dim Settings As New Mono.Data.Sqlite.SqliteConnectionStringBuilder()
            Settings.DataSource = CStr(Jet("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Settings.FailIfMissing = True
            Sqlite = New Mono.Data.Sqlite.SqliteConnection(Settings.ConnectionString)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Connection As OleDbConnection
        Private ReadOnly CommandText As String

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Public Function ExecuteReader(ByVal Behavior As CommandBehavior) As OleDbDataReader
            Dim Command As New Mono.Data.Sqlite.SqliteCommand(CommandText, Connection.Sqlite)
            Return New OleDbDataReader(Command.ExecuteReader(Behavior))
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal Reader As Mono.Data.Sqlite.SqliteDataReader)
            Me.Reader = Reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetValue(ByVal Ordinal As Integer) As Object
            Return Reader.GetValue(Ordinal)
        End Function
    End Class

End Namespace
