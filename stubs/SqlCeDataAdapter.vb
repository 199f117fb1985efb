' Stand-in for SQL Server Compact's SqlCeDataAdapter (System.Data.SqlServerCe), handing on to a
' SQLite data adapter (Mono.Data.Sqlite). Only the members the table adapters call are here.
Public Class SqlCeDataAdapter

    ' The SQLite data adapter that does the work.
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteDataAdapter

    Private m_selectCommand As SqlCeCommand
    Private m_insertCommand As SqlCeCommand
    Private m_updateCommand As SqlCeCommand
    Private m_deleteCommand As SqlCeCommand

    Public Sub New()
        Me.Inner = New Mono.Data.Sqlite.SqliteDataAdapter()
    End Sub

    Public ReadOnly Property TableMappings() As Global.System.Data.Common.DataTableMappingCollection
        Get
            Return Me.Inner.TableMappings
        End Get
    End Property

    Public Property SelectCommand() As SqlCeCommand
        Get
            Return m_selectCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            m_selectCommand = value
            Me.Inner.SelectCommand = SqlCeDataAdapter.InnerOf(value)
        End Set
    End Property

    Public Property InsertCommand() As SqlCeCommand
        Get
            Return m_insertCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            m_insertCommand = value
            Me.Inner.InsertCommand = SqlCeDataAdapter.InnerOf(value)
        End Set
    End Property

    Public Property UpdateCommand() As SqlCeCommand
        Get
            Return m_updateCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            m_updateCommand = value
            Me.Inner.UpdateCommand = SqlCeDataAdapter.InnerOf(value)
        End Set
    End Property

    Public Property DeleteCommand() As SqlCeCommand
        Get
            Return m_deleteCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            m_deleteCommand = value
            Me.Inner.DeleteCommand = SqlCeDataAdapter.InnerOf(value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike SQL Server Compact's adapter, Fill and Update here run the SQLite adapter against a
    ''' SQLite file, so the SQL text in each command must be valid SQLite.
    ''' </summary>
    Public Function Fill(ByVal dataTable As DataTable) As Integer
        Return Me.Inner.Fill(dataTable)
    End Function

    Public Function Update(ByVal dataTable As DataTable) As Integer
        Return Me.Inner.Update(dataTable)
    End Function

    Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Return Me.Inner.Update(dataSet, srcTable)
    End Function

    Public Function Update(ByVal dataRows() As DataRow) As Integer
        Return Me.Inner.Update(dataRows)
    End Function

    Private Shared Function InnerOf(ByVal command As SqlCeCommand) As Mono.Data.Sqlite.SqliteCommand
        If command Is Nothing Then
            Return Nothing
        End If
        Return command.Inner
    End Function

End Class
