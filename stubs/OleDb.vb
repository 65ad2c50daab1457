' Stand-in for the Jet OLE DB provider, which Mono lacks and no Linux machine runs: only the
' members that Form1 calls, handing the work on to SQLite through Mono.Data.Sqlite. The file
' named by the connection string's Data Source is an SQLite database made from src/gimnasio.sql;
' the "?" parameters bind by position, as OLE DB's do.

Public Class OleDbConnection

    Friend Conexion As Mono.Data.Sqlite.SqliteConnection

    Public Sub New(Cadena As String)
        Dim Fichero As String = Mid(Cadena, InStr(Cadena, "Data Source=") + 12).Replace("\", "/")
        Conexion = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Fichero & ";FailIfMissing=True")
    End Sub

    Public Sub Open()
        Conexion.Open()
    End Sub

    Public Sub Close()
        Conexion.Close()
    End Sub

End Class

Public Class OleDbCommand

    Private Comando As New Mono.Data.Sqlite.SqliteCommand()

    Public Sub New()
    End Sub

    Public Sub New(Texto As String, Conexion As OleDbConnection)
        CommandText = Texto
        Connection = Conexion
    End Sub

    Public WriteOnly Property Connection As OleDbConnection
        Set(Valor As OleDbConnection)
            Comando.Connection = Valor.Conexion
        End Set
    End Property

    Public WriteOnly Property CommandText As String
        Set(Valor As String)
            Comando.CommandText = Valor
        End Set
    End Property

    Public ReadOnly Property Parameters As Mono.Data.Sqlite.SqliteParameterCollection
        Get
            Return Comando.Parameters
        End Get
    End Property

    Public Function ExecuteReader() As OleDbDataReader
        Return New OleDbDataReader(Comando.ExecuteReader())
    End Function

    Public Function ExecuteScalar() As Object
        Return Comando.ExecuteScalar()
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return Comando.ExecuteNonQuery()
    End Function

End Class

Public Class OleDbDataReader

    Private Lector As Mono.Data.Sqlite.SqliteDataReader

    Friend Sub New(Datos As Mono.Data.Sqlite.SqliteDataReader)
        Lector = Datos
    End Sub

    Public Function Read() As Boolean
        Return Lector.Read()
    End Function

    Public Sub Close()
        Lector.Close()
    End Sub

    Default Public ReadOnly Property Item(Columna As String) As Object
        Get
            Return Lector(Columna)
        End Get
    End Property

End Class
