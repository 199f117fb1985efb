Option Strict Off
Option Explicit On

Namespace NewIconDatabaseDataSetTableAdapters

    '''<summary>
    '''Holds the data set's table adapters and the order in which updates would be sent.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class TableAdapterManager
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' A new manager starts with InsertUpdateDelete, the enum's 0 value, until UpdateOrder is
        ''' set.
        ''' </summary>
        Private _updateOrder As UpdateOrderOption

        ''' <summary>
        ''' The adapter fields start as Nothing. Their properties store whatever reference they are
        ''' given, without any check.
        ''' </summary>
        Private _allIconsTableAdapter As AllIconsTableAdapter

        Private _fillsTableAdapter As FillsTableAdapter

        Private _parentIconsTableAdapter As ParentIconsTableAdapter

        ' The database has no sysdiagrams or Tabs adapter; the designer sets these to Nothing.
        Private _sysdiagramsTableAdapter As Object

        ''' <summary>
        ''' These two fields are typed Object, so their properties accept a value of any type.
        ''' </summary>
        Private _tabsTableAdapter As Object

        ''' <summary>
        ''' This flag is False until it is set.
        ''' </summary>
        Private _backupDataSetBeforeUpdate As Boolean

        ''' <summary>
        ''' The value is only stored; it picks one of the two orders defined in UpdateOrderOption.
        ''' </summary>
        Public Property UpdateOrder() As UpdateOrderOption
            Get
                Return Me._updateOrder
            End Get
            Set(ByVal value As UpdateOrderOption)
                Me._updateOrder = value
            End Set
        End Property

        Public Property AllIconsTableAdapter() As AllIconsTableAdapter
            Get
                Return Me._allIconsTableAdapter
            End Get
            Set(ByVal value As AllIconsTableAdapter)
                Me._allIconsTableAdapter = value
            End Set
        End Property

        Public Property FillsTableAdapter() As FillsTableAdapter
            Get
                Return Me._fillsTableAdapter
            End Get
            Set(ByVal value As FillsTableAdapter)
                Me._fillsTableAdapter = value
            End Set
        End Property

        Public Property ParentIconsTableAdapter() As ParentIconsTableAdapter
            Get
                Return Me._parentIconsTableAdapter
            End Get
            Set(ByVal value As ParentIconsTableAdapter)
                Me._parentIconsTableAdapter = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored object unchanged, with no cast.
        ''' </summary>
        Public Property sysdiagramsTableAdapter() As Object
            Get
                Return Me._sysdiagramsTableAdapter
            End Get
            Set(ByVal value As Object)
                Me._sysdiagramsTableAdapter = value
            End Set
        End Property

        Public Property TabsTableAdapter() As Object
            Get
                Return Me._tabsTableAdapter
            End Get
            Set(ByVal value As Object)
                Me._tabsTableAdapter = value
            End Set
        End Property

        Public Property BackupDataSetBeforeUpdate() As Boolean
            Get
                Return Me._backupDataSetBeforeUpdate
            End Get
            Set(ByVal value As Boolean)
                Me._backupDataSetBeforeUpdate = value
            End Set
        End Property

        '''<summary>
        '''Update Order Option
        '''</summary>
        Public Enum UpdateOrderOption

            ''' <summary>
            ''' Inserts are sent first, then updates, then deletes. This is the default.
            ''' </summary>
            InsertUpdateDelete = 0

            ''' <summary>
            ''' Updates are sent before inserts, and deletes still come last.
            ''' </summary>
            UpdateInsertDelete = 1
        End Enum
    End Class
End Namespace
