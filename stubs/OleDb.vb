' Stand-in for the Jet OLE DB provider, which can't be had here: the OleDb members that this site
' calls, each handing on to Mono.Data.Sqlite, which opens the connection string's Data Source as SQLite.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal ConnectionString As String)
            Sqlite = New SqliteConnection(ConnectionString)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Sqlite As New SqliteCommand

        Public WriteOnly Property Connection() As OleDbConnection
            Set(ByVal Value As OleDbConnection)
                Sqlite.Connection = Value.Sqlite
            End Set
        End Property

        Public WriteOnly Property CommandText() As String
            Set(ByVal Value As String)
                Sqlite.CommandText = Value
            End Set
        End Property

        Public WriteOnly Property CommandType() As CommandType
            Set(ByVal Value As CommandType)
                Sqlite.CommandType = Value
            End Set
        End Property

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return New OleDbParameterCollection(Sqlite.Parameters)
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Sqlite As SqliteParameterCollection

        Friend Sub New(ByVal Parameters As SqliteParameterCollection)
            Sqlite = Parameters
        End Sub

        ' Positional ? parameters, as with OleDb: SQLite binds them in order only when they have no name
        Public Sub AddWithValue(ByVal ParameterName As String, ByVal Value As Object)
            Sqlite.AddWithValue(Nothing, Value)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Function Fill(ByVal DataSet As DataSet) As Integer
            Return New SqliteDataAdapter(SelectCommand.Sqlite).Fill(DataSet)
        End Function
    End Class

End Namespace
