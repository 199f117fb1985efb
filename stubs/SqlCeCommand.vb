' Stand-in for SQL Server Compact's SqlCeCommand (System.Data.SqlServerCe), handing on to a SQLite
' command (Mono.Data.Sqlite). SQLite takes the adapters' SQL as written: [bracketed] names and
' @p1 parameters. Only the members the table adapters call are here.
Public Class SqlCeCommand

    ' The SQLite command that does the work.
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteCommand

    Private m_connection As SqlCeConnection
    Private m_transaction As SqlCeTransaction
    Private m_parameters As SqlCeParameterCollection

    Public Sub New()
        Me.Inner = New Mono.Data.Sqlite.SqliteCommand()
        m_parameters = New SqlCeParameterCollection(Me.Inner.Parameters)
    End Sub

    Public Property Connection() As SqlCeConnection
        Get
            Return m_connection
        End Get
        Set(ByVal value As SqlCeConnection)
            m_connection = value
            If value Is Nothing Then
                Me.Inner.Connection = Nothing
            Else
                Me.Inner.Connection = value.Inner
            End If
        End Set
    End Property

    Public Property Transaction() As SqlCeTransaction
        Get
            Return m_transaction
        End Get
        Set(ByVal value As SqlCeTransaction)
            m_transaction = value
            If value Is Nothing Then
                Me.Inner.Transaction = Nothing
            Else
                Me.Inner.Transaction = value.Inner
            End If
        End Set
    End Property

    Public Property CommandText() As String
        Get
            Return Me.Inner.CommandText
        End Get
        Set(ByVal value As String)
            Me.Inner.CommandText = value
        End Set
    End Property

    Public Property CommandType() As CommandType
        Get
            Return Me.Inner.CommandType
        End Get
        Set(ByVal value As CommandType)
            Me.Inner.CommandType = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return m_parameters
        End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
        Return Me.Inner.ExecuteNonQuery()
    End Function

End Class
