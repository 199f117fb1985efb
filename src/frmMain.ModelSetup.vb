Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Global for which anchor and/or connection point is selected

    'For Undo/Redo
    'Wizard forms

    Private Sub class2Model()
        ' False keeps the undo/redo history and the file name. Only the displays, lists and forms
        ' are reset.
        ClearMe(False)

        Dim myDefaults As theDefaults

        'Initialize
        Dim numTabs As Integer = 0
        Dim curDisplay As visualDisplay
        Dim curModelDisplay As visualDisplayData
        Dim curTab As TabPage
        Dim openTab As TabPage

        'Read each TABPAGE...
        For Each curModelDisplay In md.DisplayData
            'Start a new visual display
            curDisplay = New visualDisplay
            'Either add the first tab page or create a new tab page
            If visualWindow.TabPages.Count - 1 < numTabs Then
                curTab = New TabPage
                visualWindow.TabPages.Add(curTab)
            End If
            ' Later code casts Controls(0) to visualDisplay, so each page must hold only one
            ' control. The old display is disposed before the new one is added.
            If visualWindow.TabPages(numTabs).Controls.Count > 0 Then
                visualWindow.TabPages(numTabs).Controls(0).Dispose()
            End If
            visualWindow.TabPages(numTabs).Controls.Add(curDisplay)

            curModelDisplay.DumpMe(curDisplay)

            'Update the text (name) of the tab
            visualWindow.TabPages(numTabs).Text = CType(curModelDisplay.mText.Clone, String)

            'Force the display to redraw itself
            curDisplay.Invalidate()
            numTabs = numTabs + 1
        Next
        'Add a dummy tab for '<Add New Display>'
        If md.DisplayData.Count > 1 Then
            openTab = New TabPage
            visualWindow.TabPages.Add(openTab)
            openTab.Text = "<Add New Display>"
        End If


        'I need to get this table build *before* I reload all of the graphics so that the picture box control knows how big the picture box will be. A bug was causing the image the be centered (as if I created the image in the picture box and then shrunk it to the current size... as opposed to just creating it the correct size.)
        'Populate the hub type lists from the loaded model
        ModelHubs.Remove(custBoxArrowIndex)
        ModelHubs.Add(custBoxArrowIndex, CloneMe(md.CustomHubList))
        HubTypes = CloneMe(md.HubTypes)


        ModelHubs.Remove(custBoxArrowIndex)
        ModelHubs.Add(custBoxArrowIndex, CloneMe(md.CustomHubList))


        'Set the active display
        activeDisplay = CType(visualWindow.TabPages(0).Controls(0), visualDisplay)
        'if statement deals with the Add Image Button
        If activeDisplay.myModelType = PICTOGRAM_TYPE Then
            addImageTool.Visible = True
            addHubTool.Visible = False
            addConnectTool.Visible = False
            addAnchorTool.Visible = False
            If activeDisplay IsNot Nothing Then
                activeDisplay.clearAll()
            End If
        Else
            addImageTool.Visible = False
            addHubTool.Visible = True
            addConnectTool.Visible = True
            addAnchorTool.Visible = True
            If activeDisplay IsNot Nothing Then
                activeDisplay.clearAll()
            End If
        End If


        myDefaults = md.Defaults
        'Initialize the Defaults window with these loaded values.
        myDefaults.DumpMe()

        'Documentation page
        documentWindow.isLoading = True
        ' A model may carry no documentation text, so it is only cloned when present.
        If md.DocumentationText Is Nothing Then
            documentWindow.rtbDoc.Rtf = Nothing
        Else
            documentWindow.rtbDoc.Rtf = CType(CloneMe(md.DocumentationText), String)
        End If
        documentWindow.isLoading = False

        'Populate the Wizard combo box
        wizardComboBox.SelectedIndex = md.WhichWizard

        'Since wizardChecklist dumps all of the stuff into a new sortedList during
        '  construction, I need to create a dummy variable. It is just there so that
        '  I can write to the instances in the list and NOT get clobbered.
        Dim checkBoxes As New wizardChecklist
        checkBoxes.AllChecks = CloneMe(md.WizardChecks)
        checkBoxes.DumpMe()

        'Project form
        projectForm.projectName = CType(md.ProjectName.Clone, String)
        projectForm.projectLocation = CType(md.ProjectLocation.Clone, String)
        projectForm.projectStakeholders = CType(md.ProjectStakeholders.Clone, String)
        projectForm.projectModelDevelopers = CType(md.ProjectDevelopers.Clone, String)
        projectForm.FillFields()

        'I need to verify that all of the objects are within the screen's boundaries... or shift everything back onto the screen.
        updateFreeIconIDList()

        ' CheckOffScreen measures and resizes only activeDisplay, which is the tab 0 display here.
        CheckOffScreen()

    End Sub

    Private Function convertGrayscale(ByVal myImage As Drawing.Bitmap) As Object
        Dim xTemp, yTemp, iXMAX, iYMAX As Integer
        Dim varColor As Color
        Dim iGray As Integer

        iXMAX = myImage.Width - 1
        iYMAX = myImage.Height - 1

        For yTemp = 0 To iYMAX
            For xTemp = 0 To iXMAX
                varColor = myImage.GetPixel(xTemp, yTemp)
                ' The weights add up to 1.0, so iGray stays within 0 to 255. Example: R=200,
                ' G=100, B=50 gives 60 + 50 + 10 = 120.
                iGray = CInt(0.3 * varColor.R + 0.5 * varColor.G + 0.2 * varColor.B)

                ' Alpha is forced to 255, so any transparency is lost. The bitmap is changed in
                ' place and the same object is returned. SetPixel throws on indexed pixel formats.
                myImage.SetPixel(xTemp, yTemp, System.Drawing.Color.FromArgb((255), (iGray), (iGray), (iGray)))
            Next
        Next
        Return myImage

    End Function

    'To create custom cursors from pictures
    Private Sub CreateCursor(ByVal cursImage)

        'Dispose previous cursor
        If m_cursor IsNot Nothing Then
            m_cursor.Dispose()
        End If

        ' Copy cursor image bitmap to bitmap object with
        ' the desired cursor size
        Dim cursBitmap As New System.Drawing.Bitmap(20, (CInt(cursImage.Height * 20 / cursImage.Width)))
        Dim cursorGraphic As System.Drawing.Graphics
        cursorGraphic = System.Drawing.Graphics.FromImage(cursBitmap)

        cursorGraphic.DrawImage(cursImage, New Rectangle(0, 0, _
                        cursBitmap.Width, cursBitmap.Height))

        ' Create cursor from cursor bitmap
        m_cursor = New Cursor(cursBitmap.GetHicon())
        ' Release cursor bitmap resources
        cursorGraphic.Dispose()
        cursBitmap.Dispose()

    End Sub

    Public Sub startFromWizard()
        Dim wizardChoice As dialogModelType
        ' isOpening is set True only on the open path below, before the menu click, so the open
        ' handler sees it during that call.
        isOpening = False

        wizardMain = New frmWizard0
        wizardMain.ShowDialog()
        ' Every branch also requires shutMeDown to be False. If it is True after the wizard
        ' closes, no branch runs and the wizard is still disposed.
        If wizardMain.noviceRadio.Checked = True And shutMeDown = False Then

            'Fire up the Wizard combo box to Novice
            wizardComboBox.SelectedIndex = 0

            wizardNovice = New frmWizardNovice
            wizardNovice.ShowDialog()
            wizardNovice.Dispose()

            wizardChoice = New dialogModelType
            wizardChoice.ShowDialog()
            wizardChoice.Dispose()
            projectForm.ShowDialog()
        ElseIf wizardMain.experiencedRadio.Checked = True And shutMeDown = False Then

            'Fire up the Wizard combo box to Advanced
            wizardComboBox.SelectedIndex = 1

            ' Show is modeless, so the checklist stays open while the model-type and project
            ' dialogs run.
            wizardChecklist.Show()

            wizardChoice = New dialogModelType
            wizardChoice.ShowDialog()
            wizardChoice.Dispose()
            projectForm.ShowDialog()
        ElseIf wizardMain.expertRadio.Checked = True And shutMeDown = False Then

            'Fire up the Wizard combo box to CEM/CAT
            wizardComboBox.SelectedIndex = 2
            wizardChoice = New dialogModelType
            wizardChoice.ShowDialog()
            wizardChoice.Dispose()
            ' Only this path sets activeDisplay here, from tab 0, before the project form opens.
            activeDisplay = CType(visualWindow.TabPages(0).Controls(0), visualDisplay)
            projectForm.ShowDialog()

        ElseIf wizardMain.openRadio.Checked = True And shutMeDown = False Then

            isOpening = True
            OpenToolStripMenuItem.PerformClick()

        End If

        ' The radio buttons are all read before this point. The wizard is disposed on every path.
        wizardMain.Dispose()
        ' projectForm ends its ShowDialog by hiding, and Mono gives back the windows a modal
        ' dialog disabled (the main window and any tool window opened before) only when it closes.
        For Each f As Form In My.Application.OpenForms
            f.Enabled = True
        Next
        isCopied = False
    End Sub

    ''' <summary>
    ''' totalReset True also clears the undo/redo lists and the file name. False leaves them in
    ''' place for a reload.
    ''' </summary>
    Private Sub ClearMe(ByVal totalReset As Boolean)

        ClearToolBar()
        'Questionable that I even need this. But, while any classes are still sitting around (but do not contain anything), they seem to be keeping info up (ex.; while a reset* occurs, the Termsheet keeps all of the previous input), but, if I make sure that all of the forms are closed (like the Termsheet form), then a reset* (or Open) will ALWAYS assume that the value is "" or 0 or whatever. Don't know if it creates a PURE class to pick values out of if there is no open class. So, I make sure no forms are open, thus guaranteeing that the values in the data classes are not kept.
        If activeDisplay IsNot Nothing Then
            activeDisplay.clearAll()

        End If

        Dim OFrm As Form
        For Each OFrm In My.Application.OpenForms
            'If that OFrm variable is not me, and that OFrm variable is not the splash screen.
            If OFrm IsNot Me And StrComp(OFrm.GetType.ToString, "CYTANOR.productSplash") <> 0 Then
                OFrm.Hide()
            End If
        Next

        dataChanged = False 'Well, okay, no, no data has changed

        activeIDList = New List(Of Integer)
        shutMeDown = False
        mNWSelected = False
        mNESelected = False
        mSWSelected = False
        mSESelected = False

        'Dispose of and clear the documentation lists
        While HubTypes.Count > 0
            HubTypes(HubTypes.Keys(0)).Dispose()
            HubTypes.Remove(HubTypes.Keys(0))
        End While
        'Before clearing the lists, I may need to dispose of all the images
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        ' TabCount - 2 skips the last tab, which is the "<Add New Display>" placeholder. A tab
        ' with no control throws on Controls(0), and a control that is not a visualDisplay fails
        ' the cast; either way the Catch moves on to the next tab.
        For i = 0 To visualWindow.TabCount - 2
            Try
                activeDisplay = CType(visualWindow.TabPages(i).Controls(0), visualDisplay)
            Catch
                Continue For
            End Try

            activeDisplay.BackgroundImage = Nothing
            activeDisplay.BackColor = Color.White

            'Any drawn graphics
            If activeDisplay.DrawnGraphics IsNot Nothing Then
                ' Values are disposed while the keys are enumerated, and the collections are only
                ' replaced after the loop. DrawnGraphicsInfo must hold every key of DrawnGraphics.
                For Each j In activeDisplay.DrawnGraphics.Keys
                    activeDisplay.DrawnGraphics(j).Dispose()
                    activeDisplay.DrawnGraphicsInfo(j).Dispose()
                Next
            End If
            activeDisplay.DrawnGraphics = New SortedList(Of Integer, GraphicsPath)
            activeDisplay.DrawnGraphicsInfo = New SortedList(Of Integer, graphicsData)
            'Any user text and their associated graphics
            activeDisplay.UserText = New SortedList(Of Integer, textDisplayData)
            If activeDisplay.UserTextGraphics IsNot Nothing Then
                For Each k In activeDisplay.UserTextGraphics.Keys
                    activeDisplay.UserTextGraphics(k).Dispose()
                Next
            End If
            activeDisplay.UserTextGraphics = New SortedList(Of Integer, GraphicsPath)
            'Selected Item and Type index
            activeDisplay.selectedItem = -1
            activeDisplay.selectedType = -1
            activeDisplay.drawingOrderItem = New List(Of Integer)
            activeDisplay.drawingOrderType = New List(Of Integer)
            'The colored boxes and their associated graphics
            If activeDisplay.myHubs IsNot Nothing Then
                For Each l In activeDisplay.myHubs.Keys
                    activeDisplay.myHubs(l).Dispose()
                Next
                ' A hub gets its path when it is first drawn (OnPaint), so a hub on a display not
                ' drawn since it was added or opened has none.
                For Each l In activeDisplay.myHubsGraphics.Keys
                    activeDisplay.myHubsGraphics(l).Dispose()
                Next
            End If
            activeDisplay.myHubs = New SortedList(Of Integer, BoxArrowHubData)
            activeDisplay.myHubsGraphics = New SortedList(Of Integer, GraphicsPath)
            'The connections
            activeDisplay.connectCount = 0
            If activeDisplay.myConnections IsNot Nothing Then
                For Each m In activeDisplay.myConnections.Keys
                    activeDisplay.myConnections(m).Dispose()
                    activeDisplay.myConnectionInfo(m).Dispose()
                Next
            End If
            activeDisplay.myConnections = New SortedList(Of Integer, GraphicsPath)
            activeDisplay.myConnectionInfo = New SortedList(Of Integer, BoxArrowConnectInfo)

            'The anchor points
            If activeDisplay.myAnchorPoints IsNot Nothing Then
                For Each n In activeDisplay.myAnchorPoints.Keys
                    activeDisplay.myAnchorPoints(n).Dispose()
                Next
            End If
            activeDisplay.myAnchorPoints = New SortedList(Of Integer, BoxArrowAnchorInfo)

            activeDisplay.Refresh()
        Next


        'Get rid of the extra tabs
        visualWindow.SelectedIndex = 0 'Jump to the first tab
        ' Two tabs are kept: "Display 1" and the placeholder. TabPages(1) is used below, so the
        ' control must hold at least two tabs when this runs.
        While visualWindow.TabCount > 2
            ' A removed page is disposed, and its display with it.
            Dim removedPage As TabPage = visualWindow.TabPages(visualWindow.TabCount - 1)
            visualWindow.TabPages.RemoveAt(visualWindow.TabCount - 1)
            removedPage.Dispose()
        End While

        ' Disposing a control removes it from its parent's Controls, so each loop shrinks the
        ' collection and ends.
        While visualWindow.TabPages(0).Controls.Count > 0
            visualWindow.TabPages(0).Controls(0).Dispose()
        End While

        While visualWindow.TabPages(1).Controls.Count > 0
            visualWindow.TabPages(1).Controls(0).Dispose()
        End While

        visualWindow.TabPages(0).Controls.Clear()
        visualWindow.TabPages(1).Controls.Clear()

        If activeDisplay IsNot Nothing Then
            activeDisplay.Dispose()
        End If

        'A new visual display, for the first tab, is needed.
        Dim newDisplay As New visualDisplay
        visualWindow.TabPages(0).Controls.Add(newDisplay)
        visualWindow.TabPages(0).Text = "Display 1"
        visualWindow.TabPages(1).Text = "<Add New Display>"

        'Get rid of the undo/redo lists
        If totalReset = True Then
            Dim myModelData As ModelData
            If undoStates IsNot Nothing Then
                For Each myModelData In undoStates
                    myModelData.Dispose()
                Next
            End If
            If undoStates IsNot Nothing Then
                For Each myModelData In redoStates
                    myModelData.Dispose()
                Next
            End If
            undoStates = New List(Of ModelData)
            redoStates = New List(Of ModelData)
            undoModifiedForms = New List(Of Form)
            undoModifiedTabs = New List(Of Integer)
            redoModifiedForms = New List(Of Form)
            redoModifiedTabs = New List(Of Integer)
            Me.UndoToolStripMenuItem.Enabled = False 'Once we clear(), no more undoing.
            Me.RedoToolStripMenuItem.Enabled = False 'Once we clear(), no more undoing.

            'We are no longer tracking a file name
            fileName = "Untitled"
            fullFileName = Nothing
            saveModelDialog.FileName = fileName
            Text = fileName
            documentWindow.Text = "MD - " & Me.Text

        End If

        'Implement the new model's hub and arrow choices/defaults. This also resets the connection lists.
        Me.CreateTypeList()

        'Set the active display
        activeDisplay = CType(visualWindow.TabPages(0).Controls(0), visualDisplay)

        'Initialize the Project info variables
        projectForm.projectName = " "
        projectForm.projectLocation = " "
        projectForm.projectStakeholders = " "
        projectForm.projectModelDevelopers = " "

        'Clear the Documentation screen
        documentWindow.isLoading = True
        documentWindow.rtbDoc.Clear()
        documentWindow.isLoading = False

        'Checklist-specific
        wizardChecklist.wizardChecks = New wizardChecklist
        wizardChecklist.wizardChecks.DumpMe() 'Clear out the View

    End Sub

    ''' <summary>
    ''' Returns the content extent as a Size boxed in an Object. The display itself is set to at
    ''' least the size of tab 0.
    ''' </summary>
    Public Function CheckOffScreen()

        activeDisplay.Refresh()
        ' Refresh paints nothing while the main window is not yet on screen (a model opened from
        ' the start-up wizard); painting into a bitmap builds the paths measured below.
        Using paintTarget As New Bitmap(1, 1)
            activeDisplay.DrawToBitmap(paintTarget, New Rectangle(0, 0, 1, 1))
        End Using
        Dim clientSZ As New Size
        Dim tempX As Integer = 0
        Dim tempY As Integer = 0
        Dim i As Integer
        Dim myItem As Integer
        Dim curPath As GraphicsPath
        Dim curBox As BoxArrowHubData

        Dim maxX As Integer
        Dim maxY As Integer

        ' drawingOrderItem and drawingOrderType are parallel lists. Entry i gives a key and a kind
        ' (0 graphic, 1 user text, 2 box, 3 connection). An empty display leaves tempX and tempY
        ' at 0.
        For i = 0 To activeDisplay.drawingOrderItem.Count - 1
            'Find the greatest (x, y) coordinate
            '"myItem" is an INDEX, not a "count"
            myItem = activeDisplay.drawingOrderItem(i) 'KeyIndex
            Select Case activeDisplay.drawingOrderType(i)
                Case GRAPHIC_TYPE
                    'Graphic
                    curPath = activeDisplay.DrawnGraphics(myItem)
                    If curPath.GetBounds.X + curPath.GetBounds.Width > tempX Then
                        ' One pixel is added past the far edge. A path with X=100 and Width=50
                        ' gives tempX = 151.
                        tempX = curPath.GetBounds.X + curPath.GetBounds.Width + 1
                    End If
                    If curPath.GetBounds.Y + curPath.GetBounds.Height > tempY Then
                        tempY = curPath.GetBounds.Y + curPath.GetBounds.Height + 1
                    End If
                Case TEXT_TYPE
                    'User Text
                    curPath = activeDisplay.UserTextGraphics(myItem)
                    If curPath.GetBounds.X + curPath.GetBounds.Width > tempX Then
                        tempX = curPath.GetBounds.X + curPath.GetBounds.Width + 1
                    End If
                    If curPath.GetBounds.Y + curPath.GetBounds.Height > tempY Then
                        tempY = curPath.GetBounds.Y + curPath.GetBounds.Height + 1
                    End If
                Case HUB_TYPE
                    'Box
                    If activeDisplay.myModelType <> PICTOGRAM_TYPE Then
                        curPath = activeDisplay.myHubsGraphics(myItem)
                        If curPath.GetBounds.X + curPath.GetBounds.Width > tempX Then
                            tempX = curPath.GetBounds.X + curPath.GetBounds.Width + 1
                        End If
                        If curPath.GetBounds.Y + curPath.GetBounds.Height > tempY Then
                            tempY = curPath.GetBounds.Y + curPath.GetBounds.Height + 1
                        End If
                    Else
                        ' For model type 0, boxes are measured by their points, with no extra
                        ' pixel. maxX and maxY are not reset per box, so they keep the largest X
                        ' and Y seen so far.
                        curBox = activeDisplay.myHubs(myItem)
                        For Each myP As Point In curBox.PointSet
                            'Points are locations that never change, no graphics paths to revise
                            If maxX < myP.X Then
                                maxX = myP.X
                            End If
                            If maxY < myP.Y Then
                                maxY = myP.Y
                            End If
                        Next
                        If maxX > tempX Then
                            tempX = maxX
                        End If
                        If maxY > tempY Then
                            tempY = maxY
                        End If
                        'Move on to the next item
                        Continue For
                    End If
                Case CONNECTION_TYPE
                    'Connection
                    curPath = activeDisplay.myConnections(myItem)
                    If curPath.GetBounds.X + curPath.GetBounds.Width > tempX Then
                        tempX = curPath.GetBounds.X + curPath.GetBounds.Width + 1
                    End If
                    If curPath.GetBounds.Y + curPath.GetBounds.Height > tempY Then
                        tempY = curPath.GetBounds.Y + curPath.GetBounds.Height + 1
                    End If
            End Select

        Next

        ' clientSZ is the extent of the content alone. The pane below is at least the size of tab
        ' 0.
        clientSZ = New Size(tempX, tempY)

        'Instead of resizing the whole tab page to the maximum allowable size,
        '  why don't we just resize it to accomodate *all* the tab pages (either
        '  the largest tab page in the list, or tabPage(0) which should be the default
        '  screen dimension).

        If visualWindow.TabPages(0).Size.Width > tempX Then
            tempX = visualWindow.TabPages(0).Size.Width
        End If

        If visualWindow.TabPages(0).Size.Height > tempY Then
            tempY = visualWindow.TabPages(0).Size.Height
        End If

        Dim paneSize As New Size(tempX, tempY)

        ' A docked control's size is set by its parent, so docking is turned off for the Size
        ' assignment to hold. Only activeDisplay is resized. The size is also set before, since
        ' Mono turns docking off by going back to the size last set, which a new display never had.
        activeDisplay.Size = paneSize
        activeDisplay.Dock = DockStyle.None
        activeDisplay.Size = paneSize
        Me.Refresh()
        Return clientSZ

    End Function

    Private Sub CreateTypeList()

        Dim curHubType As BoxArrowHubType
        ' Both lists are replaced, not cleared. ClearMe disposes the old HubTypes entries before
        ' it calls here.
        HubTypes = New SortedList(Of String, BoxArrowHubType)
        ModelHubs = New SortedList(Of Integer, List(Of String))

        curHubType = New BoxArrowHubType
        curHubType.MyType = "Driver"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Rectangle
        ' HubTypes is keyed by MyType, so each type name must be unique or Add throws.
        HubTypes.Add(curHubType.MyType, curHubType)

        curHubType = New BoxArrowHubType
        curHubType.MyType = "Stressor"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Oval
        HubTypes.Add(curHubType.MyType, curHubType)

        curHubType = New BoxArrowHubType
        curHubType.MyType = "Effect"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Quadrilateral
        HubTypes.Add(curHubType.MyType, curHubType)

        curHubType = New BoxArrowHubType
        curHubType.MyType = "Attribute"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Hexagon
        HubTypes.Add(curHubType.MyType, curHubType)

        curHubType = New BoxArrowHubType
        curHubType.MyType = "Measurement"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Parallelogram
        HubTypes.Add(curHubType.MyType, curHubType)

        'There's probably a smarter way to do this... but, for now...
        '0=Pictogram
        Dim myList As New List(Of String)
        ' ModelHubs keys: 0 holds no types, 1 the five types above, 2 only "State".
        ModelHubs.Add(PICTOGRAM_TYPE, myList)

        '1=CYTANOR
        myList = New List(Of String)
        myList.Add("Driver")
        myList.Add("Stressor")
        myList.Add("Effect")
        myList.Add("Attribute")
        myList.Add("Measurement")
        ModelHubs.Add(1, myList)

        '2 supports a fellow named "State"
        curHubType = New BoxArrowHubType
        curHubType.MyType = "State"
        curHubType.BackColor = Color.White
        curHubType.Font = New Font("Tahoma", 12, FontStyle.Regular)
        curHubType.TextColor = Color.Black
        curHubType.BorderColor = Color.Black
        curHubType.BorderWidth = 1
        curHubType.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        curHubType.Shape = BoxArrowHubType.Reptype.Ellipse
        HubTypes.Add(curHubType.MyType, curHubType)
        myList = New List(Of String)
        myList.Add("State")
        ModelHubs.Add(2, myList)

        'Custom hub types start out empty
        myList = New List(Of String)
        ' custBoxArrowIndex must differ from 0, 1 and 2, or this Add throws ArgumentException for
        ' a duplicate key.
        ModelHubs.Add(custBoxArrowIndex, myList)

    End Sub

End Class
