' Declares the main window's form-level state as public fields, so other forms and modules can
' reach the current model, drawing defaults, selection handles, helper windows and undo/redo
' history through a frmMain reference, followed by the designer-generated control fields. No field
' is initialized here. Reference fields such as lists, pens and child forms start as Nothing, and
' value fields start at their defaults (False, 0, Color.Empty, an all-zero RectangleF), so each
' must be assigned before it is read. As a Partial class, these members merge with every other
' Partial declaration of frmMain into one type.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Main form declarations"
    Public md As ModelData
    Public strPath As String
    ''' <summary>
    ''' A Public Const is implicitly Shared and fixed at compile time, so it is read as
    ''' frmMain.modelName without an instance and can never be reassigned.
    ''' </summary>
    Public Const modelName As String = "CYTANOR"
    ''' <summary>
    ''' In VB a comma list before one As clause gives every name that type, so all three flags are
    ''' Boolean and all start False.
    ''' </summary>
    Public shutMeDown, isOpening, isCopied As Boolean
    ''' <summary>
    ''' Starts as Nothing, so the list must be created before Add or Count is used, or a
    ''' NullReferenceException is raised.
    ''' </summary>
    Public activeIDList As List(Of Integer)
    Public settingBackground As Boolean
    Public formBounds As RectangleF

#Region "   Current shape expected properties - List values"

    ''' <summary>
    ''' These eleven settings are plain values. The colors start as Color.Empty, and the style,
    ''' width, start and end settings are bare Integers with no enum here, so the code that writes
    ''' and reads them must agree on the numbering.
    ''' </summary>
    Public shapeBorderColor As Color
    Public shapeBorderStyle As Integer
    Public shapeBorderWidth As Integer
    Public shapeFillColor As Color
    Public shapeFillStyle As Integer
    ''' <summary>
    ''' Stays Nothing until an image is assigned, so readers must allow for no texture.
    ''' </summary>
    Public shapeFillTexture As Image
    Public lineColor As Color
    Public lineStyle As Integer
    Public lineWidth As Integer
    Public lineStart As Integer
    Public lineEnd As Integer

#End Region

#Region "  Form level selection management "
    Public m_cursor As Cursor
    Public graphicsForm As frmGraphicsProperties
    Public graphMinSize As Integer
    ''' <summary>
    ''' Nothing until a Pen is created and assigned, so drawing with it before then fails.
    ''' </summary>
    Public m_SelectionPen As Pen

    'selection rectangles and flags
    Public mNWRect, mNERect, mSWRect, mSERect As Rectangle
    ''' <summary>
    ''' The four Rectangles on the line above and these four flags pair up by their NW, NE, SW and
    ''' SE suffixes. Each rectangle starts as (0,0,0,0) and each flag starts False.
    ''' </summary>
    Public mNWSelected, mNESelected, mSWSelected, mSESelected As Boolean

    'for drag-and-drop icon selection
    Public recentIcons As List(Of ChildDragSource)
    ''' <summary>
    ''' This list is separate from recentIcons, and nothing here ties their lengths or order
    ''' together. A List(Of String) also accepts duplicate names.
    ''' </summary>
    Public recentNames As List(Of String)
    Public recentForm As frmRecentIcons

    Public searchForm As frmSearchResults
    Public projectForm As frmProjectInfo

    'for visual display
    Public activeDisplay As visualDisplay

    'for custom boxes/arrows
    Public HubTypes As SortedList(Of String, BoxArrowHubType)
    ''' <summary>
    ''' HubTypes and ModelHubs are SortedLists, so they enumerate in ascending key order, for
    ''' example keys 7, 2 and 5 come back as 2, 5, 7. Add with an existing key throws
    ''' ArgumentException, while assigning through the indexer replaces the entry.
    ''' </summary>
    Public ModelHubs As SortedList(Of Integer, List(Of String))
    Public custBoxArrowIndex As Integer

    'for defaulting GUI items
    Public bacDefColor As Color
    ''' <summary>
    ''' The comma list makes all five names Integer, each starting at 0.
    ''' </summary>
    Public bacDefWidth, bacDefStyle, bacDefThis, bacDefThat As Integer

    'for windowed app
    Private fileName As String
    ''' <summary>
    ''' fileName above is Private and visible only inside frmMain, while fullFileName is public.
    ''' </summary>
    Public fullFileName As String
    ''' <summary>
    ''' Starts False, and stays False until some code sets it.
    ''' </summary>
    Public dataChanged As Boolean
    Public isCrashing As Boolean
    Public documentWindow As frmMaindoc

#Region "  Undo/redo management"

    ''' <summary>
    ''' The three undo lists and three redo lists are each Nothing until created. A List(Of T) keeps
    ''' insertion order, so its last element is the one added most recently.
    ''' </summary>
    Public undoStates As List(Of ModelData)
    Public redoStates As List(Of ModelData)
    Public undoModifiedForms As List(Of Form)
    Public undoModifiedTabs As List(Of Integer)
    Public redoModifiedForms As List(Of Form)
    Public redoModifiedTabs As List(Of Integer)
#End Region

#Region "   Wizard Management"
    ''' <summary>
    ''' Each wizard window reference stays Nothing until a form instance is assigned.
    ''' </summary>
    Public wizardMain As frmWizard0
    Public wizardNovice As frmWizardNovice
    Public wizardChecklist As frmWizardChecklist
#End Region

#End Region

#End Region

#Region "Windows Form Designer generated code"

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets frmMain bind handlers to these controls with Handles clauses, and
    ''' assigning a new object to a field moves those bindings to it. Friend scope makes each
    ''' control reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents GrayscaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BringToFrontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProductInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents openDescriptButton As System.Windows.Forms.Button
    Friend WithEvents drawingToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents theSelectTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents mPencilTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents theLineTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents theEllipseTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents theRectangleTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents addAnchorTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents recentIconButton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchIconsWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents clearCurrentTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addHubTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents updateHubTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addImageTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents openImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GraphicsDefaultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addTextTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents userTextContextStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTextToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addCustomShapeTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProjectInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenWizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents changeUserLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wizardComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents checkModel As System.Windows.Forms.Button
    Friend WithEvents graphicsMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenPropertiesWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BringToFrontToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picIconMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MakeBiggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeSmallerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateClockwiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControlMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddChangeImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SetFromLibraryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuallyChangeScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeAppearanceUserDefinedOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageCustomHubTypesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenChecklistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The dataset, binding source and table adapters are declared WithEvents like the controls, so
    ''' their events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents NewIconDatabaseDataSet As CYTANOR.NewIconDatabaseDataSet
    Friend WithEvents ParentIconsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ParentIconsTableAdapter As CYTANOR.NewIconDatabaseDataSetTableAdapters.ParentIconsTableAdapter
    Friend WithEvents TableAdapterManager As CYTANOR.NewIconDatabaseDataSetTableAdapters.TableAdapterManager
    ''' <summary>
    ''' HelpProvider1 is a component rather than a control, and it is held in a field like the
    ''' controls above.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

#End Region

End Class
