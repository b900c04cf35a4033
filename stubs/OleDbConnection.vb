' Stand-in for the Microsoft Jet OLE DB provider's OleDbConnection, which cannot be had here (and
' Mono's OleDb provider does not work). It opens the SQLite file that the connection string's
' Data Source names, through Mono.Data.Sqlite; the Provider key and any other key are ignored.
Namespace OleDb
Public Class OleDbConnection
    Inherits System.Data.Common.DbConnection

    Private ReadOnly sqlite As New Mono.Data.Sqlite.SqliteConnection()
    Private cadena As String = ""

    Public Sub New()
    End Sub

    Public Sub New(connectionString As String)
        cadena = connectionString
    End Sub

    Public Overrides Property ConnectionString As String
        Get
            Return cadena
        End Get
        Set(value As String)
            cadena = value
        End Set
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Dim partes As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = cadena}
            Dim ruta As Object = ""
            partes.TryGetValue("Data Source", ruta)
            Return ruta
        End Get
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return sqlite.Database
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return sqlite.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return sqlite.State
        End Get
    End Property

    Public Overrides Sub Open()
        sqlite.ConnectionString = "Data Source=" & DataSource
        sqlite.Open()
    End Sub

    Public Overrides Sub Close()
        sqlite.Close()
    End Sub

    Public Overrides Sub ChangeDatabase(databaseName As String)
        sqlite.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As System.Data.Common.DbTransaction
        Return sqlite.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As System.Data.Common.DbCommand
        Return sqlite.CreateCommand()
    End Function
End Class
End Namespace
