Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.openBackDialog = New System.Windows.Forms.OpenFileDialog()
    Me.openModelDialog = New System.Windows.Forms.OpenFileDialog()
    Me.saveModelDialog = New System.Windows.Forms.SaveFileDialog()
    Me.iconToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.backgroundMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.backgroundImageMenu = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetBgroundImage = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetFromLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ClearBackgroundImage = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.clockwiseBackImage = New System.Windows.Forms.ToolStripMenuItem()
    Me.counterClockBackImage = New System.Windows.Forms.ToolStripMenuItem()
    Me.FlipImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.VerticallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.HorizontallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
    Me.backgroundColorMenu = New System.Windows.Forms.ToolStripMenuItem()
    Me.SetBackgroundColor = New System.Windows.Forms.ToolStripMenuItem()
    Me.ClearBackgroundColor = New System.Windows.Forms.ToolStripMenuItem()
    Me.helpToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.drawingToolStrip = New System.Windows.Forms.ToolStrip()
    Me.theSelectTool = New System.Windows.Forms.ToolStripButton()
    Me.mPencilTool = New System.Windows.Forms.ToolStripButton()
    Me.theLineTool = New System.Windows.Forms.ToolStripButton()
    Me.theEllipseTool = New System.Windows.Forms.ToolStripButton()
    Me.theRectangleTool = New System.Windows.Forms.ToolStripButton()
    Me.addCustomShapeTool = New System.Windows.Forms.ToolStripButton()
    Me.addTextTool = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
    Me.addImageTool = New System.Windows.Forms.ToolStripButton()
    Me.addHubTool = New System.Windows.Forms.ToolStripButton()
    Me.addConnectTool = New System.Windows.Forms.ToolStripButton()
    Me.addAnchorTool = New System.Windows.Forms.ToolStripButton()
    Me.visualWindow = New System.Windows.Forms.TabControl()
    Me.TabControlMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeleteToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
    Me.tabPage = New System.Windows.Forms.TabPage()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.openDescriptButton = New System.Windows.Forms.Button()
    Me.iconTabControl = New System.Windows.Forms.TabControl()
    Me.ecosystemTabPage = New System.Windows.Forms.TabPage()
    Me.EcosystemFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.animalTabPage = New System.Windows.Forms.TabPage()
    Me.AnimalFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.plantTabPage = New System.Windows.Forms.TabPage()
    Me.PlantFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.anthropogenicTabPage = New System.Windows.Forms.TabPage()
    Me.AnthropogenicFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.processTab = New System.Windows.Forms.TabPage()
    Me.ProcessFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.otherTabPage = New System.Windows.Forms.TabPage()
    Me.OtherFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
    Me.searchIconLabel = New System.Windows.Forms.Label()
    Me.searchTextBox = New System.Windows.Forms.TextBox()
    Me.saveImageDialog = New System.Windows.Forms.SaveFileDialog()
    Me.boxArrowMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.updateHubTool = New System.Windows.Forms.ToolStripMenuItem()
    Me.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
    Me.EditTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AddChangeImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ShowImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
    Me.MakeBiggerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.MakeSmallerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateClockwiseToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateCounterclockwiseToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
    Me.BringToFrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SendToBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
    Me.boxArrowCut = New System.Windows.Forms.ToolStripMenuItem()
    Me.BoxArrowCopy = New System.Windows.Forms.ToolStripMenuItem()
    Me.BoxArrowDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.changeFontDialog = New System.Windows.Forms.FontDialog()
    Me.openImageDialog = New System.Windows.Forms.OpenFileDialog()
    Me.userTextContextStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.EditTextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ChangeFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
    Me.IncreaseFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DecreaseFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateClockwiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateCounterclockwiseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
    Me.BringToFrontToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SendToBackToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
    Me.CutToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
    Me.CopyToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeleteToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
    Me.graphicsMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.OpenPropertiesWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
    Me.graphMakeBigger = New System.Windows.Forms.ToolStripMenuItem()
    Me.graphMakeSmaller = New System.Windows.Forms.ToolStripMenuItem()
    Me.graphRotateClockwise = New System.Windows.Forms.ToolStripMenuItem()
    Me.graphRotateCounterClockwise = New System.Windows.Forms.ToolStripMenuItem()
    Me.FlipHorizontallyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.FlipVerticallyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
    Me.BringToFrontToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SendToBackToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
    Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.picIconMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.MakeBiggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.MakeSmallerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ManuallyChangeScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateClockwiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RotateCounterclockwiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FlipHorizontallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.FlipVerticallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
    Me.BringToFrontToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SendToBackToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
    Me.CutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.CopyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeleteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.checkModel = New System.Windows.Forms.Button()
    Me.iconInsertLabel = New System.Windows.Forms.Label()
    Me.frmMainMenu = New System.Windows.Forms.MenuStrip()
    Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProjectInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
    Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
    Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
    Me.clearCurrentTab = New System.Windows.Forms.ToolStripMenuItem()
    Me.ExportDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.BoxArrowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ColorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.GrayscaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.SearchIconsWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.recentIconButton = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
    Me.GraphicsDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ManageCustomHubTypesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.AddTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.RemoveTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProductInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ProductHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
    Me.ShowHintsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.changeUserLevel = New System.Windows.Forms.ToolStripMenuItem()
    Me.wizardComboBox = New System.Windows.Forms.ToolStripComboBox()
    Me.OpenWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.OpenChecklistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.connectMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.OpenPropertiesWindowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
    Me.BringToFrontToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SendToBackToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
    Me.DeleteToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
    Me.NewIconDatabaseDataSet = New CYTANOR.NewIconDatabaseDataSet()
    Me.ParentIconsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.ParentIconsTableAdapter = New CYTANOR.NewIconDatabaseDataSetTableAdapters.ParentIconsTableAdapter()
    Me.TableAdapterManager = New CYTANOR.NewIconDatabaseDataSetTableAdapters.TableAdapterManager()
    Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.backgroundMenuStrip.SuspendLayout()
    Me.drawingToolStrip.SuspendLayout()
    Me.visualWindow.SuspendLayout()
    Me.TabControlMenuStrip.SuspendLayout()
    Me.iconTabControl.SuspendLayout()
    Me.ecosystemTabPage.SuspendLayout()
    Me.animalTabPage.SuspendLayout()
    Me.plantTabPage.SuspendLayout()
    Me.anthropogenicTabPage.SuspendLayout()
    Me.processTab.SuspendLayout()
    Me.otherTabPage.SuspendLayout()
    Me.boxArrowMenuStrip.SuspendLayout()
    Me.userTextContextStrip.SuspendLayout()
    Me.graphicsMenuStrip.SuspendLayout()
    Me.picIconMenuStrip.SuspendLayout()
    Me.ToolStripContainer1.ContentPanel.SuspendLayout()
    Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
    Me.ToolStripContainer1.SuspendLayout()
    Me.Panel4.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.Panel5.SuspendLayout()
    Me.Panel3.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.frmMainMenu.SuspendLayout()
    Me.connectMenuStrip.SuspendLayout()
    CType(Me.NewIconDatabaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ParentIconsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
    Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(874, 666)
    Me.PictureBox1.TabIndex = 0
    Me.PictureBox1.TabStop = False
    '
    'openBackDialog
    '
    Me.openBackDialog.FileName = """"""
    '
    'openModelDialog
    '
    Me.openModelDialog.FileName = "yourModel"
    '
    'iconToolTip
    '
    Me.iconToolTip.AutoPopDelay = 60000
    Me.iconToolTip.InitialDelay = 500
    Me.iconToolTip.ReshowDelay = 0
    Me.iconToolTip.ShowAlways = True
    '
    'backgroundMenuStrip
    '
    Me.backgroundMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.backgroundImageMenu, Me.RotateImageToolStripMenuItem, Me.FlipImageToolStripMenuItem, Me.ToolStripSeparator18, Me.backgroundColorMenu})
    Me.backgroundMenuStrip.Name = "backgroundMenuStrip"
    Me.backgroundMenuStrip.Size = New System.Drawing.Size(211, 98)
    '
    'backgroundImageMenu
    '
    Me.backgroundImageMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetBgroundImage, Me.SetFromLibraryToolStripMenuItem, Me.ClearBackgroundImage})
    Me.backgroundImageMenu.Name = "backgroundImageMenu"
    Me.backgroundImageMenu.Size = New System.Drawing.Size(210, 22)
    Me.backgroundImageMenu.Text = "Background Image"
    '
    'SetBgroundImage
    '
    Me.SetBgroundImage.Name = "SetBgroundImage"
    Me.SetBgroundImage.Size = New System.Drawing.Size(172, 22)
    Me.SetBgroundImage.Text = "Set (From File)"
    '
    'SetFromLibraryToolStripMenuItem
    '
    Me.SetFromLibraryToolStripMenuItem.Name = "SetFromLibraryToolStripMenuItem"
    Me.SetFromLibraryToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
    Me.SetFromLibraryToolStripMenuItem.Text = "Set (From Library)"
    '
    'ClearBackgroundImage
    '
    Me.ClearBackgroundImage.Name = "ClearBackgroundImage"
    Me.ClearBackgroundImage.Size = New System.Drawing.Size(172, 22)
    Me.ClearBackgroundImage.Text = "Clear"
    '
    'RotateImageToolStripMenuItem
    '
    Me.RotateImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.clockwiseBackImage, Me.counterClockBackImage})
    Me.RotateImageToolStripMenuItem.Name = "RotateImageToolStripMenuItem"
    Me.RotateImageToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
    Me.RotateImageToolStripMenuItem.Text = "Rotate Background Image"
    '
    'clockwiseBackImage
    '
    Me.clockwiseBackImage.Name = "clockwiseBackImage"
    Me.clockwiseBackImage.Size = New System.Drawing.Size(168, 22)
    Me.clockwiseBackImage.Text = "Clockwise"
    '
    'counterClockBackImage
    '
    Me.counterClockBackImage.Name = "counterClockBackImage"
    Me.counterClockBackImage.Size = New System.Drawing.Size(168, 22)
    Me.counterClockBackImage.Text = "Counterclockwise"
    '
    'FlipImageToolStripMenuItem
    '
    Me.FlipImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerticallyToolStripMenuItem, Me.HorizontallyToolStripMenuItem})
    Me.FlipImageToolStripMenuItem.Name = "FlipImageToolStripMenuItem"
    Me.FlipImageToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
    Me.FlipImageToolStripMenuItem.Text = "Flip Background Image"
    '
    'VerticallyToolStripMenuItem
    '
    Me.VerticallyToolStripMenuItem.Name = "VerticallyToolStripMenuItem"
    Me.VerticallyToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.VerticallyToolStripMenuItem.Text = "Vertically"
    '
    'HorizontallyToolStripMenuItem
    '
    Me.HorizontallyToolStripMenuItem.Name = "HorizontallyToolStripMenuItem"
    Me.HorizontallyToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
    Me.HorizontallyToolStripMenuItem.Text = "Horizontally"
    '
    'ToolStripSeparator18
    '
    Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
    Me.ToolStripSeparator18.Size = New System.Drawing.Size(207, 6)
    '
    'backgroundColorMenu
    '
    Me.backgroundColorMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetBackgroundColor, Me.ClearBackgroundColor})
    Me.backgroundColorMenu.Name = "backgroundColorMenu"
    Me.backgroundColorMenu.Size = New System.Drawing.Size(210, 22)
    Me.backgroundColorMenu.Text = "Background Color"
    '
    'SetBackgroundColor
    '
    Me.SetBackgroundColor.Name = "SetBackgroundColor"
    Me.SetBackgroundColor.Size = New System.Drawing.Size(110, 22)
    Me.SetBackgroundColor.Text = "Set"
    '
    'ClearBackgroundColor
    '
    Me.ClearBackgroundColor.Name = "ClearBackgroundColor"
    Me.ClearBackgroundColor.Size = New System.Drawing.Size(110, 22)
    Me.ClearBackgroundColor.Text = "Clear"
    '
    'helpToolTip
    '
    Me.helpToolTip.Active = False
    Me.helpToolTip.AutoPopDelay = 60000
    Me.helpToolTip.InitialDelay = 500
    Me.helpToolTip.IsBalloon = True
    Me.helpToolTip.ReshowDelay = 100
    Me.helpToolTip.ShowAlways = True
    '
    'drawingToolStrip
    '
    Me.drawingToolStrip.Dock = System.Windows.Forms.DockStyle.None
    Me.drawingToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.theSelectTool, Me.mPencilTool, Me.theLineTool, Me.theEllipseTool, Me.theRectangleTool, Me.addCustomShapeTool, Me.addTextTool, Me.ToolStripSeparator8, Me.addImageTool, Me.addHubTool, Me.addConnectTool, Me.addAnchorTool})
    Me.drawingToolStrip.Location = New System.Drawing.Point(2, 4)
    Me.drawingToolStrip.Name = "drawingToolStrip"
    Me.drawingToolStrip.Size = New System.Drawing.Size(202, 25)
    Me.drawingToolStrip.TabIndex = 8
    Me.drawingToolStrip.Text = "ToolStrip1"
    Me.helpToolTip.SetToolTip(Me.drawingToolStrip, "These buttons activate various tools for adding or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selecting graphics, text objects, or i" & _
            "cons.")
    '
    'theSelectTool
    '
    Me.theSelectTool.CheckOnClick = True
    Me.theSelectTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.theSelectTool.Image = My.Resources.Resources.arrow
    Me.theSelectTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.theSelectTool.Name = "theSelectTool"
    Me.theSelectTool.Size = New System.Drawing.Size(23, 22)
    Me.theSelectTool.Text = "ToolStripButton2"
    Me.theSelectTool.ToolTipText = "Select Graphics Tool"
    '
    'mPencilTool
    '
    Me.mPencilTool.CheckOnClick = True
    Me.mPencilTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.mPencilTool.Image = CType(resources.GetObject("mPencilTool.Image"), System.Drawing.Image)
    Me.mPencilTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.mPencilTool.Name = "mPencilTool"
    Me.mPencilTool.Size = New System.Drawing.Size(23, 22)
    Me.mPencilTool.Text = "ToolStripButton1"
    Me.mPencilTool.ToolTipText = "Pencil"
    '
    'theLineTool
    '
    Me.theLineTool.CheckOnClick = True
    Me.theLineTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.theLineTool.Image = My.Resources.Resources.line1
    Me.theLineTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.theLineTool.Name = "theLineTool"
    Me.theLineTool.Size = New System.Drawing.Size(23, 22)
    Me.theLineTool.Text = "ToolStripButton2"
    Me.theLineTool.ToolTipText = "Add Line Tool"
    '
    'theEllipseTool
    '
    Me.theEllipseTool.CheckOnClick = True
    Me.theEllipseTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.theEllipseTool.Image = My.Resources.Resources.ellipse
    Me.theEllipseTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.theEllipseTool.Name = "theEllipseTool"
    Me.theEllipseTool.Size = New System.Drawing.Size(23, 22)
    Me.theEllipseTool.Text = "ToolStripButton3"
    Me.theEllipseTool.ToolTipText = "Add Ellipse Tool"
    '
    'theRectangleTool
    '
    Me.theRectangleTool.CheckOnClick = True
    Me.theRectangleTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.theRectangleTool.Image = My.Resources.Resources.rectangle
    Me.theRectangleTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.theRectangleTool.Name = "theRectangleTool"
    Me.theRectangleTool.Size = New System.Drawing.Size(23, 22)
    Me.theRectangleTool.Text = "ToolStripButton4"
    Me.theRectangleTool.ToolTipText = "Add Rectangle Tool"
    '
    'addCustomShapeTool
    '
    Me.addCustomShapeTool.CheckOnClick = True
    Me.addCustomShapeTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addCustomShapeTool.Image = My.Resources.Resources.customShape
    Me.addCustomShapeTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addCustomShapeTool.Name = "addCustomShapeTool"
    Me.addCustomShapeTool.Size = New System.Drawing.Size(23, 22)
    Me.addCustomShapeTool.Text = "ToolStripButton1"
    Me.addCustomShapeTool.ToolTipText = "Add Custom Shape Tool"
    '
    'addTextTool
    '
    Me.addTextTool.CheckOnClick = True
    Me.addTextTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addTextTool.Image = My.Resources.Resources.font1
    Me.addTextTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addTextTool.Name = "addTextTool"
    Me.addTextTool.Size = New System.Drawing.Size(23, 22)
    Me.addTextTool.Text = "ToolStripButton1"
    Me.addTextTool.ToolTipText = "Add Text Tool"
    '
    'ToolStripSeparator8
    '
    Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
    Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
    '
    'addImageTool
    '
    Me.addImageTool.CheckOnClick = True
    Me.addImageTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addImageTool.Image = My.Resources.Resources.addImage
    Me.addImageTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addImageTool.Name = "addImageTool"
    Me.addImageTool.Size = New System.Drawing.Size(23, 22)
    Me.addImageTool.Text = "ToolStripButton2"
    Me.addImageTool.ToolTipText = "Add Image Tool"
    '
    'addHubTool
    '
    Me.addHubTool.CheckOnClick = True
    Me.addHubTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addHubTool.Image = My.Resources.Resources.addHub
    Me.addHubTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addHubTool.Name = "addHubTool"
    Me.addHubTool.Size = New System.Drawing.Size(23, 22)
    Me.addHubTool.Text = "ToolStripButton2"
    Me.addHubTool.ToolTipText = "Add Hub Tool"
    Me.addHubTool.Visible = False
    '
    'addConnectTool
    '
    Me.addConnectTool.CheckOnClick = True
    Me.addConnectTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addConnectTool.Image = My.Resources.Resources.addConnect
    Me.addConnectTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addConnectTool.Name = "addConnectTool"
    Me.addConnectTool.Size = New System.Drawing.Size(23, 22)
    Me.addConnectTool.Text = "ToolStripButton1"
    Me.addConnectTool.ToolTipText = "Add Connections Tool"
    Me.addConnectTool.Visible = False
    '
    'addAnchorTool
    '
    Me.addAnchorTool.CheckOnClick = True
    Me.addAnchorTool.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.addAnchorTool.Image = My.Resources.Resources.selectAnchor
    Me.addAnchorTool.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.addAnchorTool.Name = "addAnchorTool"
    Me.addAnchorTool.Size = New System.Drawing.Size(23, 22)
    Me.addAnchorTool.Text = "ToolStripButton2"
    Me.addAnchorTool.ToolTipText = "Add Anchor Tool"
    Me.addAnchorTool.Visible = False
    '
    'visualWindow
    '
    Me.visualWindow.AllowDrop = True
    Me.visualWindow.ContextMenuStrip = Me.TabControlMenuStrip
    Me.visualWindow.Controls.Add(Me.tabPage)
    Me.visualWindow.Controls.Add(Me.TabPage1)
    Me.visualWindow.Dock = System.Windows.Forms.DockStyle.Fill
    Me.visualWindow.Location = New System.Drawing.Point(0, 0)
    Me.visualWindow.Name = "visualWindow"
    Me.visualWindow.SelectedIndex = 0
    Me.visualWindow.Size = New System.Drawing.Size(641, 612)
    Me.visualWindow.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.visualWindow, "Visual respresentation of the conceptual model.  Click on the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "different tabs to toggle between the " & _
            "different displays.")
    '
    'TabControlMenuStrip
    '
    Me.TabControlMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem, Me.DeleteToolStripMenuItem5})
    Me.TabControlMenuStrip.Name = "TabControlMenuStrip"
    Me.TabControlMenuStrip.Size = New System.Drawing.Size(125, 48)
    '
    'RenameToolStripMenuItem
    '
    Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
    Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
    Me.RenameToolStripMenuItem.Text = "Rename"
    '
    'DeleteToolStripMenuItem5
    '
    Me.DeleteToolStripMenuItem5.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem5.Name = "DeleteToolStripMenuItem5"
    Me.DeleteToolStripMenuItem5.Size = New System.Drawing.Size(124, 22)
    Me.DeleteToolStripMenuItem5.Text = "Delete"
    '
    'tabPage
    '
    Me.tabPage.AutoScroll = True
    Me.tabPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
    Me.tabPage.Location = New System.Drawing.Point(4, 22)
    Me.tabPage.Name = "tabPage"
    Me.tabPage.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage.Size = New System.Drawing.Size(633, 586)
    Me.tabPage.TabIndex = 0
    Me.tabPage.Text = "Model 1"
    Me.tabPage.UseVisualStyleBackColor = True
    '
    'TabPage1
    '
    Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(633, 586)
    Me.TabPage1.TabIndex = 1
    Me.TabPage1.Text = "<Add Display>"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'openDescriptButton
    '
    Me.openDescriptButton.Location = New System.Drawing.Point(10, 484)
    Me.openDescriptButton.Name = "openDescriptButton"
    Me.openDescriptButton.Size = New System.Drawing.Size(67, 41)
    Me.openDescriptButton.TabIndex = 7
    Me.openDescriptButton.Text = "Document Model"
    Me.helpToolTip.SetToolTip(Me.openDescriptButton, "Click this button to open the model" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "documentation window, a text editor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wher" & _
            "e you can provide information" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "about the conceptual model.")
    Me.openDescriptButton.UseVisualStyleBackColor = True
    '
    'iconTabControl
    '
    Me.iconTabControl.Controls.Add(Me.ecosystemTabPage)
    Me.iconTabControl.Controls.Add(Me.animalTabPage)
    Me.iconTabControl.Controls.Add(Me.plantTabPage)
    Me.iconTabControl.Controls.Add(Me.anthropogenicTabPage)
    Me.iconTabControl.Controls.Add(Me.processTab)
    Me.iconTabControl.Controls.Add(Me.otherTabPage)
    Me.iconTabControl.HotTrack = True
    Me.iconTabControl.Location = New System.Drawing.Point(6, 48)
    Me.iconTabControl.Multiline = True
    Me.iconTabControl.Name = "iconTabControl"
    Me.iconTabControl.SelectedIndex = 0
    Me.iconTabControl.ShowToolTips = True
    Me.iconTabControl.Size = New System.Drawing.Size(216, 375)
    Me.iconTabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.iconTabControl.TabIndex = 4
    Me.helpToolTip.SetToolTip(Me.iconTabControl, resources.GetString("iconTabControl.ToolTip"))
    '
    'ecosystemTabPage
    '
    Me.ecosystemTabPage.AllowDrop = True
    Me.ecosystemTabPage.AutoScroll = True
    Me.ecosystemTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.ecosystemTabPage.Controls.Add(Me.EcosystemFlowLayout)
    Me.ecosystemTabPage.Location = New System.Drawing.Point(4, 58)
    Me.ecosystemTabPage.Name = "ecosystemTabPage"
    Me.ecosystemTabPage.Size = New System.Drawing.Size(208, 313)
    Me.ecosystemTabPage.TabIndex = 2
    Me.ecosystemTabPage.Text = "Ecosystem"
    Me.ecosystemTabPage.UseVisualStyleBackColor = True
    '
    'EcosystemFlowLayout
    '
    Me.EcosystemFlowLayout.AutoScroll = True
    Me.EcosystemFlowLayout.BackColor = System.Drawing.Color.White
    Me.EcosystemFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.EcosystemFlowLayout.Location = New System.Drawing.Point(0, 0)
    Me.EcosystemFlowLayout.Name = "EcosystemFlowLayout"
    Me.EcosystemFlowLayout.Size = New System.Drawing.Size(204, 309)
    Me.EcosystemFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.EcosystemFlowLayout, resources.GetString("EcosystemFlowLayout.ToolTip"))
    '
    'animalTabPage
    '
    Me.animalTabPage.AllowDrop = True
    Me.animalTabPage.AutoScroll = True
    Me.animalTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.animalTabPage.Controls.Add(Me.AnimalFlowLayout)
    Me.animalTabPage.Location = New System.Drawing.Point(4, 58)
    Me.animalTabPage.Name = "animalTabPage"
    Me.animalTabPage.Padding = New System.Windows.Forms.Padding(3)
    Me.animalTabPage.Size = New System.Drawing.Size(208, 313)
    Me.animalTabPage.TabIndex = 0
    Me.animalTabPage.Text = "Animal"
    Me.animalTabPage.ToolTipText = "Reptiles/Amphibians"
    Me.animalTabPage.UseVisualStyleBackColor = True
    '
    'AnimalFlowLayout
    '
    Me.AnimalFlowLayout.AutoScroll = True
    Me.AnimalFlowLayout.BackColor = System.Drawing.Color.White
    Me.AnimalFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.AnimalFlowLayout.Location = New System.Drawing.Point(3, 3)
    Me.AnimalFlowLayout.Name = "AnimalFlowLayout"
    Me.AnimalFlowLayout.Size = New System.Drawing.Size(198, 339)
    Me.AnimalFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.AnimalFlowLayout, resources.GetString("AnimalFlowLayout.ToolTip"))
    '
    'plantTabPage
    '
    Me.plantTabPage.AllowDrop = True
    Me.plantTabPage.AutoScroll = True
    Me.plantTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.plantTabPage.Controls.Add(Me.PlantFlowLayout)
    Me.plantTabPage.Location = New System.Drawing.Point(4, 58)
    Me.plantTabPage.Name = "plantTabPage"
    Me.plantTabPage.Padding = New System.Windows.Forms.Padding(3)
    Me.plantTabPage.Size = New System.Drawing.Size(208, 313)
    Me.plantTabPage.TabIndex = 1
    Me.plantTabPage.Text = "Plant/Algae"
    Me.plantTabPage.UseVisualStyleBackColor = True
    '
    'PlantFlowLayout
    '
    Me.PlantFlowLayout.AutoScroll = True
    Me.PlantFlowLayout.BackColor = System.Drawing.Color.White
    Me.PlantFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PlantFlowLayout.Location = New System.Drawing.Point(3, 3)
    Me.PlantFlowLayout.Name = "PlantFlowLayout"
    Me.PlantFlowLayout.Size = New System.Drawing.Size(198, 339)
    Me.PlantFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.PlantFlowLayout, resources.GetString("PlantFlowLayout.ToolTip"))
    '
    'anthropogenicTabPage
    '
    Me.anthropogenicTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.anthropogenicTabPage.Controls.Add(Me.AnthropogenicFlowLayout)
    Me.anthropogenicTabPage.Location = New System.Drawing.Point(4, 58)
    Me.anthropogenicTabPage.Name = "anthropogenicTabPage"
    Me.anthropogenicTabPage.Size = New System.Drawing.Size(208, 313)
    Me.anthropogenicTabPage.TabIndex = 3
    Me.anthropogenicTabPage.Text = "Human Use"
    Me.anthropogenicTabPage.UseVisualStyleBackColor = True
    '
    'AnthropogenicFlowLayout
    '
    Me.AnthropogenicFlowLayout.AutoScroll = True
    Me.AnthropogenicFlowLayout.BackColor = System.Drawing.Color.White
    Me.AnthropogenicFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.AnthropogenicFlowLayout.Location = New System.Drawing.Point(0, 0)
    Me.AnthropogenicFlowLayout.Name = "AnthropogenicFlowLayout"
    Me.AnthropogenicFlowLayout.Size = New System.Drawing.Size(204, 327)
    Me.AnthropogenicFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.AnthropogenicFlowLayout, resources.GetString("AnthropogenicFlowLayout.ToolTip"))
    '
    'processTab
    '
    Me.processTab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.processTab.Controls.Add(Me.ProcessFlowLayout)
    Me.processTab.Location = New System.Drawing.Point(4, 58)
    Me.processTab.Name = "processTab"
    Me.processTab.Size = New System.Drawing.Size(208, 313)
    Me.processTab.TabIndex = 4
    Me.processTab.Text = "Physical Environment"
    Me.processTab.UseVisualStyleBackColor = True
    '
    'ProcessFlowLayout
    '
    Me.ProcessFlowLayout.AutoScroll = True
    Me.ProcessFlowLayout.BackColor = System.Drawing.Color.White
    Me.ProcessFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ProcessFlowLayout.Location = New System.Drawing.Point(0, 0)
    Me.ProcessFlowLayout.Name = "ProcessFlowLayout"
    Me.ProcessFlowLayout.Size = New System.Drawing.Size(204, 327)
    Me.ProcessFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.ProcessFlowLayout, resources.GetString("ProcessFlowLayout.ToolTip"))
    '
    'otherTabPage
    '
    Me.otherTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.otherTabPage.Controls.Add(Me.OtherFlowLayout)
    Me.otherTabPage.Location = New System.Drawing.Point(4, 58)
    Me.otherTabPage.Name = "otherTabPage"
    Me.otherTabPage.Size = New System.Drawing.Size(208, 313)
    Me.otherTabPage.TabIndex = 5
    Me.otherTabPage.Text = " Other "
    Me.otherTabPage.UseVisualStyleBackColor = True
    '
    'OtherFlowLayout
    '
    Me.OtherFlowLayout.AutoScroll = True
    Me.OtherFlowLayout.BackColor = System.Drawing.Color.White
    Me.OtherFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
    Me.OtherFlowLayout.Location = New System.Drawing.Point(0, 0)
    Me.OtherFlowLayout.Name = "OtherFlowLayout"
    Me.OtherFlowLayout.Size = New System.Drawing.Size(204, 309)
    Me.OtherFlowLayout.TabIndex = 0
    Me.helpToolTip.SetToolTip(Me.OtherFlowLayout, resources.GetString("OtherFlowLayout.ToolTip"))
    '
    'searchIconLabel
    '
    Me.searchIconLabel.AutoSize = True
    Me.searchIconLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.searchIconLabel.Location = New System.Drawing.Point(23, 426)
    Me.searchIconLabel.Name = "searchIconLabel"
    Me.searchIconLabel.Size = New System.Drawing.Size(192, 19)
    Me.searchIconLabel.TabIndex = 6
    Me.searchIconLabel.Text = "Search Icon Database:"
    Me.helpToolTip.SetToolTip(Me.searchIconLabel, "Enter a search term(s) to search the icon database.")
    '
    'searchTextBox
    '
    Me.searchTextBox.Location = New System.Drawing.Point(72, 449)
    Me.searchTextBox.Name = "searchTextBox"
    Me.searchTextBox.Size = New System.Drawing.Size(97, 20)
    Me.searchTextBox.TabIndex = 7
    Me.helpToolTip.SetToolTip(Me.searchTextBox, "Enter a search term(s) to search the icon database.")
    '
    'boxArrowMenuStrip
    '
    Me.boxArrowMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.updateHubTool, Me.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem, Me.ToolStripSeparator6, Me.EditTextToolStripMenuItem, Me.AddChangeImageToolStripMenuItem, Me.ShowImageToolStripMenuItem, Me.ToolStripSeparator3, Me.MakeBiggerToolStripMenuItem1, Me.MakeSmallerToolStripMenuItem1, Me.RotateClockwiseToolStripMenuItem2, Me.RotateCounterclockwiseToolStripMenuItem2, Me.ToolStripSeparator22, Me.BringToFrontToolStripMenuItem, Me.SendToBackToolStripMenuItem, Me.ToolStripSeparator4, Me.boxArrowCut, Me.BoxArrowCopy, Me.BoxArrowDelete})
    Me.boxArrowMenuStrip.Name = "boxArrowMenuStrip"
    Me.boxArrowMenuStrip.Size = New System.Drawing.Size(321, 336)
    '
    'updateHubTool
    '
    Me.updateHubTool.Name = "updateHubTool"
    Me.updateHubTool.Size = New System.Drawing.Size(320, 22)
    Me.updateHubTool.Text = "Change Box Type"
    '
    'CustomizeAppearanceUserDefinedOnlyToolStripMenuItem
    '
    Me.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Name = "CustomizeAppearanceUserDefinedOnlyToolStripMenuItem"
    Me.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Text = "Customize Appearance (User Defined Style Only)"
    '
    'ToolStripSeparator6
    '
    Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
    Me.ToolStripSeparator6.Size = New System.Drawing.Size(317, 6)
    '
    'EditTextToolStripMenuItem
    '
    Me.EditTextToolStripMenuItem.Name = "EditTextToolStripMenuItem"
    Me.EditTextToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.EditTextToolStripMenuItem.Text = "Edit Text"
    '
    'AddChangeImageToolStripMenuItem
    '
    Me.AddChangeImageToolStripMenuItem.Name = "AddChangeImageToolStripMenuItem"
    Me.AddChangeImageToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.AddChangeImageToolStripMenuItem.Text = "Add/Change Image"
    '
    'ShowImageToolStripMenuItem
    '
    Me.ShowImageToolStripMenuItem.CheckOnClick = True
    Me.ShowImageToolStripMenuItem.Name = "ShowImageToolStripMenuItem"
    Me.ShowImageToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.ShowImageToolStripMenuItem.Text = "Show image"
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(317, 6)
    '
    'MakeBiggerToolStripMenuItem1
    '
    Me.MakeBiggerToolStripMenuItem1.Name = "MakeBiggerToolStripMenuItem1"
    Me.MakeBiggerToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
    Me.MakeBiggerToolStripMenuItem1.Size = New System.Drawing.Size(320, 22)
    Me.MakeBiggerToolStripMenuItem1.Text = "Make Bigger"
    '
    'MakeSmallerToolStripMenuItem1
    '
    Me.MakeSmallerToolStripMenuItem1.Name = "MakeSmallerToolStripMenuItem1"
    Me.MakeSmallerToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
    Me.MakeSmallerToolStripMenuItem1.Size = New System.Drawing.Size(320, 22)
    Me.MakeSmallerToolStripMenuItem1.Text = "Make Smaller"
    '
    'RotateClockwiseToolStripMenuItem2
    '
    Me.RotateClockwiseToolStripMenuItem2.Name = "RotateClockwiseToolStripMenuItem2"
    Me.RotateClockwiseToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
    Me.RotateClockwiseToolStripMenuItem2.Size = New System.Drawing.Size(320, 22)
    Me.RotateClockwiseToolStripMenuItem2.Text = "Rotate Clockwise"
    '
    'RotateCounterclockwiseToolStripMenuItem2
    '
    Me.RotateCounterclockwiseToolStripMenuItem2.Name = "RotateCounterclockwiseToolStripMenuItem2"
    Me.RotateCounterclockwiseToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
    Me.RotateCounterclockwiseToolStripMenuItem2.Size = New System.Drawing.Size(320, 22)
    Me.RotateCounterclockwiseToolStripMenuItem2.Text = "Rotate Counterclockwise"
    '
    'ToolStripSeparator22
    '
    Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
    Me.ToolStripSeparator22.Size = New System.Drawing.Size(317, 6)
    '
    'BringToFrontToolStripMenuItem
    '
    Me.BringToFrontToolStripMenuItem.Name = "BringToFrontToolStripMenuItem"
    Me.BringToFrontToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.BringToFrontToolStripMenuItem.Text = "Bring to Front"
    '
    'SendToBackToolStripMenuItem
    '
    Me.SendToBackToolStripMenuItem.Name = "SendToBackToolStripMenuItem"
    Me.SendToBackToolStripMenuItem.Size = New System.Drawing.Size(320, 22)
    Me.SendToBackToolStripMenuItem.Text = "Send to Back"
    '
    'ToolStripSeparator4
    '
    Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
    Me.ToolStripSeparator4.Size = New System.Drawing.Size(317, 6)
    '
    'boxArrowCut
    '
    Me.boxArrowCut.Image = My.Resources.Resources.cut
    Me.boxArrowCut.Name = "boxArrowCut"
    Me.boxArrowCut.Size = New System.Drawing.Size(320, 22)
    Me.boxArrowCut.Text = "Cut"
    '
    'BoxArrowCopy
    '
    Me.BoxArrowCopy.Image = My.Resources.Resources.copy
    Me.BoxArrowCopy.Name = "BoxArrowCopy"
    Me.BoxArrowCopy.Size = New System.Drawing.Size(320, 22)
    Me.BoxArrowCopy.Text = "Copy"
    '
    'BoxArrowDelete
    '
    Me.BoxArrowDelete.Image = My.Resources.Resources.delete
    Me.BoxArrowDelete.Name = "BoxArrowDelete"
    Me.BoxArrowDelete.Size = New System.Drawing.Size(320, 22)
    Me.BoxArrowDelete.Text = "Delete"
    '
    'openImageDialog
    '
    Me.openImageDialog.FileName = "OpenFileDialog1"
    '
    'userTextContextStrip
    '
    Me.userTextContextStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTextToolStripMenuItem1, Me.ChangeFontToolStripMenuItem, Me.ToolStripSeparator19, Me.IncreaseFontToolStripMenuItem, Me.DecreaseFontToolStripMenuItem, Me.RotateClockwiseToolStripMenuItem1, Me.RotateCounterclockwiseToolStripMenuItem1, Me.ToolStripSeparator20, Me.BringToFrontToolStripMenuItem3, Me.SendToBackToolStripMenuItem3, Me.ToolStripSeparator21, Me.CutToolStripMenuItem3, Me.CopyToolStripMenuItem3, Me.DeleteToolStripMenuItem3})
    Me.userTextContextStrip.Name = "userTextContextStrip"
    Me.userTextContextStrip.Size = New System.Drawing.Size(256, 264)
    '
    'EditTextToolStripMenuItem1
    '
    Me.EditTextToolStripMenuItem1.Name = "EditTextToolStripMenuItem1"
    Me.EditTextToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.EditTextToolStripMenuItem1.Text = "Edit Text"
    '
    'ChangeFontToolStripMenuItem
    '
    Me.ChangeFontToolStripMenuItem.Image = My.Resources.Resources.font
    Me.ChangeFontToolStripMenuItem.Name = "ChangeFontToolStripMenuItem"
    Me.ChangeFontToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.ChangeFontToolStripMenuItem.Text = "Select Font"
    '
    'ToolStripSeparator19
    '
    Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
    Me.ToolStripSeparator19.Size = New System.Drawing.Size(252, 6)
    '
    'IncreaseFontToolStripMenuItem
    '
    Me.IncreaseFontToolStripMenuItem.Name = "IncreaseFontToolStripMenuItem"
    Me.IncreaseFontToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
    Me.IncreaseFontToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.IncreaseFontToolStripMenuItem.Text = "Increase Font"
    '
    'DecreaseFontToolStripMenuItem
    '
    Me.DecreaseFontToolStripMenuItem.Name = "DecreaseFontToolStripMenuItem"
    Me.DecreaseFontToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
    Me.DecreaseFontToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.DecreaseFontToolStripMenuItem.Text = "Decrease Font"
    '
    'RotateClockwiseToolStripMenuItem1
    '
    Me.RotateClockwiseToolStripMenuItem1.Name = "RotateClockwiseToolStripMenuItem1"
    Me.RotateClockwiseToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
    Me.RotateClockwiseToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.RotateClockwiseToolStripMenuItem1.Text = "Rotate Clockwise"
    '
    'RotateCounterclockwiseToolStripMenuItem1
    '
    Me.RotateCounterclockwiseToolStripMenuItem1.Name = "RotateCounterclockwiseToolStripMenuItem1"
    Me.RotateCounterclockwiseToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
    Me.RotateCounterclockwiseToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.RotateCounterclockwiseToolStripMenuItem1.Text = "Rotate Counterclockwise"
    '
    'ToolStripSeparator20
    '
    Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
    Me.ToolStripSeparator20.Size = New System.Drawing.Size(252, 6)
    '
    'BringToFrontToolStripMenuItem3
    '
    Me.BringToFrontToolStripMenuItem3.Name = "BringToFrontToolStripMenuItem3"
    Me.BringToFrontToolStripMenuItem3.Size = New System.Drawing.Size(255, 22)
    Me.BringToFrontToolStripMenuItem3.Text = "Bring to Front"
    '
    'SendToBackToolStripMenuItem3
    '
    Me.SendToBackToolStripMenuItem3.Name = "SendToBackToolStripMenuItem3"
    Me.SendToBackToolStripMenuItem3.Size = New System.Drawing.Size(255, 22)
    Me.SendToBackToolStripMenuItem3.Text = "Send To Back"
    '
    'ToolStripSeparator21
    '
    Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
    Me.ToolStripSeparator21.Size = New System.Drawing.Size(252, 6)
    '
    'CutToolStripMenuItem3
    '
    Me.CutToolStripMenuItem3.Image = My.Resources.Resources.cut
    Me.CutToolStripMenuItem3.Name = "CutToolStripMenuItem3"
    Me.CutToolStripMenuItem3.Size = New System.Drawing.Size(255, 22)
    Me.CutToolStripMenuItem3.Text = "Cut"
    '
    'CopyToolStripMenuItem3
    '
    Me.CopyToolStripMenuItem3.Image = My.Resources.Resources.copy
    Me.CopyToolStripMenuItem3.Name = "CopyToolStripMenuItem3"
    Me.CopyToolStripMenuItem3.Size = New System.Drawing.Size(255, 22)
    Me.CopyToolStripMenuItem3.Text = "Copy"
    '
    'DeleteToolStripMenuItem3
    '
    Me.DeleteToolStripMenuItem3.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem3.Name = "DeleteToolStripMenuItem3"
    Me.DeleteToolStripMenuItem3.Size = New System.Drawing.Size(255, 22)
    Me.DeleteToolStripMenuItem3.Text = "Delete"
    '
    'graphicsMenuStrip
    '
    Me.graphicsMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenPropertiesWindowToolStripMenuItem, Me.ToolStripSeparator13, Me.graphMakeBigger, Me.graphMakeSmaller, Me.graphRotateClockwise, Me.graphRotateCounterClockwise, Me.FlipHorizontallyToolStripMenuItem1, Me.FlipVerticallyToolStripMenuItem1, Me.ToolStripSeparator17, Me.BringToFrontToolStripMenuItem1, Me.SendToBackToolStripMenuItem1, Me.ToolStripSeparator14, Me.CutToolStripMenuItem1, Me.CopyToolStripMenuItem1, Me.DeleteToolStripMenuItem1})
    Me.graphicsMenuStrip.Name = "graphicsMenuStrip"
    Me.graphicsMenuStrip.Size = New System.Drawing.Size(256, 286)
    '
    'OpenPropertiesWindowToolStripMenuItem
    '
    Me.OpenPropertiesWindowToolStripMenuItem.Name = "OpenPropertiesWindowToolStripMenuItem"
    Me.OpenPropertiesWindowToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.OpenPropertiesWindowToolStripMenuItem.Text = "Graphics Properties"
    '
    'ToolStripSeparator13
    '
    Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
    Me.ToolStripSeparator13.Size = New System.Drawing.Size(252, 6)
    '
    'graphMakeBigger
    '
    Me.graphMakeBigger.Name = "graphMakeBigger"
    Me.graphMakeBigger.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
    Me.graphMakeBigger.Size = New System.Drawing.Size(255, 22)
    Me.graphMakeBigger.Text = "Make Bigger"
    '
    'graphMakeSmaller
    '
    Me.graphMakeSmaller.Name = "graphMakeSmaller"
    Me.graphMakeSmaller.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
    Me.graphMakeSmaller.Size = New System.Drawing.Size(255, 22)
    Me.graphMakeSmaller.Text = "Make Smaller"
    '
    'graphRotateClockwise
    '
    Me.graphRotateClockwise.Name = "graphRotateClockwise"
    Me.graphRotateClockwise.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
    Me.graphRotateClockwise.Size = New System.Drawing.Size(255, 22)
    Me.graphRotateClockwise.Text = "Rotate Clockwise"
    '
    'graphRotateCounterClockwise
    '
    Me.graphRotateCounterClockwise.Name = "graphRotateCounterClockwise"
    Me.graphRotateCounterClockwise.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
    Me.graphRotateCounterClockwise.Size = New System.Drawing.Size(255, 22)
    Me.graphRotateCounterClockwise.Text = "Rotate Counterclockwise"
    '
    'FlipHorizontallyToolStripMenuItem1
    '
    Me.FlipHorizontallyToolStripMenuItem1.Name = "FlipHorizontallyToolStripMenuItem1"
    Me.FlipHorizontallyToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.FlipHorizontallyToolStripMenuItem1.Text = "Flip Horizontally"
    '
    'FlipVerticallyToolStripMenuItem1
    '
    Me.FlipVerticallyToolStripMenuItem1.Name = "FlipVerticallyToolStripMenuItem1"
    Me.FlipVerticallyToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.FlipVerticallyToolStripMenuItem1.Text = "Flip Vertically"
    '
    'ToolStripSeparator17
    '
    Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
    Me.ToolStripSeparator17.Size = New System.Drawing.Size(252, 6)
    '
    'BringToFrontToolStripMenuItem1
    '
    Me.BringToFrontToolStripMenuItem1.Name = "BringToFrontToolStripMenuItem1"
    Me.BringToFrontToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.BringToFrontToolStripMenuItem1.Text = "Bring to Front"
    '
    'SendToBackToolStripMenuItem1
    '
    Me.SendToBackToolStripMenuItem1.Name = "SendToBackToolStripMenuItem1"
    Me.SendToBackToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.SendToBackToolStripMenuItem1.Text = "Send to Back"
    '
    'ToolStripSeparator14
    '
    Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
    Me.ToolStripSeparator14.Size = New System.Drawing.Size(252, 6)
    '
    'CutToolStripMenuItem1
    '
    Me.CutToolStripMenuItem1.Image = My.Resources.Resources.cut
    Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
    Me.CutToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.CutToolStripMenuItem1.Text = "Cut"
    '
    'CopyToolStripMenuItem1
    '
    Me.CopyToolStripMenuItem1.Image = My.Resources.Resources.copy
    Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
    Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.CopyToolStripMenuItem1.Text = "Copy"
    '
    'DeleteToolStripMenuItem1
    '
    Me.DeleteToolStripMenuItem1.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
    Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
    Me.DeleteToolStripMenuItem1.Text = "Delete"
    '
    'picIconMenuStrip
    '
    Me.picIconMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MakeBiggerToolStripMenuItem, Me.MakeSmallerToolStripMenuItem, Me.ManuallyChangeScaleToolStripMenuItem, Me.RotateClockwiseToolStripMenuItem, Me.RotateCounterclockwiseToolStripMenuItem, Me.FlipHorizontallyToolStripMenuItem, Me.FlipVerticallyToolStripMenuItem, Me.ToolStripSeparator15, Me.BringToFrontToolStripMenuItem2, Me.SendToBackToolStripMenuItem2, Me.ToolStripSeparator16, Me.CutToolStripMenuItem2, Me.CopyToolStripMenuItem2, Me.DeleteToolStripMenuItem2})
    Me.picIconMenuStrip.Name = "picIconMenuStrip"
    Me.picIconMenuStrip.Size = New System.Drawing.Size(256, 280)
    '
    'MakeBiggerToolStripMenuItem
    '
    Me.MakeBiggerToolStripMenuItem.Name = "MakeBiggerToolStripMenuItem"
    Me.MakeBiggerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
    Me.MakeBiggerToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.MakeBiggerToolStripMenuItem.Text = "Make Bigger"
    '
    'MakeSmallerToolStripMenuItem
    '
    Me.MakeSmallerToolStripMenuItem.Name = "MakeSmallerToolStripMenuItem"
    Me.MakeSmallerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
    Me.MakeSmallerToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.MakeSmallerToolStripMenuItem.Text = "Make Smaller"
    '
    'ManuallyChangeScaleToolStripMenuItem
    '
    Me.ManuallyChangeScaleToolStripMenuItem.Name = "ManuallyChangeScaleToolStripMenuItem"
    Me.ManuallyChangeScaleToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.ManuallyChangeScaleToolStripMenuItem.Text = "Manually Change Scale"
    '
    'RotateClockwiseToolStripMenuItem
    '
    Me.RotateClockwiseToolStripMenuItem.Name = "RotateClockwiseToolStripMenuItem"
    Me.RotateClockwiseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
    Me.RotateClockwiseToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.RotateClockwiseToolStripMenuItem.Text = "Rotate Clockwise"
    '
    'RotateCounterclockwiseToolStripMenuItem
    '
    Me.RotateCounterclockwiseToolStripMenuItem.Name = "RotateCounterclockwiseToolStripMenuItem"
    Me.RotateCounterclockwiseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
    Me.RotateCounterclockwiseToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.RotateCounterclockwiseToolStripMenuItem.Text = "Rotate Counterclockwise"
    '
    'FlipHorizontallyToolStripMenuItem
    '
    Me.FlipHorizontallyToolStripMenuItem.Name = "FlipHorizontallyToolStripMenuItem"
    Me.FlipHorizontallyToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.FlipHorizontallyToolStripMenuItem.Text = "Flip Horizontally"
    '
    'FlipVerticallyToolStripMenuItem
    '
    Me.FlipVerticallyToolStripMenuItem.Name = "FlipVerticallyToolStripMenuItem"
    Me.FlipVerticallyToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
    Me.FlipVerticallyToolStripMenuItem.Text = "Flip Vertically"
    '
    'ToolStripSeparator15
    '
    Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
    Me.ToolStripSeparator15.Size = New System.Drawing.Size(252, 6)
    '
    'BringToFrontToolStripMenuItem2
    '
    Me.BringToFrontToolStripMenuItem2.Name = "BringToFrontToolStripMenuItem2"
    Me.BringToFrontToolStripMenuItem2.Size = New System.Drawing.Size(255, 22)
    Me.BringToFrontToolStripMenuItem2.Text = "Bring To Front"
    '
    'SendToBackToolStripMenuItem2
    '
    Me.SendToBackToolStripMenuItem2.Name = "SendToBackToolStripMenuItem2"
    Me.SendToBackToolStripMenuItem2.Size = New System.Drawing.Size(255, 22)
    Me.SendToBackToolStripMenuItem2.Text = "Send To Back"
    '
    'ToolStripSeparator16
    '
    Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
    Me.ToolStripSeparator16.Size = New System.Drawing.Size(252, 6)
    '
    'CutToolStripMenuItem2
    '
    Me.CutToolStripMenuItem2.Image = My.Resources.Resources.cut
    Me.CutToolStripMenuItem2.Name = "CutToolStripMenuItem2"
    Me.CutToolStripMenuItem2.Size = New System.Drawing.Size(255, 22)
    Me.CutToolStripMenuItem2.Text = "Cut"
    '
    'CopyToolStripMenuItem2
    '
    Me.CopyToolStripMenuItem2.Image = My.Resources.Resources.copy
    Me.CopyToolStripMenuItem2.Name = "CopyToolStripMenuItem2"
    Me.CopyToolStripMenuItem2.Size = New System.Drawing.Size(255, 22)
    Me.CopyToolStripMenuItem2.Text = "Copy"
    '
    'DeleteToolStripMenuItem2
    '
    Me.DeleteToolStripMenuItem2.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem2.Name = "DeleteToolStripMenuItem2"
    Me.DeleteToolStripMenuItem2.Size = New System.Drawing.Size(255, 22)
    Me.DeleteToolStripMenuItem2.Text = "Delete"
    '
    'ToolStripContainer1
    '
    Me.ToolStripContainer1.ContentPanel.AutoScroll = True
    Me.ToolStripContainer1.ContentPanel.BackColor = System.Drawing.Color.Transparent
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel4)
    Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel2)
    Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(874, 642)
    Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStripContainer1.Name = "ToolStripContainer1"
    Me.ToolStripContainer1.Size = New System.Drawing.Size(874, 666)
    Me.ToolStripContainer1.TabIndex = 1
    Me.ToolStripContainer1.Text = "ToolStripContainer1"
    '
    'ToolStripContainer1.TopToolStripPanel
    '
    Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.frmMainMenu)
    '
    'Panel4
    '
    Me.Panel4.Controls.Add(Me.Panel1)
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel4.Location = New System.Drawing.Point(0, 0)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(641, 642)
    Me.Panel4.TabIndex = 13
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.Panel5)
    Me.Panel1.Controls.Add(Me.Panel3)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(641, 642)
    Me.Panel1.TabIndex = 1
    '
    'Panel5
    '
    Me.Panel5.Controls.Add(Me.visualWindow)
    Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Panel5.Location = New System.Drawing.Point(0, 0)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(641, 612)
    Me.Panel5.TabIndex = 2
    '
    'Panel3
    '
    Me.Panel3.Controls.Add(Me.drawingToolStrip)
    Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel3.Location = New System.Drawing.Point(0, 612)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(641, 30)
    Me.Panel3.TabIndex = 1
    '
    'Panel2
    '
    Me.Panel2.AutoScroll = True
    Me.Panel2.Controls.Add(Me.checkModel)
    Me.Panel2.Controls.Add(Me.openDescriptButton)
    Me.Panel2.Controls.Add(Me.iconInsertLabel)
    Me.Panel2.Controls.Add(Me.iconTabControl)
    Me.Panel2.Controls.Add(Me.searchIconLabel)
    Me.Panel2.Controls.Add(Me.searchTextBox)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
    Me.Panel2.Location = New System.Drawing.Point(641, 0)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(233, 642)
    Me.Panel2.TabIndex = 11
    '
    'checkModel
    '
    Me.checkModel.Location = New System.Drawing.Point(143, 484)
    Me.checkModel.Name = "checkModel"
    Me.checkModel.Size = New System.Drawing.Size(75, 41)
    Me.checkModel.TabIndex = 10
    Me.checkModel.Text = "Review Model"
    Me.checkModel.UseVisualStyleBackColor = True
    '
    'iconInsertLabel
    '
    Me.iconInsertLabel.AutoSize = True
    Me.iconInsertLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.iconInsertLabel.Location = New System.Drawing.Point(64, 26)
    Me.iconInsertLabel.Name = "iconInsertLabel"
    Me.iconInsertLabel.Size = New System.Drawing.Size(104, 19)
    Me.iconInsertLabel.TabIndex = 5
    Me.iconInsertLabel.Text = "Insert Icon:"
    '
    'frmMainMenu
    '
    Me.frmMainMenu.Dock = System.Windows.Forms.DockStyle.None
    Me.frmMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ExportDisplayToolStripMenuItem, Me.CustomizeToolStripMenuItem, Me.HelpToolStripMenuItem})
    Me.frmMainMenu.Location = New System.Drawing.Point(0, 0)
    Me.frmMainMenu.Name = "frmMainMenu"
    Me.frmMainMenu.Size = New System.Drawing.Size(874, 24)
    Me.frmMainMenu.TabIndex = 0
    Me.frmMainMenu.Text = "MenuStrip1"
    '
    'FileToolStripMenuItem
    '
    Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectInformationToolStripMenuItem, Me.ToolStripSeparator11, Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
    Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
    Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
    Me.FileToolStripMenuItem.Text = "File"
    '
    'ProjectInformationToolStripMenuItem
    '
    Me.ProjectInformationToolStripMenuItem.CheckOnClick = True
    Me.ProjectInformationToolStripMenuItem.Name = "ProjectInformationToolStripMenuItem"
    Me.ProjectInformationToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.ProjectInformationToolStripMenuItem.Text = "Project Information"
    '
    'ToolStripSeparator11
    '
    Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
    Me.ToolStripSeparator11.Size = New System.Drawing.Size(175, 6)
    '
    'NewToolStripMenuItem
    '
    Me.NewToolStripMenuItem.Image = My.Resources.Resources.new1
    Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
    Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
    Me.NewToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.NewToolStripMenuItem.Text = "New"
    '
    'OpenToolStripMenuItem
    '
    Me.OpenToolStripMenuItem.Image = My.Resources.Resources.open
    Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
    Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
    Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.OpenToolStripMenuItem.Text = "Open..."
    '
    'SaveToolStripMenuItem
    '
    Me.SaveToolStripMenuItem.Image = My.Resources.Resources.save
    Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
    Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
    Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.SaveToolStripMenuItem.Text = "Save"
    '
    'SaveAsToolStripMenuItem
    '
    Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
    Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.SaveAsToolStripMenuItem.Text = "Save As..."
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(175, 6)
    '
    'ExitToolStripMenuItem
    '
    Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
    Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
    Me.ExitToolStripMenuItem.Text = "Exit"
    '
    'EditToolStripMenuItem
    '
    Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator12, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator10, Me.clearCurrentTab})
    Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
    Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
    Me.EditToolStripMenuItem.Text = "Edit"
    '
    'UndoToolStripMenuItem
    '
    Me.UndoToolStripMenuItem.Enabled = False
    Me.UndoToolStripMenuItem.Image = My.Resources.Resources.undo
    Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
    Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
    Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.UndoToolStripMenuItem.Text = "Undo"
    '
    'RedoToolStripMenuItem
    '
    Me.RedoToolStripMenuItem.Enabled = False
    Me.RedoToolStripMenuItem.Image = My.Resources.Resources.redo
    Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
    Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
    Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.RedoToolStripMenuItem.Text = "Redo"
    '
    'ToolStripSeparator12
    '
    Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
    Me.ToolStripSeparator12.Size = New System.Drawing.Size(172, 6)
    '
    'CutToolStripMenuItem
    '
    Me.CutToolStripMenuItem.Image = My.Resources.Resources.cut
    Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
    Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
    Me.CutToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.CutToolStripMenuItem.Text = "Cut"
    '
    'CopyToolStripMenuItem
    '
    Me.CopyToolStripMenuItem.Image = My.Resources.Resources.copy
    Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
    Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
    Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.CopyToolStripMenuItem.Text = "Copy"
    '
    'PasteToolStripMenuItem
    '
    Me.PasteToolStripMenuItem.Image = My.Resources.Resources.paste
    Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
    Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
    Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.PasteToolStripMenuItem.Text = "Paste"
    '
    'DeleteToolStripMenuItem
    '
    Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
    Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
    Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
    Me.DeleteToolStripMenuItem.Text = "Delete"
    '
    'ToolStripSeparator10
    '
    Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
    Me.ToolStripSeparator10.Size = New System.Drawing.Size(172, 6)
    '
    'clearCurrentTab
    '
    Me.clearCurrentTab.Name = "clearCurrentTab"
    Me.clearCurrentTab.Size = New System.Drawing.Size(175, 22)
    Me.clearCurrentTab.Text = "Clear Current View"
    '
    'ExportDisplayToolStripMenuItem
    '
    Me.ExportDisplayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoxArrowToolStripMenuItem})
    Me.ExportDisplayToolStripMenuItem.Name = "ExportDisplayToolStripMenuItem"
    Me.ExportDisplayToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
    Me.ExportDisplayToolStripMenuItem.Text = "Export Display"
    '
    'BoxArrowToolStripMenuItem
    '
    Me.BoxArrowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorToolStripMenuItem1, Me.GrayscaleToolStripMenuItem1})
    Me.BoxArrowToolStripMenuItem.Name = "BoxArrowToolStripMenuItem"
    Me.BoxArrowToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
    Me.BoxArrowToolStripMenuItem.Text = "Visual Display"
    '
    'ColorToolStripMenuItem1
    '
    Me.ColorToolStripMenuItem1.Name = "ColorToolStripMenuItem1"
    Me.ColorToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
    Me.ColorToolStripMenuItem1.Text = "Color"
    '
    'GrayscaleToolStripMenuItem1
    '
    Me.GrayscaleToolStripMenuItem1.Name = "GrayscaleToolStripMenuItem1"
    Me.GrayscaleToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
    Me.GrayscaleToolStripMenuItem1.Text = "Grayscale"
    '
    'CustomizeToolStripMenuItem
    '
    Me.CustomizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchIconsWindowToolStripMenuItem, Me.recentIconButton, Me.ToolStripSeparator9, Me.GraphicsDefaultsToolStripMenuItem, Me.ManageCustomHubTypesToolStripMenuItem})
    Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
    Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
    Me.CustomizeToolStripMenuItem.Text = "Customize"
    '
    'SearchIconsWindowToolStripMenuItem
    '
    Me.SearchIconsWindowToolStripMenuItem.CheckOnClick = True
    Me.SearchIconsWindowToolStripMenuItem.Name = "SearchIconsWindowToolStripMenuItem"
    Me.SearchIconsWindowToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
    Me.SearchIconsWindowToolStripMenuItem.Text = "Search Icons Window"
    '
    'recentIconButton
    '
    Me.recentIconButton.CheckOnClick = True
    Me.recentIconButton.Name = "recentIconButton"
    Me.recentIconButton.Size = New System.Drawing.Size(219, 22)
    Me.recentIconButton.Text = "Recently Used Icons"
    '
    'ToolStripSeparator9
    '
    Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
    Me.ToolStripSeparator9.Size = New System.Drawing.Size(216, 6)
    '
    'GraphicsDefaultsToolStripMenuItem
    '
    Me.GraphicsDefaultsToolStripMenuItem.CheckOnClick = True
    Me.GraphicsDefaultsToolStripMenuItem.Name = "GraphicsDefaultsToolStripMenuItem"
    Me.GraphicsDefaultsToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
    Me.GraphicsDefaultsToolStripMenuItem.Text = "Graphics Properties Window"
    '
    'ManageCustomHubTypesToolStripMenuItem
    '
    Me.ManageCustomHubTypesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTypeToolStripMenuItem, Me.RemoveTypeToolStripMenuItem})
    Me.ManageCustomHubTypesToolStripMenuItem.Name = "ManageCustomHubTypesToolStripMenuItem"
    Me.ManageCustomHubTypesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
    Me.ManageCustomHubTypesToolStripMenuItem.Text = "Manage Custom Hub Types"
    '
    'AddTypeToolStripMenuItem
    '
    Me.AddTypeToolStripMenuItem.Name = "AddTypeToolStripMenuItem"
    Me.AddTypeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
    Me.AddTypeToolStripMenuItem.Text = "Add Type"
    '
    'RemoveTypeToolStripMenuItem
    '
    Me.RemoveTypeToolStripMenuItem.Name = "RemoveTypeToolStripMenuItem"
    Me.RemoveTypeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
    Me.RemoveTypeToolStripMenuItem.Text = "Remove Type"
    '
    'HelpToolStripMenuItem
    '
    Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductInformationToolStripMenuItem, Me.ProductHelpToolStripMenuItem, Me.ToolStripSeparator5, Me.ShowHintsToolStripMenuItem, Me.changeUserLevel, Me.OpenWizardToolStripMenuItem, Me.OpenChecklistToolStripMenuItem})
    Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
    Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
    Me.HelpToolStripMenuItem.Text = "Help"
    '
    'ProductInformationToolStripMenuItem
    '
    Me.ProductInformationToolStripMenuItem.Image = My.Resources.Resources.head2
    Me.ProductInformationToolStripMenuItem.Name = "ProductInformationToolStripMenuItem"
    Me.ProductInformationToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
    Me.ProductInformationToolStripMenuItem.Text = "Product Information"
    '
    'ProductHelpToolStripMenuItem
    '
    Me.ProductHelpToolStripMenuItem.Name = "ProductHelpToolStripMenuItem"
    Me.ProductHelpToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
    Me.ProductHelpToolStripMenuItem.Text = "Product Help"
    '
    'ToolStripSeparator5
    '
    Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
    Me.ToolStripSeparator5.Size = New System.Drawing.Size(178, 6)
    '
    'ShowHintsToolStripMenuItem
    '
    Me.ShowHintsToolStripMenuItem.CheckOnClick = True
    Me.ShowHintsToolStripMenuItem.Name = "ShowHintsToolStripMenuItem"
    Me.ShowHintsToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
    Me.ShowHintsToolStripMenuItem.Text = "Show Popup Hints"
    '
    'changeUserLevel
    '
    Me.changeUserLevel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.wizardComboBox})
    Me.changeUserLevel.Name = "changeUserLevel"
    Me.changeUserLevel.Size = New System.Drawing.Size(181, 22)
    Me.changeUserLevel.Text = "Change User Level:"
    '
    'wizardComboBox
    '
    Me.wizardComboBox.BackColor = System.Drawing.SystemColors.Control
    Me.wizardComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.wizardComboBox.Items.AddRange(New Object() {"Novice (Full Help Wizard)", "Intermediate (Checklists Only)", "Expert (No Help Wizard)"})
    Me.wizardComboBox.Name = "wizardComboBox"
    Me.wizardComboBox.Size = New System.Drawing.Size(180, 21)
    '
    'OpenWizardToolStripMenuItem
    '
    Me.OpenWizardToolStripMenuItem.Name = "OpenWizardToolStripMenuItem"
    Me.OpenWizardToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
    Me.OpenWizardToolStripMenuItem.Text = "Open Wizard"
    '
    'OpenChecklistToolStripMenuItem
    '
    Me.OpenChecklistToolStripMenuItem.Name = "OpenChecklistToolStripMenuItem"
    Me.OpenChecklistToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
    Me.OpenChecklistToolStripMenuItem.Text = "Open Checklist"
    '
    'connectMenuStrip
    '
    Me.connectMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenPropertiesWindowToolStripMenuItem1, Me.ToolStripSeparator24, Me.BringToFrontToolStripMenuItem4, Me.SendToBackToolStripMenuItem4, Me.ToolStripSeparator23, Me.DeleteToolStripMenuItem4})
    Me.connectMenuStrip.Name = "connectMenuStrip"
    Me.connectMenuStrip.Size = New System.Drawing.Size(205, 104)
    '
    'OpenPropertiesWindowToolStripMenuItem1
    '
    Me.OpenPropertiesWindowToolStripMenuItem1.Name = "OpenPropertiesWindowToolStripMenuItem1"
    Me.OpenPropertiesWindowToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
    Me.OpenPropertiesWindowToolStripMenuItem1.Text = "Open Properties Window"
    '
    'ToolStripSeparator24
    '
    Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
    Me.ToolStripSeparator24.Size = New System.Drawing.Size(201, 6)
    '
    'BringToFrontToolStripMenuItem4
    '
    Me.BringToFrontToolStripMenuItem4.Name = "BringToFrontToolStripMenuItem4"
    Me.BringToFrontToolStripMenuItem4.Size = New System.Drawing.Size(204, 22)
    Me.BringToFrontToolStripMenuItem4.Text = "Bring to Front"
    '
    'SendToBackToolStripMenuItem4
    '
    Me.SendToBackToolStripMenuItem4.Name = "SendToBackToolStripMenuItem4"
    Me.SendToBackToolStripMenuItem4.Size = New System.Drawing.Size(204, 22)
    Me.SendToBackToolStripMenuItem4.Text = "Send to Back"
    '
    'ToolStripSeparator23
    '
    Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
    Me.ToolStripSeparator23.Size = New System.Drawing.Size(201, 6)
    '
    'DeleteToolStripMenuItem4
    '
    Me.DeleteToolStripMenuItem4.Image = My.Resources.Resources.delete
    Me.DeleteToolStripMenuItem4.Name = "DeleteToolStripMenuItem4"
    Me.DeleteToolStripMenuItem4.Size = New System.Drawing.Size(204, 22)
    Me.DeleteToolStripMenuItem4.Text = "Delete"
    '
    'NewIconDatabaseDataSet
    '
    Me.NewIconDatabaseDataSet.DataSetName = "NewIconDatabaseDataSet"
    Me.NewIconDatabaseDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    '
    'ParentIconsBindingSource
    '
    Me.ParentIconsBindingSource.DataMember = "ParentIcons"
    Me.ParentIconsBindingSource.DataSource = Me.NewIconDatabaseDataSet
    '
    'ParentIconsTableAdapter
    '
    Me.ParentIconsTableAdapter.ClearBeforeFill = True
    '
    'TableAdapterManager
    '
    Me.TableAdapterManager.AllIconsTableAdapter = Nothing
    Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
    Me.TableAdapterManager.FillsTableAdapter = Nothing
    Me.TableAdapterManager.ParentIconsTableAdapter = Me.ParentIconsTableAdapter
    Me.TableAdapterManager.sysdiagramsTableAdapter = Nothing
    Me.TableAdapterManager.TabsTableAdapter = Nothing
    Me.TableAdapterManager.UpdateOrder = CYTANOR.NewIconDatabaseDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
    '
    'HelpProvider1
    '
    Me.HelpProvider1.HelpNamespace = "help.chm"
    '
    'frmMain
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(874, 666)
    Me.Controls.Add(Me.ToolStripContainer1)
    Me.Controls.Add(Me.PictureBox1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmMain"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Conceptual Ecological Model Construction Assistance Toolbox"
    Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.backgroundMenuStrip.ResumeLayout(False)
    Me.drawingToolStrip.ResumeLayout(False)
    Me.drawingToolStrip.PerformLayout()
    Me.visualWindow.ResumeLayout(False)
    Me.TabControlMenuStrip.ResumeLayout(False)
    Me.iconTabControl.ResumeLayout(False)
    Me.ecosystemTabPage.ResumeLayout(False)
    Me.animalTabPage.ResumeLayout(False)
    Me.plantTabPage.ResumeLayout(False)
    Me.anthropogenicTabPage.ResumeLayout(False)
    Me.processTab.ResumeLayout(False)
    Me.otherTabPage.ResumeLayout(False)
    Me.boxArrowMenuStrip.ResumeLayout(False)
    Me.userTextContextStrip.ResumeLayout(False)
    Me.graphicsMenuStrip.ResumeLayout(False)
    Me.picIconMenuStrip.ResumeLayout(False)
    Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
    Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
    Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
    Me.ToolStripContainer1.ResumeLayout(False)
    Me.ToolStripContainer1.PerformLayout()
    Me.Panel4.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel5.ResumeLayout(False)
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.frmMainMenu.ResumeLayout(False)
    Me.frmMainMenu.PerformLayout()
    Me.connectMenuStrip.ResumeLayout(False)
    CType(Me.NewIconDatabaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ParentIconsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
