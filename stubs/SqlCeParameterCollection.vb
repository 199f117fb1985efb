' Stand-in for SQL Server Compact's SqlCeParameterCollection (System.Data.SqlServerCe), handing
' each parameter on to the SQLite command (Mono.Data.Sqlite). Only the members the table adapters
' call are here: Add, and Item to set a value.
Public Class SqlCeParameterCollection

    ' The SQLite command's own parameters, which SQLite binds.
    Private ReadOnly m_inner As Mono.Data.Sqlite.SqliteParameterCollection

    Private ReadOnly m_parameters As New Global.System.Collections.Generic.List(Of SqlCeParameter)

    Friend Sub New(ByVal inner As Mono.Data.Sqlite.SqliteParameterCollection)
        m_inner = inner
    End Sub

    Public Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
        m_parameters.Add(value)
        m_inner.Add(value.Inner)
        Return value
    End Function

    Default Public ReadOnly Property Item(ByVal index As Integer) As SqlCeParameter
        Get
            Return m_parameters(index)
        End Get
    End Property

End Class
