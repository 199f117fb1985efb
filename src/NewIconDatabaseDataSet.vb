Option Strict Off
Option Explicit On

'''<summary>
'''Typed data set over the icon database: tables AllIcons, Fills and ParentIcons, in that order
'''(callers read Tables(0), Tables(1) and Tables(2)), and Relations(0) from
'''ParentIcons.ParentIconID to AllIcons.ParentIconID.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class NewIconDatabaseDataSet
    Inherits Global.System.Data.DataSet

    Private tableAllIcons As AllIconsDataTable

    Private tableFills As FillsDataTable

    Private tableParentIcons As ParentIconsDataTable

    ''' <summary>
    ''' The three table fields stay Nothing until InitClass runs, so the read-only properties below
    ''' have something to return only after this constructor has finished.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' This returns the same table object that InitClass added to Tables, so AllIcons and Tables(0)
    ''' refer to one instance.
    ''' </summary>
    Public ReadOnly Property AllIcons() As AllIconsDataTable
        Get
            Return Me.tableAllIcons
        End Get
    End Property

    Public ReadOnly Property Fills() As FillsDataTable
        Get
            Return Me.tableFills
        End Get
    End Property

    Public ReadOnly Property ParentIcons() As ParentIconsDataTable
        Get
            Return Me.tableParentIcons
        End Get
    End Property

    ''' <summary>
    ''' The tables are added in the order that gives them the indexes 0, 1 and 2 that callers rely
    ''' on. The relation is built last because it looks up columns by name in tables that must
    ''' already exist.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "NewIconDatabaseDataSet"
        Me.tableAllIcons = New AllIconsDataTable()
        MyBase.Tables.Add(Me.tableAllIcons)
        Me.tableFills = New FillsDataTable()
        MyBase.Tables.Add(Me.tableFills)
        Me.tableParentIcons = New ParentIconsDataTable()
        MyBase.Tables.Add(Me.tableParentIcons)
        ' No foreign key constraint, so AllIcons can be filled before ParentIcons.
        Dim relation As Global.System.Data.DataRelation = New Global.System.Data.DataRelation("FK_AllIcons_ParentIcons", _
            New Global.System.Data.DataColumn() {Me.tableParentIcons.Columns("ParentIconID")}, _
            New Global.System.Data.DataColumn() {Me.tableAllIcons.Columns("ParentIconID")}, False)
        ' Both ParentIconID columns are declared as Integer, and a DataRelation requires its
        ' parent and child columns to have the same type.
        MyBase.Relations.Add(relation)
    End Sub

    '''<summary>
    '''The icons; ParentIconID names the category in ParentIcons.
    '''</summary>
    <Global.System.Serializable()> _
    Partial Public Class AllIconsDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "AllIcons"
            ' Making IconID the primary key also makes the column unique and disallows nulls, so
            ' adding a second row with the same IconID throws.
            Dim idColumn As Global.System.Data.DataColumn = Me.Columns.Add("IconID", GetType(Integer))
            Me.Columns.Add("IconName", GetType(String))
            Me.Columns.Add("FileLocation", GetType(String))
            ' Image holds raw bytes; turning them into a picture is left to whoever reads the row.
            Me.Columns.Add("Image", GetType(Byte()))
            ' This column is not unique, so many icons can share one category.
            Me.Columns.Add("ParentIconID", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {idColumn}
        End Sub
    End Class

    '''<summary>
    '''The texture fills offered by the graphics properties.
    '''</summary>
    <Global.System.Serializable()> _
    Partial Public Class FillsDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "Fills"
            ' FillID is the key here, so each fill name and image is found by one unique ID.
            Dim idColumn As Global.System.Data.DataColumn = Me.Columns.Add("FillID", GetType(Integer))
            Me.Columns.Add("FillName", GetType(String))
            Me.Columns.Add("FillImage", GetType(Byte()))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {idColumn}
        End Sub
    End Class

    '''<summary>
    '''The icon categories; TabID names the palette tab (1 Ecosystem, 2 Animal, 3 Plant,
    '''4 Anthropogenic, 5 Process, 6 Other).
    '''</summary>
    <Global.System.Serializable()> _
    Partial Public Class ParentIconsDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New()
            Me.TableName = "ParentIcons"
            ' ParentIconID is this table's primary key, which makes it the unique parent side of
            ' the relation to AllIcons.
            Dim idColumn As Global.System.Data.DataColumn = Me.Columns.Add("ParentIconID", GetType(Integer))
            Me.Columns.Add("ParentName", GetType(String))
            Me.Columns.Add("ParentFileLocation", GetType(String))
            Me.Columns.Add("ParentImage", GetType(Byte()))
            ' TabID is a plain Integer, and no range check is made on it.
            Me.Columns.Add("TabID", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {idColumn}
        End Sub
    End Class

End Class
