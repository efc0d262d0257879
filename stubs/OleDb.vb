' A stand-in for the OLE DB classes that MainForm2 calls to read table UAEMAIL on the iSeries
' (Provider=IBMDA400). Neither the iSeries nor any OLE DB provider runs here, so these classes hand
' the SQL, unchanged, to SQLite through Mono.Data.Sqlite. The connection string's Data Source (what
' a person types as iSeries IP / URL) names the SQLite file that holds UAEMAIL (EMCODE, EMCNO,
' EMNAME, EMADDR); Default Collection, the library, has no counterpart in one SQLite file and is not
' used. They stand in the global namespace, where Visual Basic finds them before System.Data.OleDb.

Public Class OleDbConnection
    Friend ReadOnly Database As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        Dim parts As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
        ' A file that is not there is refused, as an iSeries that can't be reached is.
        Database = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = CStr(parts("Data Source")), .FailIfMissing = True}.ToString())
    End Sub

    Public Sub Open()
        Database.Open()
    End Sub

    Public Sub Close()
        Database.Close()
    End Sub
End Class

Public Class OleDbCommand
    Public Property Connection As OleDbConnection
    Public Property CommandText As String

    Public Function ExecuteReader() As OleDbDataReader
        Return New OleDbDataReader(New SqliteCommand(CommandText, Connection.Database).ExecuteReader())
    End Function
End Class

Public Class OleDbDataReader
    Private ReadOnly rows As SqliteDataReader

    Friend Sub New(ByVal rows As SqliteDataReader)
        Me.rows = rows
    End Sub

    Public Function Read() As Boolean
        Return rows.Read()
    End Function

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return rows(name)
        End Get
    End Property

    Public Sub Close()
        rows.Close()
    End Sub
End Class
