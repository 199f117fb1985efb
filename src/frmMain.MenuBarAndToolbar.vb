' Runs the main form's edit, export, hub-type, help and toolbar commands against activeDisplay,
' the visualDisplay of the selected tab. Cut, Copy and Paste move hubs, drawn graphics and user
' text through the clipboard in a DataObject keyed "Hub", "Graphics" or "UserText", with a
' "FromPictogram" flag stored beside a hub. Paste clones what it takes, gives it a new ID if that
' ID is taken, adds it to the display's dictionaries and to the parallel drawingOrderItem and
' drawingOrderType lists, and selects it. Handlers that change a drawing call signalUnsaved with
' the selected tab index, and most toolbar handlers call ClearToolBar, re-check their tool, set
' the cursor and call clearAll. Custom hub types are held in both HubTypes and
' ModelHubs(custBoxArrowIndex), which the add and remove handlers change together.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Data.SqlServerCe
Imports System.Xml.XPath

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cut places the selected item itself, not a clone, on the clipboard and then removes it from
    ''' the display; selectedType picks the branch, and with selectedItem at -1 no branch runs.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click

        'Cut the object selected
        If activeDisplay.selectedType = HUB_TYPE And activeDisplay.selectedItem > -1 Then
            ' Paste compares the FromPictogram flag with the target display's model type, so a hub
            ' cut from a pictogram display cannot land in a box/arrow display, or the reverse.
            Dim myHub As BoxArrowHubData = activeDisplay.myHubs.Item(activeDisplay.selectedItem)
            Dim myData As New DataObject
            myData.SetData("Hub", myHub)
            If activeDisplay.myModelType <> CEMTracelnk.PICTOGRAM_TYPE Then
                myData.SetData("FromPictogram", False)
            Else
                myData.SetData("FromPictogram", True)
            End If

            Clipboard.SetDataObject(myData)
            activeDisplay.deleteHub(activeDisplay.selectedItem)

            ' Marks the selected tab as changed; Cut and Copy differ in this and in the removal,
            ' since Copy leaves the display untouched and calls nothing here.
            signalUnsaved(True, Me, visualWindow.SelectedIndex)

        ElseIf activeDisplay.selectedItem > -1 And activeDisplay.selectedType = GRAPHIC_TYPE Then
            Dim myGraphic As graphicsData = activeDisplay.DrawnGraphicsInfo.Item(activeDisplay.selectedItem)
            ' The graphic's data is given its drawn path before it goes to the clipboard, because
            ' Paste rebuilds the path only from the data's Points and Types.
            UpdateGraphicsPathData(myGraphic, activeDisplay.DrawnGraphics.Item(activeDisplay.selectedItem))

            Dim myData As New DataObject
            myData.SetData("Graphics", myGraphic)
            Clipboard.SetDataObject(myData)

            'Delete image from arrays
            activeDisplay.DrawnGraphicsInfo.Remove(activeDisplay.selectedItem)
            activeDisplay.DrawnGraphics.Remove(activeDisplay.selectedItem)
            ' drawingOrderItem and drawingOrderType are parallel lists with one entry per drawn
            ' item, so the same index i is removed from both to keep each ID paired with its type.
            Dim i As Integer = activeDisplay.drawingOrderItem.IndexOf(activeDisplay.selectedItem)
            activeDisplay.drawingOrderItem.RemoveAt(i)
            activeDisplay.drawingOrderType.RemoveAt(i)
            ' -1 in both fields is the value every handler here treats as no selection.
            activeDisplay.selectedItem = -1
            activeDisplay.selectedType = -1

            'Refresh screen
            activeDisplay.Invalidate()

            signalUnsaved(True, Me, visualWindow.SelectedIndex)

        ElseIf activeDisplay.selectedItem > -1 And activeDisplay.selectedType = TEXT_TYPE Then

            ' Text is cut through deleteText, which takes the removal from the order lists out of
            ' this handler's hands.
            Dim myText As textDisplayData = activeDisplay.UserText.Item(activeDisplay.selectedItem)
            Dim myData As New DataObject
            myData.SetData("UserText", myText)
            Clipboard.SetDataObject(myData)

            activeDisplay.deleteText(activeDisplay.selectedItem)
            signalUnsaved(True, Me, visualWindow.SelectedIndex)

        End If

    End Sub

    ''' <summary>
    ''' Copy fills the clipboard as Cut does but changes neither the display nor the saved state;
    ''' hubs and graphics are cloned here, while text goes on as is and is cloned only when pasted.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        'Copy the object selected

        If activeDisplay.selectedType = HUB_TYPE And activeDisplay.selectedItem > -1 Then
            ' A clone goes on the clipboard, as for graphics, so a later clear of the display
            ' disposes no image the clipboard still holds.
            Dim myHub As BoxArrowHubData = CType(CloneMe(activeDisplay.myHubs.Item(activeDisplay.selectedItem)), BoxArrowHubData)
            Dim myData As New DataObject
            myData.SetData("Hub", myHub)
            If activeDisplay.myModelType <> CEMTracelnk.PICTOGRAM_TYPE Then
                myData.SetData("FromPictogram", False)
            Else
                myData.SetData("FromPictogram", True)
            End If

            Clipboard.SetDataObject(myData)


        ElseIf activeDisplay.selectedItem > -1 And activeDisplay.selectedType = GRAPHIC_TYPE Then
            ' UpdateGraphicsPathData is applied to the clone, so the display's own graphicsData is
            ' not altered by a copy.
            Dim myGraphic As graphicsData = CType(CloneMe(activeDisplay.DrawnGraphicsInfo.Item(activeDisplay.selectedItem)), graphicsData)
            UpdateGraphicsPathData(myGraphic, activeDisplay.DrawnGraphics.Item(activeDisplay.selectedItem))

            Dim myData As New DataObject
            myData.SetData("Graphics", myGraphic)
            Clipboard.SetDataObject(myData)

        ElseIf activeDisplay.selectedItem > -1 And activeDisplay.selectedType = TEXT_TYPE Then

            ' Text is handed over without a clone; the paste branch for "UserText" clones it on
            ' the way back in.
            Dim myText As textDisplayData = activeDisplay.UserText.Item(activeDisplay.selectedItem)
            Dim myData As New DataObject
            myData.SetData("UserText", myText)
            Clipboard.SetDataObject(myData)

        End If

    End Sub

    ''' <summary>
    ''' Only one format is pasted, checked in the order Hub, Graphics, UserText, so a DataObject
    ''' carrying two keys yields just the first found.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        'Copy the object selected in the clipboard to the current drawing
        Dim currData As DataObject = CType(Clipboard.GetDataObject(), DataObject)
        ' Mono gives Nothing for an empty clipboard: there is nothing to paste.
        If currData Is Nothing Then Exit Sub

        If currData.GetDataPresent("Hub") Then
            ' Example: a hub copied from a pictogram display carries True; pasting it where
            ' myModelType is not PICTOGRAM_TYPE makes the first clause true and the handler exits
            ' with nothing added.
            Dim fromPictogram As Boolean = DirectCast(currData.GetData("FromPictogram"), Boolean)
            If (fromPictogram = True And activeDisplay.myModelType <> CEMTracelnk.PICTOGRAM_TYPE) Or (fromPictogram = False And activeDisplay.myModelType = CEMTracelnk.PICTOGRAM_TYPE) Then
                Exit Sub 'Don't want to mix pictogram types and box/arrow types!
            End If

            ' Within one process the clipboard can hand back the object it was given, so each
            ' paste takes a clone of its own, which never shares an object with the display.
            Dim myHub As BoxArrowHubData = CType(CloneMe(currData.GetData("Hub")), BoxArrowHubData)
            ' The connections stay with the hub they were drawn to; the pasted hub has none.
            myHub.Connections.Clear()
            myHub.ConnectedHubs.Clear()

            ' Example: hub 7 copied and pasted in the same display finds key 7 already in myHubs
            ' and takes a fresh ID from PullNewID; pasted into a tab with no hub 7 it keeps 7.
            If activeDisplay.myHubs.Keys.Contains(myHub.HubID) Then
                myHub.HubID = CInt(PullNewID())
            End If

            ' myHubs and myHubsGraphics share the HubID key; an empty GraphicsPath is added first
            ' so UpdateHubPath has an entry to fill from the hub's data.
            activeDisplay.myHubs.Add(myHub.HubID, myHub)
            activeDisplay.myHubsGraphics.Add(myHub.HubID, New Drawing2D.GraphicsPath)

            activeDisplay.UpdateHubPath(myHub.HubID)

            ' The pasted hub is appended to the end of both order lists together, keeping them the
            ' same length.
            activeDisplay.drawingOrderItem.Add(myHub.HubID)
            activeDisplay.drawingOrderType.Add(CEMTracelnk.HUB_TYPE)

            signalUnsaved(True, Me, visualWindow.SelectedIndex)

            ' The pasted item becomes the selection and the Select tool is checked, so it can be
            ' moved at once.
            ClearToolBar()
            activeDisplay.selectedItem = myHub.HubID
            activeDisplay.selectedType = CEMTracelnk.HUB_TYPE
            theSelectTool.Checked = True
            ' Rectangle.Ceiling rounds the path's float bounds up to whole pixels and
            ' EvenBiggerRectangle widens them, so only the area around the new hub is repainted.
            activeDisplay.Invalidate(EvenBiggerRectangle(Rectangle.Ceiling(activeDisplay.myHubsGraphics.Item(myHub.HubID).GetBounds)))

        ElseIf currData.GetDataPresent("Graphics") Then
            Dim myGraphic As graphicsData = CType(CloneMe(currData.GetData("Graphics")), graphicsData)

            ' The path is rebuilt from the stored point and type arrays, which Cut and Copy
            ' refreshed from the drawn path.
            Dim myPath As New Drawing2D.GraphicsPath(myGraphic.Points, myGraphic.Types)

            ' DrawnGraphics and DrawnGraphicsInfo share keys, so checking one is enough to find a
            ' clash.
            If activeDisplay.DrawnGraphics.Keys.Contains(myGraphic.GraphicID) Then
                myGraphic.GraphicID = CInt(PullNewID())
            End If

            activeDisplay.DrawnGraphicsInfo.Add(myGraphic.GraphicID, myGraphic)
            activeDisplay.DrawnGraphics.Add(myGraphic.GraphicID, myPath)

            activeDisplay.drawingOrderItem.Add(myGraphic.GraphicID)
            activeDisplay.drawingOrderType.Add(CEMTracelnk.GRAPHIC_TYPE)

            signalUnsaved(True, Me, visualWindow.SelectedIndex)

            ClearToolBar()
            activeDisplay.selectedItem = myGraphic.GraphicID
            activeDisplay.selectedType = CEMTracelnk.GRAPHIC_TYPE
            theSelectTool.Checked = True
            ' Refresh repaints at once, while the hub and text branches only Invalidate and wait
            ' for the next paint.
            activeDisplay.Refresh()

        ElseIf currData.GetDataPresent("UserText") Then
            Dim myText As textDisplayData = CType(CloneMe(currData.GetData("UserText")), textDisplayData)

            If activeDisplay.UserText.Keys.Contains(myText.TextID) Then
                myText.TextID = CInt(PullNewID())
            End If

            ' UserText and UserTextGraphics share TextID keys; as with hubs, an empty path is
            ' added first and UpdateTextPath then builds it.
            activeDisplay.UserText.Add(myText.TextID, myText)
            activeDisplay.UserTextGraphics.Add(myText.TextID, New Drawing2D.GraphicsPath)

            activeDisplay.UpdateTextPath(myText.TextID)

            activeDisplay.drawingOrderItem.Add(myText.TextID)
            activeDisplay.drawingOrderType.Add(CEMTracelnk.TEXT_TYPE)

            signalUnsaved(True, Me, visualWindow.SelectedIndex)

            ClearToolBar()
            activeDisplay.selectedItem = myText.TextID
            activeDisplay.selectedType = CEMTracelnk.TEXT_TYPE
            theSelectTool.Checked = True
            activeDisplay.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' The selection is read into locals first, because the graphic branch resets selectedItem and
    ''' selectedType before removing the item.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        'Delete the selected object

        Dim item, type As Integer
        item = activeDisplay.selectedItem
        type = activeDisplay.selectedType

        ' Either field below zero means nothing is selected, and nothing is deleted or marked
        ' unsaved.
        If item < 0 Or type < 0 Then
            Exit Sub
        End If

        Select Case type
            Case CEMTracelnk.GRAPHIC_TYPE

                activeDisplay.selectedItem = -1
                activeDisplay.selectedType = -1

                'Delete image from arrays
                activeDisplay.DrawnGraphicsInfo.Remove(item)
                activeDisplay.DrawnGraphics.Remove(item)
                ' The same paired removal as in Cut keeps the two order lists aligned.
                Dim i As Integer = activeDisplay.drawingOrderItem.IndexOf(item)
                activeDisplay.drawingOrderItem.RemoveAt(i)
                activeDisplay.drawingOrderType.RemoveAt(i)

                'Refresh screen
                activeDisplay.Invalidate()


            ' Text, hubs, connections and anchors are removed by the display's own delete methods;
            ' connections and anchors can be deleted here although Cut and Copy take neither.
            Case CEMTracelnk.TEXT_TYPE
                activeDisplay.deleteText(item)
            Case CEMTracelnk.HUB_TYPE
                activeDisplay.deleteHub(item)
            Case CONNECTION_TYPE
                activeDisplay.deleteConnection(item)
            Case CEMTracelnk.ANCHOR_TYPE
                activeDisplay.deleteAnchor(item)
        End Select

        ' Runs for any non-negative type, including one that matched no Case above.
        signalUnsaved(True, Me, visualWindow.SelectedIndex)

    End Sub

    ''' <summary>
    ''' ClearToolBar and clearAll run before the dialog opens, so the tools and the display's state
    ''' are reset even when the user cancels.
    ''' </summary>
    Private Sub clearCurrentTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearCurrentTab.Click
        Dim currentTab As Integer = visualWindow.SelectedIndex

        Dim clearDialog As New dialogClear
        Dim clearResult As DialogResult

        ClearToolBar()
        activeDisplay.clearAll()

        clearDialog.Text = "Clear Box/Arrow View"

        clearResult = clearDialog.ShowDialog()
        If clearResult = Windows.Forms.DialogResult.OK Then
            ' On OK the background, connections and anchors are reset, and each hub, hub path,
            ' graphic path, graphic data and text path is disposed before its dictionary is
            ' cleared.
            activeDisplay.BackgroundImage = Nothing
            activeDisplay.BackColor = Color.White
            activeDisplay.myConnections.Clear()
            activeDisplay.myConnectionInfo.Clear()
            activeDisplay.myAnchorPoints.Clear()
            For Each i As Integer In activeDisplay.myHubs.Keys
                activeDisplay.myHubs.Item(i).Dispose()
            Next
            activeDisplay.myHubs.Clear()
            For Each i As Integer In activeDisplay.myHubsGraphics.Keys
                activeDisplay.myHubsGraphics.Item(i).Dispose()
            Next
            activeDisplay.myHubsGraphics.Clear()
            ' Because DrawnGraphics and DrawnGraphicsInfo share keys, one loop disposes the path
            ' and the data of each graphic.
            For Each i As Integer In activeDisplay.DrawnGraphics.Keys
                activeDisplay.DrawnGraphics.Item(i).Dispose()
                activeDisplay.DrawnGraphicsInfo.Item(i).Dispose()
            Next
            activeDisplay.DrawnGraphics.Clear()
            activeDisplay.DrawnGraphicsInfo.Clear()
            ' The order lists are emptied along with the item dictionaries, so no order entry is
            ' left pointing at a removed ID.
            activeDisplay.drawingOrderItem.Clear()
            activeDisplay.drawingOrderType.Clear()
            For Each i As Integer In activeDisplay.UserTextGraphics.Keys
                activeDisplay.UserTextGraphics.Item(i).Dispose()
            Next
            activeDisplay.UserText.Clear()
            activeDisplay.UserTextGraphics.Clear()
            activeDisplay.Refresh()
            signalUnsaved(True, Me, visualWindow.SelectedIndex)
        End If
        ' The dialog is disposed whichever button closed it.
        clearDialog.Dispose()
    End Sub

    ''' <summary>
    ''' At wizard levels 0 and 1 the model is reviewed before export; reviewModel's result is cast
    ''' to MsgBoxResult, and Cancel stops the export with nothing saved.
    ''' </summary>
    Private Sub ColorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem1.Click

        'Regular color
        If wizardComboBox.SelectedIndex = 0 Or wizardComboBox.SelectedIndex = 1 Then
            Dim result As MsgBoxResult
            result = CType(reviewModel(True), MsgBoxResult)

            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        'Use combined image: background image, plus graphics and labels
        Dim im As Image = activeDisplay.GetCombinedImage

        ' The filter lists the four formats the Select Case below can write.
        saveImageDialog.Title = "Export current display as:"
        saveImageDialog.Filter = "PNG Image (*.png)|*.png|JPG Image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp|GIF Image (*.gif)|*.gif"

        If saveImageDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            im.Dispose()
            Exit Sub
        End If
        Dim fn As String = saveImageDialog.FileName
        ' The typed extension, not the chosen filter, sets the format: picking the JPG filter but
        ' naming the file map.png writes a PNG.
        Dim ext As String = IO.Path.GetExtension(fn)
        ' Only these four extensions, in either case, are written; any other extension saves
        ' nothing.
        Select Case (ext.ToLower())
            Case ".png"
                im.Save(fn, Imaging.ImageFormat.Png)
            Case ".jpg"
                im.Save(fn, Imaging.ImageFormat.Jpeg)
            Case ".bmp"
                im.Save(fn, Imaging.ImageFormat.Bmp)
            Case ".gif"
                im.Save(fn, Imaging.ImageFormat.Gif)
        End Select

        ' The combined image is disposed on both the cancel path and the save path.
        im.Dispose()

    End Sub

    ''' <summary>
    ''' Exports like the colour handler but writes a grayscale conversion of the combined image.
    ''' </summary>
    Private Sub GrayscaleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrayscaleToolStripMenuItem1.Click

        'Black & White
        If wizardComboBox.SelectedIndex = 0 Or wizardComboBox.SelectedIndex = 1 Then
            Dim result As MsgBoxResult
            result = CType(reviewModel(True), MsgBoxResult)

            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        'Use combined image: background image, plus graphics and labels
        Dim im As Image = activeDisplay.GetCombinedImage
        ' Two bitmaps exist from here on, and both are disposed on every way out of the handler.
        Dim bw As Bitmap = CType(convertGrayscale(CType(im, Bitmap)), Bitmap)

        saveImageDialog.Title = "Export current display as:"
        saveImageDialog.Filter = "PNG Image (*.png)|*.png|JPG Image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp|GIF Image (*.gif)|*.gif"

        If saveImageDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            im.Dispose()
            bw.Dispose()
            Exit Sub
        End If
        Dim fn As String = saveImageDialog.FileName
        Dim ext As String = IO.Path.GetExtension(fn)
        Select Case (ext.ToLower())
            Case ".png"
                bw.Save(fn, Imaging.ImageFormat.Png)
            Case ".jpg"
                bw.Save(fn, Imaging.ImageFormat.Jpeg)
            Case ".bmp"
                bw.Save(fn, Imaging.ImageFormat.Bmp)
            Case ".gif"
                bw.Save(fn, Imaging.ImageFormat.Gif)
        End Select

        im.Dispose()
        bw.Dispose()

    End Sub

    ''' <summary>
    ''' Manage is enabled only when the active display's model type equals custBoxArrowIndex; with
    ''' fewer than two names in the custom list, for example just one, removal is disabled.
    ''' </summary>
    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        If activeDisplay.myModelType <> custBoxArrowIndex Then
            ManageCustomHubTypesToolStripMenuItem.Enabled = False
        Else
            ManageCustomHubTypesToolStripMenuItem.Enabled = True
            If ModelHubs(custBoxArrowIndex).Count < 2 Then 'If very first custom hub 
                RemoveTypeToolStripMenuItem.Enabled = False 'Disable removing custom hubs
            Else
                RemoveTypeToolStripMenuItem.Enabled = True 'Else enable them
            End If
        End If
    End Sub

    Private Sub SearchIconsWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchIconsWindowToolStripMenuItem.Click
        'Show searching form
        If SearchIconsWindowToolStripMenuItem.Checked = True Then
            searchForm.Show()
        Else
            searchForm.Hide()
        End If
    End Sub

    Private Sub recentIconButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles recentIconButton.Click
        'Display the most recent
        If recentIconButton.Checked = True Then
            ' The icons are refreshed before the form is shown, so it opens with the current list.
            recentForm.refreshIcons()
            recentForm.Show()
        Else
            recentForm.Hide()
        End If
    End Sub

    Private Sub GraphicsDefaultsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphicsDefaultsToolStripMenuItem.Click
        'Show graphics form
        If GraphicsDefaultsToolStripMenuItem.Checked = True Then
            graphicsForm.Show()
            ' The form is filled with defaults unless a graphic is selected, in which case it
            ' shows that graphic's settings.
            If activeDisplay.selectedType <> GRAPHIC_TYPE Or activeDisplay.selectedItem < 0 Then
                'Nothing is selected
                graphicsForm.FillDefault()
            Else
                graphicsForm.FillSelection(activeDisplay.DrawnGraphicsInfo.Item(activeDisplay.selectedItem))
            End If
        Else
            graphicsForm.Hide()
        End If
    End Sub
    ''' <summary>
    ''' A new custom hub type is named, checked for a clash with HubTypes, given default styling and
    ''' edited in frmHubProperties before it is added to the custom list.
    ''' </summary>
    Private Sub AddTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTypeToolStripMenuItem.Click
        Dim newType As New BoxArrowHubType
        Using newDialog As New dialogText
            newDialog.Text = "Name of New Box Type"
            newDialog.ShowDialog()
            ' StrComp below 1 means the name sorts at or before a single space, as a blank name
            ' does, and is treated like Cancel.
            If newDialog.DialogResult <> Windows.Forms.DialogResult.OK Or StrComp(newDialog.TextBox1.Text, " ") < 1 Then 'Cancelled operation
                Exit Sub
            End If
            ' The same dialog is shown again after each clash until the name is new or the user
            ' cancels.
            Do While HubTypes.Keys.Contains(newDialog.TextBox1.Text) 'Already exists, redo
                MsgBox("Hub of this type is already defined by user or program!  Please rename.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Warning")
                newDialog.ShowDialog()
                If newDialog.DialogResult <> Windows.Forms.DialogResult.OK Or StrComp(newDialog.TextBox1.Text, " ") < 1 Then
                    Exit Sub
                End If
            Loop
            'Creates unique name at this point
            newType.MyType = CStr(newDialog.TextBox1.Text.Clone)
            ' The type is in HubTypes before its defaults and the properties dialog, and the
            ' defaults set afterwards land on that same entry; Cancel in the properties dialog
            ' removes and disposes it.
            HubTypes.Add(newType.MyType, newType)

            newType.BackColor = Color.White
            newType.BorderColor = Color.Black
            newType.BorderStyle = Drawing2D.DashStyle.Solid
            newType.BorderWidth = 1
            newType.Font = New Font("Tahoma", 12, FontStyle.Regular)
            newType.TextColor = Color.Black
            newType.Shape = BoxArrowHubType.HubShape.Rectangle

            Using newHubProperties As New frmHubProperties(newType)
                newHubProperties.ShowDialog()
                If newHubProperties.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    HubTypes.Remove(newType.MyType)
                    newType.Dispose()
                    Exit Sub
                End If

                ' Only after the properties dialog returns something other than Cancel does the
                ' name join ModelHubs(custBoxArrowIndex), as its own string copy.
                ModelHubs(custBoxArrowIndex).Add(CStr(newType.MyType.Clone))

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A custom type is removed after its hubs are switched to a replacement type chosen in the
    ''' same dialog.
    ''' </summary>
    Private Sub RemoveTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveTypeToolStripMenuItem.Click
        'Lets user remove a custom type

        Dim byBox, byType As String
        Using newHubList As New dialogHubType
            With newHubList
                .Text = "Delete hub type"
                .Label1.Text = "Remove:"
                ' The "<New Type>" entry is taken out so it cannot be chosen for removal, nor as the
                ' replacement, which the dialog listed when it selected the first type.
                .hubTypeList.Items.Remove("<New Type>")
                .replaceWithBox.Items.Remove("<New Type>")
                .Label2.Visible = True
                .replaceWithBox.Visible = True
                .ShowDialog()
                If .DialogResult <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                byType = CStr(.hubTypeList.SelectedItem)
                byBox = CStr(.replaceWithBox.SelectedItem)

                'Go through each tab, find any of the custom box that are being removed, and replace them with the user-selected default box
                Dim iTab, iHub As Integer
                Dim currDisplay As visualDisplay

                ' The loop runs from tab 0 to TabCount - 2, so the last tab is not visited; each
                ' visited tab's first control is taken as its visualDisplay.
                For iTab = 0 To visualWindow.TabCount - 2
                    currDisplay = CType(visualWindow.TabPages.Item(iTab).Controls.Item(0), visualDisplay)
                    For Each iHub In currDisplay.myHubs.Keys
                        ' Hubs are given the replacement type before the removed name is dropped
                        ' from ModelHubs and HubTypes.
                        If currDisplay.myHubs.Item(iHub).HubType = byType Then
                            currDisplay.myHubs.Item(iHub).HubType = byBox
                        End If
                    Next
                Next

                'Drop from dictionary
                ModelHubs(custBoxArrowIndex).Remove(byType)

                'Drop type from global accessible table
                HubTypes.Remove(byType)

                ' Only the active display is repainted here.
                activeDisplay.Refresh()
            End With
        End Using
    End Sub

    Private Sub ProductInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductInformationToolStripMenuItem.Click

        Dim myAbout As New frmAbout
        myAbout.ShowDialog()
        myAbout.Dispose()
    End Sub

    Private Sub ProductHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductHelpToolStripMenuItem.Click
        ' The help file path is built from the folder holding the executable.
        Dim strCurrentApplicationPath As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath)
        ' The help file is expected next to the executable and is opened with the program Windows
        ' associates with .chm files.
        ' Mono runs a document itself, so on Unix it is handed to the desktop's opener, xdg-open.
        Dim strWinHelpFile As String = System.IO.Path.Combine(strCurrentApplicationPath, "help.chm")
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", """" & strWinHelpFile & """")
        Else
            System.Diagnostics.Process.Start(strWinHelpFile)
        End If
    End Sub

    Private Sub ShowHintsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHintsToolStripMenuItem.Click
        ' The tooltip is active exactly when the menu item is checked.
        If Me.ShowHintsToolStripMenuItem.CheckState = CheckState.Checked Then
            Me.helpToolTip.Active = True
        Else
            Me.helpToolTip.Active = False
        End If
    End Sub

    Private Sub OpenWizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenWizardToolStripMenuItem.Click
        Dim newWizard As New frmWizardNovice
        newWizard.ShowDialog()
    End Sub

    Private Sub OpenChecklistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenChecklistToolStripMenuItem.Click
        ' BringToFront lifts the checklist above other windows when it is already open.
        wizardChecklist.Show()
        wizardChecklist.BringToFront()
    End Sub

    Private Sub wizardComboBox_SelectedIndexChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wizardComboBox.SelectedIndexChanged
        ' Levels 0 and 1 differ only in hints, on for 0 and off for 1; level 2 also hides the
        ' checklist and turns hints off.
        If Me.wizardComboBox.SelectedIndex = 0 Then
            Me.OpenWizardToolStripMenuItem.Enabled = True ' Turn on menu item for novice wizard
            Me.ShowHintsToolStripMenuItem.Checked = True ' Turn on the tooltips
            Me.helpToolTip.Active = True
        ElseIf Me.wizardComboBox.SelectedIndex = 1 Then
            Me.OpenWizardToolStripMenuItem.Enabled = True ' Turn on menu item for novice wizard
            Me.ShowHintsToolStripMenuItem.Checked = False ' Turn off the tooltips
            Me.helpToolTip.Active = False
        ElseIf Me.wizardComboBox.SelectedIndex = 2 Then
            Me.OpenWizardToolStripMenuItem.Enabled = True ' Turn on menu item for novice wizard
            Me.wizardChecklist.Hide()
            Me.ShowHintsToolStripMenuItem.Checked = False ' Turn off the tooltips
            Me.helpToolTip.Active = False

        End If
    End Sub

    Private Sub theSelectTool_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles theSelectTool.Click

        ' Each tool handler branches on its Checked state as it stands when Click is handled;
        ' ClearToolBar runs before the tool's own Checked is set back to True.
        If theSelectTool.Checked Then ' Select
            ClearToolBar()
            theSelectTool.Checked = True
            activeDisplay.Cursor = Cursors.Arrow
            activeDisplay.clearAll()
            ' The Select tool enables both panels of the graphics form.
            graphicsForm.shapePanel.Enabled = True
            graphicsForm.LinePanel.Enabled = True
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
            activeDisplay.clearAll()
        End If

    End Sub

    Private Sub mPencilTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPencilTool.Click


        If mPencilTool.Checked Then ' Select
            ClearToolBar()
            mPencilTool.Checked = True
            ' CreateCursor is called with the pencil's image before m_cursor is assigned to the
            ' display.
            CreateCursor(mPencilTool.Image)
            activeDisplay.Cursor = m_cursor
            activeDisplay.clearAll()
            ' Pencil and line tools enable only the line panel; ellipse, rectangle and custom
            ' shape enable only the shape panel.
            graphicsForm.shapePanel.Enabled = False
            graphicsForm.LinePanel.Enabled = True
            graphicsForm.selectLabel.Text = "New Item"
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub theLineTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles theLineTool.Click


        If theLineTool.Checked Then ' Select
            ClearToolBar()
            theLineTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
            activeDisplay.clearAll()
            graphicsForm.shapePanel.Enabled = False
            graphicsForm.LinePanel.Enabled = True
            graphicsForm.selectLabel.Text = "New Item"
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub theEllipseTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles theEllipseTool.Click


        If theEllipseTool.Checked Then ' Select
            ClearToolBar()
            theEllipseTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
            activeDisplay.clearAll()
            graphicsForm.shapePanel.Enabled = True
            graphicsForm.LinePanel.Enabled = False
            graphicsForm.selectLabel.Text = "New Item"
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub theRectangleTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles theRectangleTool.Click


        If theRectangleTool.Checked Then ' Select
            ClearToolBar()
            theRectangleTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
            activeDisplay.clearAll()
            graphicsForm.shapePanel.Enabled = True
            graphicsForm.LinePanel.Enabled = False
            graphicsForm.selectLabel.Text = "New Item"
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addCustomShapeTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addCustomShapeTool.Click


        If addCustomShapeTool.Checked Then ' Select
            ClearToolBar()
            addCustomShapeTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
            activeDisplay.clearAll()
            ' The custom shape and text tools also give the display keyboard focus.
            activeDisplay.Focus()
            graphicsForm.shapePanel.Enabled = True
            graphicsForm.LinePanel.Enabled = False
            graphicsForm.selectLabel.Text = "New Item"
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addTextTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addTextTool.Click


        If addTextTool.Checked Then ' Select
            ClearToolBar()
            addTextTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
            activeDisplay.clearAll()
            activeDisplay.Focus()
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addImageTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addImageTool.Click
        ' Unlike most tools, the image tool does not call clearAll on the display.
        If addImageTool.Checked Then ' Select
            ClearToolBar()
            addImageTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addHubTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addHubTool.Click
        ' clearAll runs before the branch, so the display is reset whether the tool is turned on
        ' or off.
        activeDisplay.clearAll()
        If addHubTool.Checked Then ' Select
            ClearToolBar()
            addHubTool.Checked = True
            activeDisplay.Cursor = Cursors.Cross
        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addConnectTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addConnectTool.Click

        'Must just be one feature on this page...
        If addConnectTool.Checked Then ' Select

            ' ClearToolBar runs first, and with fewer than two hubs the tool is unchecked and left
            ' off.
            ClearToolBar()

            'Make sure there's at least two hubs in order to create a connection
            If activeDisplay.myHubs.Count < 2 Then
                MsgBox("Need two hubs to connect.", , modelName)
                addConnectTool.Checked = False
                Exit Sub
            End If

            addConnectTool.Checked = True
            activeDisplay.Cursor = Cursors.Arrow
            activeDisplay.clearAll()

        Else
            ClearToolBar()
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub addAnchorTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addAnchorTool.Click

        If addAnchorTool.Checked Then

            ' Anchors need a connection to sit on, so with none the handler stops before checking
            ' the tool.
            ClearToolBar()

            'Make sure there's at least one connection in order to create an anchor point
            If activeDisplay.myConnections.Count = 0 Then
                MsgBox("No connections exist to modify.", , modelName)
                Exit Sub
            End If

            addAnchorTool.Checked = True
            activeDisplay.Cursor = Cursors.Arrow
            activeDisplay.clearAll()
        Else
            activeDisplay.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        Using newDialog As New dialogTabText
            ' The text box starts with the tab's current name, and only OK writes the new name
            ' back and marks the tab unsaved.
            dialogTabText.TextBox1.Text = visualWindow.SelectedTab.Text
            dialogTabText.ShowDialog()
            If dialogTabText.DialogResult = Windows.Forms.DialogResult.OK Then
                visualWindow.SelectedTab.Text = dialogTabText.TextBox1.Text
                signalUnsaved(True, Me, visualWindow.SelectedIndex)
            End If
        End Using
    End Sub

    Private Sub DeleteToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem5.Click
        'Delete tab selected
        Dim result As DialogResult = System.Windows.Forms.MessageBox.Show("Are you sure you want to delete: " & visualWindow.SelectedTab.Text & "?", "Confirm Deletion", System.Windows.Forms.MessageBoxButtons.YesNoCancel)
        If result = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer = visualWindow.SelectedIndex
            ' The selection moves to a neighbour before the page is disposed: deleting tab 0
            ' selects tab 1, deleting tab 3 selects tab 2.
            If i = 0 Then
                visualWindow.SelectedIndex = 1
            Else
                visualWindow.SelectedIndex = i - 1
            End If
            ' The display is disposed along with its tab page, and activeDisplay is reassigned
            ' below.
            activeDisplay.Dispose()
            visualWindow.TabPages.Item(i).Dispose()
            ' If the tab now selected holds no control, a new display named "Display 1" is
            ' inserted at index 0 and the model type dialog is shown for it.
            If visualWindow.SelectedTab.Controls.Count > 0 Then
                activeDisplay = CType(visualWindow.SelectedTab.Controls(0), visualDisplay)
            Else
                'User deleted the last view!
                MessageBox.Show("You have deleted the last remaining display!  Please add another.", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim newTab As New TabPage
                Dim newTheDisplay As New visualDisplay
                newTab.Controls.Add(newTheDisplay)
                activeDisplay = newTheDisplay 'Casts visualdisplay as main visualdisplay of this entire program
                newTab.Text = "Display 1"
                visualWindow.TabPages.Insert(0, newTab)
                ' The index is already 0, and Mono shows the inserted page only when the index
                ' changes, so the other tab is selected first.
                visualWindow.SelectedIndex = 1
                visualWindow.SelectedIndex = 0
                Using newModel As New dialogModelType
                    newModel.ShowDialog()
                End Using
            End If

            signalUnsaved(True, Me, visualWindow.SelectedIndex)
        End If
    End Sub

    Private Sub backgroundMenuStrip_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles backgroundMenuStrip.Opening
        ' Rotate and flip are offered only while the display has a background image.
        If activeDisplay.BackgroundImage Is Nothing Then
            Me.RotateImageToolStripMenuItem.Enabled = False
            Me.FlipImageToolStripMenuItem.Enabled = False
        Else
            Me.RotateImageToolStripMenuItem.Enabled = True
            Me.FlipImageToolStripMenuItem.Enabled = True
        End If
    End Sub
End Class
