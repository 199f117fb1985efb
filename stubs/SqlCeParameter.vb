' Stand-in for SQL Server Compact's SqlCeParameter (System.Data.SqlServerCe), handing on to a
' SQLite parameter (Mono.Data.Sqlite). Only the members the table adapters call are here.
Public Class SqlCeParameter

    ' The SQLite parameter that does the work.
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteParameter

    Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
        Me.Inner = New Mono.Data.Sqlite.SqliteParameter(parameterName, SqlCeParameter.ToDbType(dbType), size, direction, isNullable, precision, scale, sourceColumn, sourceVersion, value)
    End Sub

    Public Property Value() As Object
        Get
            Return Me.Inner.Value
        End Get
        Set(ByVal value As Object)
            Me.Inner.Value = value
        End Set
    End Property

    ' The column types the adapters use: Int, NVarChar, NText and Image.
    Private Shared Function ToDbType(ByVal dbType As SqlDbType) As DbType
        Select Case dbType
            Case SqlDbType.Int
                Return Global.System.Data.DbType.Int32
            Case SqlDbType.NVarChar, SqlDbType.NText
                Return Global.System.Data.DbType.String
            Case SqlDbType.Image
                Return Global.System.Data.DbType.Binary
            Case Else
                Return Global.System.Data.DbType.Object
        End Select
    End Function

End Class
