Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'rectangles for selection outlines

    'These variables are for saving the model

    'This variable dictates whether or not data has changed since the last save

    'This variable contains the window that is used for describe the datasets

    'Undo stack

    'Keeps track of which checks are still outstanding

#Region "context menu manager"
    ''' <summary>
    ''' Brings the selected graphic to the front by moving its entry to the end of the drawing-order
    ''' lists. drawingOrderItem and drawingOrderType are parallel lists, so the same index is
    ''' removed from both, and the pair is appended together. IndexOf returns the first entry
    ''' holding the selected ID. The selected item must be in drawingOrderItem, because RemoveAt(-1)
    ''' throws. The type is re-added as GRAPHIC_TYPE, and the selection is left in place.
    ''' </summary>
    Private Sub BringToFrontToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem1.Click
        Dim selectedIndex As Integer
        Dim selectedValue As Integer = Me.activeDisplay.selectedItem
        selectedIndex = activeDisplay.drawingOrderItem.IndexOf(selectedValue)
        activeDisplay.drawingOrderItem.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderType.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderItem.Add(selectedValue)
        activeDisplay.drawingOrderType.Add(GRAPHIC_TYPE)

        ' Passing True records an undo snapshot and rebuilds the model data.
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Sends the selected graphic to the back by reinserting its ID/type pair at index 0 of both
    ''' parallel lists. Unlike bring-to-front, it then clears the selection and repaints.
    ''' </summary>
    Private Sub SendToBackToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem1.Click
        Dim selectedIndex As Integer
        Dim selectedValue As Integer = activeDisplay.selectedItem
        selectedIndex = activeDisplay.drawingOrderItem.IndexOf(selectedValue)
        activeDisplay.drawingOrderItem.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderType.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderItem.Insert(0, selectedValue)
        activeDisplay.drawingOrderType.Insert(0, GRAPHIC_TYPE)
        ' -1 in both fields means nothing is selected, so the next repaint shows no selection
        ' outline.
        activeDisplay.selectedItem = -1
        activeDisplay.selectedType = -1
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The context-menu Cut, Copy and Delete items do no work of their own; they click the matching
    ''' main-menu item, so both menus share one implementation.
    ''' </summary>
    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem1.Click
        CutToolStripMenuItem.PerformClick()
    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        CopyToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' When the text menu closes, the display's right-click menu is reset to the background menu. A
    ''' later right-click on empty space then shows that menu instead of the text one.
    ''' </summary>
    Private Sub userTextContextStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles userTextContextStrip.Closing
        activeDisplay.ContextMenuStrip = backgroundMenuStrip
    End Sub

    ''' <summary>
    ''' UserText is looked up by the selected ID, so selectedItem must be a key present in it. The
    ''' dialog's result is not inspected: whatever the text box holds when the dialog closes is
    ''' compared with the old text. A change is stored and an undo snapshot taken only when StrComp
    ''' reports the strings differ.
    ''' </summary>
    Private Sub EditTextToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTextToolStripMenuItem1.Click
        'create the appropriate dialog window for data entry
        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        Using myTextDialog As New dialogChangeText

            myTextDialog.inputTextBox.Text = CStr(selectedTextLabel.Text.Clone)
            myTextDialog.ShowDialog()

            If (StrComp(myTextDialog.inputTextBox.Text, selectedTextLabel.Text) = 0) Then
                'do nothing
            Else
                selectedTextLabel.Text = CStr(myTextDialog.inputTextBox.Text.Clone)
                signalUnsaved(True, Me, visualWindow.SelectedIndex)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A separate Font copy seeds the dialog, and color editing is switched on so one dialog edits
    ''' both properties. On OK, font and color are compared independently, and changeMade collects
    ''' both results. As a result, changing either or both records a single undo snapshot. On Cancel
    ''' nothing is stored, but the display is still repainted.
    ''' </summary>
    Private Sub ChangeFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFontToolStripMenuItem.Click
        'change the font of the selected text
        'change the color of the selected text

        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        Dim theFont As Font = New Font(selectedTextLabel.Font.Name, selectedTextLabel.Font.Size, selectedTextLabel.Font.Style)

        changeFontDialog.Font = theFont
        changeFontDialog.ShowColor = True
        changeFontDialog.Color = selectedTextLabel.TextColor

        Dim changeMade As Boolean

        If changeFontDialog.ShowDialog() = DialogResult.OK Then
            'If the new font is the same as the old font, then don't do anything,
            'otherwise perform the appropriate replacements
            If Object.Equals(changeFontDialog.Font, selectedTextLabel.Font) Then
                'nothing to do
            Else
                ' The label gets its own copy of the dialog's font rather than the dialog's Font
                ' object.
                selectedTextLabel.Font = DirectCast(changeFontDialog.Font.Clone, Font)
                changeMade = True
            End If

            If Object.Equals(changeFontDialog.Color, selectedTextLabel.TextColor) Then
                'nothing to do
            Else
                selectedTextLabel.TextColor = changeFontDialog.Color
                changeMade = True
            End If
            If changeMade Then signalUnsaved(True, Me, visualWindow.SelectedIndex)
        End If
        ' Only the temporary seed font is disposed; the label holds either its original font or
        ' the clone made above.
        theFont.Dispose()
        activeDisplay.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a new Font with the same name and style and a size one unit larger, for example 10 to
    ''' 11. There is no upper limit. The display is repainted before the undo snapshot is taken.
    ''' </summary>
    Private Sub IncreaseFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreaseFontToolStripMenuItem.Click
        'increases the font by 1 and redraws everything
        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        selectedTextLabel.Font = New Font(selectedTextLabel.Font.Name, selectedTextLabel.Font.Size + 1, selectedTextLabel.Font.Style)
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Same as increase, but the guard stops shrinking once the size is 4 or less. An integer size
    ''' walks 6, 5, 4 and then further clicks do nothing. A fractional size such as 4.5 passes the
    ''' guard once and becomes 3.5.
    ''' </summary>
    Private Sub DecreaseFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecreaseFontToolStripMenuItem.Click
        'decrease font by 1 and redraw everything
        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        'don't allow font sizes less than 4
        If selectedTextLabel.Font.Size <= 4 Then Exit Sub
        selectedTextLabel.Font = New Font(selectedTextLabel.Font.Name, selectedTextLabel.Font.Size - 1, selectedTextLabel.Font.Style)
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Adds 5 degrees per click with no wrapping, so 355 becomes 360 and then 365.
    ''' </summary>
    Private Sub RotateClockwiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateClockwiseToolStripMenuItem1.Click
        'increase the angle by 5 degrees
        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        selectedTextLabel.RotationAngle = selectedTextLabel.RotationAngle + 5
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Subtracts 5 degrees per click with no wrapping, so 0 becomes -5.
    ''' </summary>
    Private Sub RotateCounterclockwiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCounterclockwiseToolStripMenuItem1.Click
        'decrease the angle by 5 degrees
        Dim selectedTextLabel As textDisplayData
        selectedTextLabel = activeDisplay.UserText.Item(activeDisplay.selectedItem)
        selectedTextLabel.RotationAngle = selectedTextLabel.RotationAngle - 5
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Same reordering as the graphic version, but the moved entry is re-added as TEXT_TYPE. The
    ''' selection is kept and no repaint is requested here.
    ''' </summary>
    Private Sub BringToFrontToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem3.Click   'bring a text label to front
        Dim selectedIndex As Integer
        Dim selectedValue As Integer = activeDisplay.selectedItem
        selectedIndex = activeDisplay.drawingOrderItem.IndexOf(selectedValue)
        activeDisplay.drawingOrderItem.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderType.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderItem.Add(selectedValue)
        activeDisplay.drawingOrderType.Add(TEXT_TYPE)
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Moves the text entry to index 0 of both parallel lists, then clears the selection and
    ''' repaints.
    ''' </summary>
    Private Sub SendToBackToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem3.Click   'send a text label to back command
        Dim selectedIndex As Integer
        Dim selectedValue As Integer = activeDisplay.selectedItem
        selectedIndex = activeDisplay.drawingOrderItem.IndexOf(selectedValue)
        activeDisplay.drawingOrderItem.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderType.RemoveAt(selectedIndex)
        activeDisplay.drawingOrderItem.Insert(0, selectedValue)
        activeDisplay.drawingOrderType.Insert(0, TEXT_TYPE)
        activeDisplay.selectedItem = -1
        activeDisplay.selectedType = -1
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Delegates to the main-menu Cut, like the graphic context menu.
    ''' </summary>
    Private Sub CutToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem3.Click
        CutToolStripMenuItem.PerformClick()
    End Sub

    Private Sub CopyToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem3.Click
        CopyToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DeleteToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem3.Click
        DeleteToolStripMenuItem.PerformClick()
    End Sub
#End Region

    ''' <summary>
    ''' Only marks the model changed and records an undo snapshot. It has no Handles clause, so it
    ''' runs only if attached at run time.
    ''' </summary>
    Private Sub activeDisplay_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The last tab acts as an "&lt;Add New Display&gt;" placeholder. Clicking a tab with no
    ''' controls turns it into a real display. That path docks a new visualDisplay, asks for the
    ''' model type in a modal dialog, appends a fresh placeholder tab, and names the current tab
    ''' "Display N" with N = index + 1 (index 2 gives "Display 3"). Every click then switches
    ''' activeDisplay to the selected tab's display and shows the toolbar tools that match its model
    ''' type.
    ''' </summary>
    Private Sub visualWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles visualWindow.Click
        ' Clears the tool check marks and the previous active display's state before anything
        ' changes.
        ClearToolBar()

        If visualWindow.SelectedTab.Controls.Count = 0 Then
            Dim modelTypeDialog As dialogModelType
            Dim newDisplay As visualDisplay
            newDisplay = New visualDisplay
            visualWindow.SelectedTab.Controls.Add(newDisplay)
            newDisplay.Dock = DockStyle.Fill
            activeDisplay = newDisplay

            'Set models type
            modelTypeDialog = New dialogModelType
            ' The dialog is modal, so the new tab and placeholder are added only after it closes.
            modelTypeDialog.ShowDialog()
            modelTypeDialog.Dispose()

            'add a new tab page
            Dim p As New TabPage
            p.Text = "<Add New Display>"
            visualWindow.TabPages.Add(p)

            'rename current tab
            Dim myNumber As Integer = visualWindow.SelectedIndex
            myNumber += 1
            visualWindow.SelectedTab.Text = "Display " + myNumber.ToString()
            ' This snapshot records tab 0 as the changed tab, not the tab just created.
            signalUnsaved(True, Me, 0)
        End If
        Dim selectedDisplay As visualDisplay
        ' Each display tab is expected to hold its visualDisplay as control 0; DirectCast throws
        ' if it does not.
        selectedDisplay = DirectCast(visualWindow.SelectedTab.Controls.Item(0), visualDisplay)
        ' Pictogram models show only the image tool. Every other type hides it and shows the hub,
        ' connection and anchor tools instead.
        If selectedDisplay.myModelType = PICTOGRAM_TYPE Then
            addImageTool.Visible = True
            addHubTool.Visible = False
            addConnectTool.Visible = False
            addAnchorTool.Visible = False
            ' clearAll runs on the outgoing display before activeDisplay is repointed. On a
            ' freshly created tab, activeDisplay is already the new display at this point.
            If Not activeDisplay Is Nothing Then activeDisplay.clearAll()
            activeDisplay = selectedDisplay
        Else
            addImageTool.Visible = False
            addHubTool.Visible = True
            addConnectTool.Visible = True
            addAnchorTool.Visible = True
            If Not activeDisplay Is Nothing Then activeDisplay.clearAll()
            activeDisplay = selectedDisplay
        End If

        ' After switching, the selection tool is clicked so the new display starts in select mode.
        CheckOffScreen()
        theSelectTool.PerformClick()
    End Sub

    Private Sub searchTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles searchTextBox.KeyDown
        ' Only Enter triggers a search, and empty text is ignored. The search form is shown, given
        ' the same text, searched, and raised above other windows.
        If e.KeyValue = Keys.Enter Then
            If searchTextBox.Text = "" Then
                Exit Sub
            Else
                'Search the database and report findings to the form
                searchForm.Show()
                searchForm.searchTextbox.Text = searchTextBox.Text
                searchForm.SearchDatabase(searchTextBox.Text, True)
                searchForm.BringToFront()
            End If
        End If
    End Sub

    Private Sub openDescriptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openDescriptButton.Click
        documentWindow.Show()
    End Sub

    ''' <summary>
    ''' False selects interactive mode, which opens each incomplete form; the returned button is
    ''' ignored here.
    ''' </summary>
    Private Sub checkModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkModel.Click
        'opens up the review model report
        reviewModel(False)
    End Sub

#Region "Drawing 2D graphics paths"
    ''' <summary>
    ''' Builds a path holding the bounds rectangle and, when expandBoxes is set, a 6x6 handle square
    ''' centred on each corner. The handle rectangles are also stored in the mNWRect, mSWRect,
    ''' mNERect and mSERect fields of the class. For example, bounds (10,20,100,50) give NW handle
    ''' (7,17,6,6) and SE handle (107,67,6,6). Without expandBoxes the four fields are reset to
    ''' empty rectangles, so handles from an earlier selection do not remain.
    ''' </summary>
    Function MakeSelectionPath(ByRef myBounds As RectangleF, ByRef expandBoxes As Boolean)
        'given the bounds of a rectangle, make the selection path
        'which corresponds to a rectangel around the bounds, and
        'a square around each corner

        Dim myBoxRect As Rectangle

        Dim mNW, mNE, mSW, mSE As Point  'This is the upper left hand corner

        Dim returnMe As New System.Drawing.Drawing2D.GraphicsPath
        Dim mySelectBoxSize As Integer

        mNW = New Point(CInt(myBounds.X), CInt(myBounds.Y))
        mSW = New Point(CInt(myBounds.X), CInt(myBounds.Y + myBounds.Height))
        mNE = New Point(CInt(myBounds.X + myBounds.Width), CInt(myBounds.Y))
        mSE = New Point(CInt(myBounds.X + myBounds.Width), CInt(myBounds.Y + myBounds.Height))

        'Selection rectangle path
        returnMe.AddRectangle(myBounds)
        mySelectBoxSize = 6
        myBoxRect = New Rectangle()
        If expandBoxes Then
            'NW Corner
            myBoxRect.X = CInt(mNW.X - mySelectBoxSize / 2)
            myBoxRect.Y = CInt(mNW.Y - mySelectBoxSize / 2)
            myBoxRect.Width = mySelectBoxSize
            myBoxRect.Height = mySelectBoxSize
            returnMe.AddRectangle(myBoxRect)
            ' Rectangle is a structure, so this assignment copies the value. Reusing myBoxRect for
            ' the next corner leaves mNWRect unchanged.
            mNWRect = myBoxRect

            'SW corner
            myBoxRect.X = CInt(mSW.X - mySelectBoxSize / 2)
            myBoxRect.Y = CInt(mSW.Y - mySelectBoxSize / 2)
            myBoxRect.Width = mySelectBoxSize
            myBoxRect.Height = mySelectBoxSize
            returnMe.AddRectangle(myBoxRect)
            mSWRect = myBoxRect

            'NE Corner
            myBoxRect.X = CInt(mNE.X - mySelectBoxSize / 2)
            myBoxRect.Y = CInt(mNE.Y - mySelectBoxSize / 2)
            myBoxRect.Width = mySelectBoxSize
            myBoxRect.Height = mySelectBoxSize
            returnMe.AddRectangle(myBoxRect)
            mNERect = myBoxRect

            'Se Corner
            myBoxRect.X = CInt(mSE.X - mySelectBoxSize / 2)
            myBoxRect.Y = CInt(mSE.Y - mySelectBoxSize / 2)
            myBoxRect.Width = mySelectBoxSize
            myBoxRect.Height = mySelectBoxSize
            returnMe.AddRectangle(myBoxRect)
            mSERect = myBoxRect

        Else
            mNWRect = New Rectangle()
            mSWRect = New Rectangle()
            mNERect = New Rectangle()
            mSERect = New Rectangle()
        End If


        Return returnMe
    End Function
#End Region

    ''' <summary>
    ''' Loads a saved model. If deserialization yields Nothing, the method returns before touching
    ''' the file name, title or displays, and md is left holding that Nothing.
    ''' </summary>
    Public Sub OpenFromPath(ByVal sFilePath As String)
        md = New ModelData()
        md = FileManagement.Deserialize(sFilePath)
        If md Is Nothing Then Exit Sub

        fullFileName = sFilePath
        fileName = Path.GetFileNameWithoutExtension(sFilePath)

        ' A fresh load counts as saved, so the title has no trailing "*" (which signalUnsaved
        ' adds). The loaded data is then handed to class2Model.
        dataChanged = False
        Me.Text = fileName

        class2Model()
    End Sub

    ''' <summary>
    ''' Decodes image bytes, and on any failure sets NewImage to Nothing instead of throwing.
    ''' GetUpperBound(0) &gt; 0 requires at least two bytes. An empty array (upper bound -1) and a
    ''' one-byte array both give Nothing, and a Nothing array or an undecodable one is caught. The
    ''' MemoryStream is left open because Image.FromStream needs its stream for the image's
    ''' lifetime.
    ''' </summary>
    Sub Byte2Image(ByRef NewImage As Image, ByVal ByteArr() As Byte)
        ' Convert a byte array into an image
        Try
            If ByteArr.GetUpperBound(0) > 0 Then
                Dim MS As New MemoryStream(ByteArr)
                NewImage = Image.FromStream(MS)
            Else
                NewImage = Nothing
            End If
        Catch ex As Exception
            NewImage = Nothing
        End Try
    End Sub

#Region "Tool bar commands"

    ''' <summary>
    ''' Unchecks every drawing tool button on the toolbar. It then clears the active display's state
    ''' only if a display exists, so it is callable before any display is created.
    ''' </summary>
    Public Sub ClearToolBar()
        theSelectTool.Checked = False
        mPencilTool.Checked = False
        theLineTool.Checked = False
        theRectangleTool.Checked = False
        theEllipseTool.Checked = False
        addCustomShapeTool.Checked = False
        addTextTool.Checked = False
        addImageTool.Checked = False
        addHubTool.Checked = False
        addConnectTool.Checked = False
        addAnchorTool.Checked = False
        If activeDisplay Is Nothing Then Exit Sub
        activeDisplay.clearAll()
    End Sub
#End Region

    ''' <summary>
    ''' Marks the model dirty and shows "*" in the title. On normal edits (notUndoing True) it
    ''' pushes a deep clone of md, with the changed form and tab index, onto three parallel undo
    ''' lists. It then rebuilds md from the screen through Model2Class. Because the clone is taken
    ''' before the rebuild, the pushed state is md as last built. During an undo (False) it only
    ''' marks the model dirty, with no snapshot or rebuild.
    ''' </summary>
    Public Sub signalUnsaved(ByVal notUndoing As Boolean, ByVal changedForm As Form, ByVal changedTab As Integer)
        dataChanged = True
        Me.Text = fileName + "*"

        'clone the model and add it to the undo stack
        If notUndoing Then
            undoStates.Add(DirectCast(CloneMe(md), ModelData))
            undoModifiedForms.Add(changedForm)
            undoModifiedTabs.Add(changedTab)

            ' Caps history at 20. The 21st push drops the oldest entry (index 0) from all three
            ' lists together and disposes its model, leaving 20.
            If undoStates.Count > 20 Then
                Dim oldModel As ModelData
                oldModel = undoStates(0)
                undoStates.RemoveAt(0)
                undoModifiedForms.RemoveAt(0)
                undoModifiedTabs.RemoveAt(0)
                oldModel.Dispose()
            End If
            UndoToolStripMenuItem.Enabled = True
            Model2Class()
        End If
    End Sub

    ''' <summary>
    ''' Returns the smallest non-negative integer not in activeIDList and reserves it by adding it.
    ''' For example, a list {0,1,3} yields 2 and becomes {0,1,3,2}. The list is scanned linearly on
    ''' every step of the loop.
    ''' </summary>
    Function PullNewID()
        Dim i As Integer = 0
        While activeIDList.Contains(i)
            i += 1
        End While
        activeIDList.Add(i)
        Return i
    End Function

    ''' <summary>
    ''' Rebuilds activeIDList from the keys of every display's hubs, connections, anchor points,
    ''' drawn graphics and user text. All five collections across all displays therefore share one
    ''' ID space, and PullNewID afterwards gives an ID unique in the whole model. The loop stops at
    ''' TabCount - 2 to skip the placeholder tab. With only that tab (TabCount 1) the range is 0 to
    ''' -1, leaving the list empty. The Contains checks keep each ID once.
    ''' </summary>
    Sub updateFreeIconIDList()
        activeIDList.Clear()
        Dim i As Integer
        For i = 0 To Me.visualWindow.TabCount - 2
            Dim pd As visualDisplay
            pd = DirectCast(visualWindow.TabPages(i).Controls(0), visualDisplay)
            Dim j As Integer
            For Each j In pd.myHubs.Keys
                If activeIDList.Contains(j) Then
                Else
                    activeIDList.Add(j)
                End If
            Next
            Dim k As Integer
            For Each k In pd.myConnectionInfo.Keys
                If activeIDList.Contains(k) Then
                Else
                    activeIDList.Add(k)
                End If
            Next
            Dim m As Integer
            For Each m In pd.myAnchorPoints.Keys
                If activeIDList.Contains(m) Then
                Else
                    activeIDList.Add(m)
                End If
            Next
            Dim n As Integer
            For Each n In pd.DrawnGraphicsInfo.Keys
                If activeIDList.Contains(n) Then
                Else
                    activeIDList.Add(n)
                End If
            Next
            Dim p As Integer
            For Each p In pd.UserText.Keys
                If activeIDList.Contains(p) Then
                Else
                    activeIDList.Add(p)
                End If
            Next

        Next
    End Sub

#Region "2D Paths"
    ''' <summary>
    ''' Stores clones of the path's point and type arrays, so theInfo does not share arrays with
    ''' thePath.
    ''' </summary>
    Sub UpdateGraphicsPathData(ByRef theInfo As graphicsData, ByVal thePath As Drawing2D.GraphicsPath)
        theInfo.Points = DirectCast(thePath.PathPoints.Clone, PointF())
        theInfo.Types = DirectCast(thePath.PathTypes.Clone, Byte())
    End Sub

    ''' <summary>
    ''' Returns five points clockwise from the top centre: right middle, bottom at 3/4 and 1/4
    ''' width, then left middle. Rect (0,0,100,80) gives (50,0), (100,40), (75,80), (25,80), (0,40).
    ''' The result is a Point array typed as Object.
    ''' </summary>
    Function PentFromRect(ByVal theRect As RectangleF)
        'returns an array which can be used with DrawPolygon
        Dim node1, node2, node3, node4, node5 As Point
        node1 = New Point(CInt(theRect.X + theRect.Width / 2), CInt(theRect.Y)) 'top
        node2 = New Point(CInt(theRect.X + theRect.Width), CInt(theRect.Y + theRect.Height / 2)) 'right
        node3 = New Point(CInt(theRect.X + 3 * theRect.Width / 4), CInt(theRect.Y + theRect.Height)) 'bottom right
        node4 = New Point(CInt(theRect.X + theRect.Width / 4), CInt(theRect.Y + theRect.Height)) 'bottom left
        node5 = New Point(CInt(theRect.X), CInt(theRect.Y + theRect.Height / 2)) 'left

        Dim myPoints(4) As Point
        myPoints(0) = node1
        myPoints(1) = node2
        myPoints(2) = node3
        myPoints(3) = node4
        myPoints(4) = node5

        Return myPoints
    End Function

    ''' <summary>
    ''' Six points clockwise with the top and bottom edges spanning the middle half of the width.
    ''' Rect (0,0,100,80) gives (25,0), (75,0), (100,40), (75,80), (25,80), (0,40).
    ''' </summary>
    Function HexFromRect(ByVal theRect As RectangleF)
        'returns an array which can be used with DrawPolygon
        Dim node1, node2, node3, node4, node5, node6 As Point
        node1 = New Point(CInt(theRect.X + theRect.Width / 4), CInt(theRect.Y)) 'top left
        node2 = New Point(CInt(theRect.X + 3 * theRect.Width / 4), CInt(theRect.Y)) 'top right
        node3 = New Point(CInt(theRect.X + theRect.Width), CInt(theRect.Y + theRect.Height / 2)) 'right
        node4 = New Point(CInt(theRect.X + 3 * theRect.Width / 4), CInt(theRect.Y + theRect.Height)) 'bottom right
        node5 = New Point(CInt(theRect.X + theRect.Width / 4), CInt(theRect.Y + theRect.Height)) 'bottom left
        node6 = New Point(CInt(theRect.X), CInt(theRect.Y + theRect.Height / 2)) 'left

        Dim myPoints(5) As Point
        myPoints(0) = node1
        myPoints(1) = node2
        myPoints(2) = node3
        myPoints(3) = node4
        myPoints(4) = node5
        myPoints(5) = node6

        Return myPoints
    End Function

    ''' <summary>
    ''' The top edge is inset by inCut on both sides and the bottom spans the full width. Rect
    ''' (0,0,100,80) with inCut 20 gives (20,0), (80,0), (100,80), (0,80). An inCut above half the
    ''' width makes the top corners cross.
    ''' </summary>
    Function TrapFromRect(ByVal theRect As RectangleF, ByVal inCut As Integer)
        'returns an array which can be used with DrawPolygon
        Dim node1, node2, node3, node4 As Point
        node1 = New Point(CInt(theRect.X + inCut), CInt(theRect.Y)) 'top left
        node2 = New Point(CInt(theRect.X + theRect.Width - inCut), CInt(theRect.Y)) 'top right
        node3 = New Point(CInt(theRect.X + theRect.Width), CInt(theRect.Y + theRect.Height)) 'bottom right
        node4 = New Point(CInt(theRect.X), CInt(theRect.Y + theRect.Height)) 'bottom left

        Dim myPoints(3) As Point
        myPoints(0) = node1
        myPoints(1) = node2
        myPoints(2) = node3
        myPoints(3) = node4

        Return myPoints
    End Function

    ''' <summary>
    ''' The top edge is shifted right by inCut and the bottom edge ends inCut short on the right, so
    ''' both edges have the same length. Rect (0,0,100,80) with inCut 20 gives (20,0), (100,0),
    ''' (80,80), (0,80).
    ''' </summary>
    Function ParFromRect(ByVal theRect As RectangleF, ByVal inCut As Integer)
        'returns an array which can be used with DrawPolygon
        Dim node1, node2, node3, node4 As Point
        node1 = New Point(CInt(theRect.X + inCut), CInt(theRect.Y)) 'top left
        node2 = New Point(CInt(theRect.X + theRect.Width), CInt(theRect.Y)) 'top right
        node3 = New Point(CInt(theRect.X + theRect.Width - inCut), CInt(theRect.Y + theRect.Height)) 'bottom right
        node4 = New Point(CInt(theRect.X), CInt(theRect.Y + theRect.Height)) 'bottom left

        Dim myPoints(3) As Point
        myPoints(0) = node1
        myPoints(1) = node2
        myPoints(2) = node3
        myPoints(3) = node4

        Return myPoints
    End Function

    ''' <summary>
    ''' Uses the midpoints of the four sides, clockwise from the top. Rect (0,0,100,80) gives
    ''' (50,0), (100,40), (50,80), (0,40).
    ''' </summary>
    Function DiamondFromRect(ByVal theRect As RectangleF)
        'returns an array which can be used with DrawPolygon
        Dim node1, node2, node3, node4 As Point
        node1 = New Point(CInt(theRect.X + theRect.Width / 2), CInt(theRect.Y)) 'top
        node2 = New Point(CInt(theRect.X + theRect.Width), CInt(theRect.Y + theRect.Height / 2)) 'right
        node3 = New Point(CInt(theRect.X + theRect.Width / 2), CInt(theRect.Y + theRect.Height)) 'bottom
        node4 = New Point(CInt(theRect.X), CInt(theRect.Y + theRect.Height / 2)) 'left

        Dim myPoints(3) As Point
        myPoints(0) = node1
        myPoints(1) = node2
        myPoints(2) = node3
        myPoints(3) = node4

        Return myPoints
    End Function

    ''' <summary>
    ''' Draws clockwise from the top-left corner, alternating quarter arcs (start angles 180, 270,
    ''' 0, 90) inside a theDiameter square with straight edges between them. For rect (0,0,100,60)
    ''' with diameter 20: the top line runs from x 10 to 90, the right edge from y 10 to 50, and the
    ''' arcs sit in squares at (0,0), (80,0), (80,40) and (0,40). The final line ends at (0,10),
    ''' where the first arc began.
    ''' </summary>
    Function RoundRectFromRect(ByVal theRect As RectangleF, ByVal theDiameter As Integer, ByVal LineWidth As Integer)

        'NOTE!  Use the line width when drawing these objects to enhance
        'the appearance of the diameter
        'End point has a width or height equal to 0
        Dim RR As New Drawing2D.GraphicsPath

        'Either an ellipse (or a circle), controls the eses of the corner
        Dim aCorner As RectangleF
        ' aCorner is then moved in steps (X, then Y, then X back), so each arc relies on the
        ' coordinate left by the previous step; reordering the calls would misplace the corners.
        aCorner = New RectangleF(theRect.Location, New SizeF(theDiameter, theDiameter))

        'top left corner
        RR.AddArc(aCorner, 180, 90)
        'top of rectangle
        RR.AddLine(theRect.X + CInt(theDiameter / 2), theRect.Y, theRect.X + theRect.Width - CInt(theDiameter / 2), theRect.Y)
        'top right corner
        aCorner.X = theRect.X + theRect.Width - theDiameter
        RR.AddArc(aCorner, 270, 90)
        'right edge of rectangle
        RR.AddLine(theRect.X + theRect.Width, theRect.Y + CInt(theDiameter / 2), theRect.X + theRect.Width, theRect.Y + theRect.Height - CInt(theDiameter / 2))
        'bottom right corner
        aCorner.Y = theRect.Y + theRect.Height - theDiameter
        RR.AddArc(aCorner, 0, 90)
        'bottom of rectangle
        RR.AddLine(theRect.X + theRect.Width - CInt(theDiameter / 2), theRect.Y + theRect.Height, theRect.X + CInt(theDiameter / 2), theRect.Y + theRect.Height)
        'bottom left corner
        aCorner.X = theRect.X
        RR.AddArc(aCorner, 90, 90)
        'left of rectangle
        RR.AddLine(theRect.X, theRect.Y + theRect.Height - CInt(theDiameter / 2), theRect.X, theRect.Y + CInt(theDiameter / 2))  'left

        'return the path
        Return RR

    End Function
#End Region

    ''' <summary>
    ''' Grows the rectangle by 2 on the left and top and 3 on the right and bottom. For example,
    ''' (10,10,50,50) becomes (8,8,55,55).
    ''' </summary>
    Function SlightlyBiggerRectangle(ByVal recIn As Rectangle) As Rectangle
        'For some unknown reason, pencil lines that follow the mouse start being
        'clipped at the boundary of the visual display.  Therefore, we need to create a
        'rectangle that fully incapsulates this rectangle so as to not clip pencil objects
        'REMEMBER THAT THE COORDIANTE SYSTEM STARTS AT THE TOP LEFT OF THE SCREEN INSTEAD OF THE BOTTOM LEFT
        Return New Rectangle(recIn.X - 2, recIn.Y - 2, recIn.Width + 5, recIn.Height + 5)
    End Function
    ''' <summary>
    ''' Grows the rectangle by 10 on every side, so (10,10,50,50) becomes (0,0,70,70).
    ''' </summary>
    Function EvenBiggerRectangle(ByVal recIn As Rectangle) As Rectangle
        'REMEMBER THAT THE COORDIANTE SYSTEM STARTS AT THE TOP LEFT OF THE SCREEN INSTEAD OF THE BOTTOM LEFT
        Return New Rectangle(recIn.X - 10, recIn.Y - 10, recIn.Width + 20, recIn.Height + 20)
    End Function

#Region "Clone Me"
    ''' <summary>
    ''' Deep-copies an object by serializing it into memory and deserializing it back, so nothing is
    ''' shared with the source. Every type in the object graph must be serializable, or
    ''' BinaryFormatter throws. Seeking to the start is required because the stream position sits at
    ''' the end after Serialize.
    ''' </summary>
    Public Function CloneMe(ByVal myObject As Object)
        Using ms As New MemoryStream()
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(ms, myObject)
            ms.Seek(0, SeekOrigin.Begin)
            Return formatter.Deserialize(ms)
        End Using
    End Function
#End Region

#Region "Review Model"
    ''' <summary>
    ''' Runs three completeness checks (project information, checklist, documentation) and reports
    ''' them in one message box. In interactive mode each failing check also opens its form. In
    ''' export mode no forms are opened, and the box offers OK or Cancel so the caller can abort.
    ''' The pressed button is returned; the DialogResult values for OK and Cancel match those of
    ''' MsgBoxResult.
    ''' </summary>
    Function reviewModel(ByVal isExporting As Boolean)
        'Verify that nothing is out of place, and report results to 
        'the user in a separate window
        Dim backgroundInfoDone As Boolean
        backgroundInfoDone = projectForm.CheckModelInfo
        Dim isMainVerified As Boolean
        isMainVerified = wizardChecklist.verifyChecklist
        Dim hasDocumentation As Boolean
        hasDocumentation = documentWindow.haveIText

        Dim theResults As String
        If backgroundInfoDone And isMainVerified And hasDocumentation Then
            'Say that everything is done
            theResults = "Model has been checked to confirm the project information form has been modified, the checklist completed, and text input into the documentation field."
        Else
            theResults = "Note the following: " + vbNewLine
            If Not backgroundInfoDone Then
                'open the form
                If Not isExporting Then
                    ' projectForm's TopMost is switched off while it is shown and set back to True
                    ' after the message box closes, on every path.
                    projectForm.TopMost = False
                    projectForm.Show()
                    projectForm.BringToFront()
                End If
                theResults = theResults + vbNewLine + "*Project information form not completed."
            End If
            If Not isMainVerified Then
                'open the form
                If Not isExporting Then
                    wizardChecklist.Show()
                    wizardChecklist.BringToFront()
                End If
                theResults = theResults + vbNewLine + "*Checklists not completed."
            End If
            If Not hasDocumentation Then
                'open the form
                If Not isExporting Then
                    documentWindow.Show()
                    documentWindow.BringToFront()
                End If
                theResults = theResults + vbNewLine + "*No model documentation has been provided."
            End If
        End If

        Dim theChoice As MsgBoxResult
        If Not isExporting Then
            theChoice = MessageBox.Show(theResults, "Results of model review", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Only the export prompt asks the user to choose, so only here can Cancel be returned.
            theResults = theResults + vbNewLine + vbNewLine + "Click OK to continue with export, or press cancel to return to the model."
            theChoice = MessageBox.Show(theResults, "Attention!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        End If

        projectForm.TopMost = True
        Return theChoice

    End Function
#End Region

#Region "Wait"
    ''' <summary>
    ''' Waits theWait milliseconds by spinning on a Stopwatch, so 1500 is 1.5 seconds. The loop
    ''' never yields, so the calling thread processes no messages until it returns. Zero or a
    ''' negative value returns after the first check.
    ''' </summary>
    Sub Pause(ByVal theWait As Double)
        'Pause 1500 <-- 1.5 seconds
        Dim pauseWatch As New Stopwatch

        pauseWatch.Start()

        Do
            'do nothing
        Loop Until pauseWatch.ElapsedMilliseconds >= theWait

        pauseWatch.Stop()
    End Sub
#End Region

#Region " Class to Model Data "

    ''' <summary>
    ''' Rebuilds md from the current screen state: display tabs, hub data, defaults, documentation,
    ''' wizard state and project details. Display tabs run up to TabCount - 2, so the placeholder
    ''' tab is skipped. A fresh ModelData is created, so signalUnsaved's earlier clone of the
    ''' previous md is unaffected.
    ''' </summary>
    Private Sub Model2Class()
        md = New ModelData()

        Me.md.DisplayData = New List(Of visualDisplayData)
        Dim defaults As theDefaults
        Dim pd As New visualDisplay          'placed here to dims only 1 branching visualdisplay
        Dim pdd As New visualDisplayData

        For i As Integer = 0 To Me.visualWindow.TabCount - 2
            pd = DirectCast(Me.visualWindow.TabPages(i).Controls(0), visualDisplay)

            ' Each display refreshes its graphics data before being copied.
            pd.updateAllGraphics()
            pdd.FillMe(pd)
            pdd.mText = CStr(visualWindow.TabPages(i).Text.Clone)
            ' The one pdd object is refilled on every pass, so a deep clone is added each time.
            ' Without it, every list entry would be the same object holding the last tab's data.
            Me.md.DisplayData.Add(DirectCast(Me.CloneMe(pdd), visualDisplayData))
        Next

        ' The hub list and hub types are deep-cloned, so later edits to the live collections do
        ' not alter this model.
        Me.md.CustomHubList = DirectCast(Me.CloneMe(ModelHubs(custBoxArrowIndex)), List(Of String))
        Me.md.HubTypes = DirectCast(Me.CloneMe(HubTypes), SortedList(Of String, BoxArrowHubType))

        defaults = New theDefaults()

        defaults.FillMe()

        Me.md.Defaults = defaults

        ' A Nothing RTF is stored as Nothing; otherwise the text is stored through CloneMe.
        If documentWindow.rtbDoc.Rtf Is Nothing Then
            md.DocumentationText = Nothing
        Else
            md.DocumentationText = CStr(Me.CloneMe(documentWindow.rtbDoc.Rtf))
        End If

        Me.md.WhichWizard = Me.wizardComboBox.SelectedIndex
        ' The checklist state array is deep-cloned for the same reason as the hub data.
        Me.md.WizardChecks = DirectCast(CloneMe(wizardChecklist.wizardChecks.AllChecks), Integer(,))

        Me.md.ProjectName = projectForm.projectName
        Me.md.ProjectLocation = projectForm.projectLocation
        Me.md.ProjectStakeholders = projectForm.projectStakeholders
        Me.md.ProjectDevelopers = projectForm.projectModelDevelopers
    End Sub

#End Region

End Class
