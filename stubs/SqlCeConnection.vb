' Stand-in for SQL Server Compact's SqlCeConnection (System.Data.SqlServerCe), handing on to a
' SQLite connection (Mono.Data.Sqlite). Only the members the table adapters call are here.
Public Class SqlCeConnection

    ' The SQLite connection that does the work.
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteConnection

    ' The connection string as the program gave it.
    Private m_connectionString As String = ""

    Public Sub New()
        Me.Inner = New Mono.Data.Sqlite.SqliteConnection()
    End Sub

    ' Takes a SQL Server Compact connection string such as
    ' "Data Source=|DataDirectory|\NewIconDatabase.sdf" and gives SQLite the same file:
    ' |DataDirectory| becomes the program's folder and backslashes become '/'.
    Public Property ConnectionString() As String
        Get
            Return m_connectionString
        End Get
        Set(ByVal value As String)
            m_connectionString = value
            Dim given As New Global.System.Data.Common.DbConnectionStringBuilder()
            given.ConnectionString = value
            Dim dataSource As String = ""
            If given.ContainsKey("Data Source") Then
                dataSource = CStr(given("Data Source"))
            End If
            Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
            dataSource = dataSource.Replace("|DataDirectory|", baseDir).Replace("\"c, "/"c)
            Dim sqlite As New Global.System.Data.Common.DbConnectionStringBuilder()
            sqlite("Data Source") = dataSource
            Me.Inner.ConnectionString = sqlite.ConnectionString
        End Set
    End Property

    Public ReadOnly Property State() As ConnectionState
        Get
            Return Me.Inner.State
        End Get
    End Property

    Public Sub Open()
        Me.Inner.Open()
    End Sub

    Public Sub Close()
        Me.Inner.Close()
    End Sub

End Class
